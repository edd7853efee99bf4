Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents barChange As System.Windows.Forms.TrackBar
	Friend WithEvents prgTrack As System.Windows.Forms.ProgressBar
	Friend WithEvents btnSave As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
		Me.prgTrack = New System.Windows.Forms.ProgressBar()
		Me.barChange = New System.Windows.Forms.TrackBar()
		Me.btnSave = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		CType(Me.barChange, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'prgTrack
		'
		Me.prgTrack.Location = New System.Drawing.Point(8, 72)
		Me.prgTrack.Name = "prgTrack"
		Me.prgTrack.Size = New System.Drawing.Size(272, 23)
		Me.prgTrack.TabIndex = 0
		'
		'barChange
		'
		Me.barChange.Location = New System.Drawing.Point(8, 96)
		Me.barChange.Name = "barChange"
		Me.barChange.Size = New System.Drawing.Size(272, 42)
		Me.barChange.TabIndex = 3
		Me.barChange.TickStyle = System.Windows.Forms.TickStyle.TopLeft
		'
		'btnSave
		'
		Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
		Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnSave.Location = New System.Drawing.Point(8, 144)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(272, 23)
		Me.btnSave.TabIndex = 4
		Me.btnSave.Text = "Save"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(0, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(280, 64)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "Here you can change the message interval. Each tick represents one second.  Pulli" & _
			"ng the slider all the way to the left will make the messages display more quickl" & _
			"y. Pulling the slider all the way to the right will slow them down considerably." & _
			" The default setting is in the middle."
		'
		'frmMain
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(288, 170)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.btnSave)
		Me.Controls.Add(Me.barChange)
		Me.Controls.Add(Me.prgTrack)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(8, 0)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMain"
		Me.ShowInTaskbar = False
		Me.Text = "Message Interval"
		CType(Me.barChange, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
