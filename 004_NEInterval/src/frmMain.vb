' Lets the user pick a value on a slider, mirrors it on a progress bar at ten times its value, and
' stores it as milliseconds in a text file that is read back when the form loads.
Imports System.IO


Partial Public Class frmMain

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Call barRefresh()
	End Sub

	Private Sub barChange_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles barChange.Scroll

		' Keeps the slider at 1 or more, so the saved value is at least 1000.
		If barChange.Value < 1 Then
			barChange.Value = 1
		End If

		' For example, slider 5 shows 50 on the progress bar.
		prgTrack.Value = (barChange.Value * 10)

	End Sub

	Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

		Dim fs As New System.IO.FileStream("data/timer.dll", System.IO.FileMode.Create)
		Dim sw As New System.IO.StreamWriter(fs)

		' For example, slider 3 writes "3000".
		Dim strSet As String = barChange.Value * 1000
		sw.WriteLine(strSet)

		sw.Close()
		fs.Close()

		Me.Close()

	End Sub

	Sub barRefresh()
		Dim reader As StreamReader
		reader = File.OpenText("data\timer.dll")
		Dim strLine As String = reader.ReadLine

		' Reverses the save, so "3000" sets the slider to 3.
		barChange.Value = CDbl(strLine) / 1000
		prgTrack.Value = (barChange.Value * 10)

		reader.Close()

	End Sub

End Class
