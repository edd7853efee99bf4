Option Strict Off
Option Explicit On
Partial Class frmSub
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtModSel As System.Windows.Forms.TextBox
    Friend WithEvents lstSub As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblTest As System.Windows.Forms.Label
    Friend WithEvents lblBuffer As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents lblClose As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSub))
        Me.txtModSel = New System.Windows.Forms.TextBox
        Me.lblTest = New System.Windows.Forms.Label
        Me.lstSub = New System.Windows.Forms.ListBox
        Me.lblBuffer = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.lblClose = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtModSel
        '
        Me.txtModSel.Location = New System.Drawing.Point(144, 136)
        Me.txtModSel.Name = "txtModSel"
        Me.txtModSel.TabIndex = 0
        Me.txtModSel.Text = ""
        Me.txtModSel.Visible = False
        '
        'lblTest
        '
        Me.lblTest.AutoSize = True
        Me.lblTest.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTest.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTest.Location = New System.Drawing.Point(0, 0)
        Me.lblTest.Name = "lblTest"
        Me.lblTest.Size = New System.Drawing.Size(0, 36)
        Me.lblTest.TabIndex = 2
        Me.lblTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstSub
        '
        Me.lstSub.Location = New System.Drawing.Point(104, 64)
        Me.lstSub.Name = "lstSub"
        Me.lstSub.Size = New System.Drawing.Size(120, 17)
        Me.lstSub.TabIndex = 3
        Me.lstSub.Visible = False
        '
        'lblBuffer
        '
        Me.lblBuffer.Location = New System.Drawing.Point(272, 80)
        Me.lblBuffer.Name = "lblBuffer"
        Me.lblBuffer.TabIndex = 5
        Me.lblBuffer.Text = "Label1"
        Me.lblBuffer.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'Timer2
        '
        Me.Timer2.Interval = 25
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.MenuItem1.Text = "Close"
        '
        'lblClose
        '
        Me.lblClose.Location = New System.Drawing.Point(360, 0)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.TabIndex = 6
        Me.lblClose.Visible = False
        '
        'frmSub
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(688, 40)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.lblBuffer)
        Me.Controls.Add(Me.lstSub)
        Me.Controls.Add(Me.lblTest)
        Me.Controls.Add(Me.txtModSel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSub"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NESub"
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        Me.ResumeLayout(False)

    End Sub
End Class
