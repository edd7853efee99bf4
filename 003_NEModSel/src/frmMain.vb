' A form lists each line of data\modules.dll in a combo box when it loads. On save, it writes the
' chosen text to data/modsel.dll and closes.
Imports System.IO
Public Class frmMain

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbRefresh()
    End Sub

    Private Sub lstDisplay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' The placeholder text counts as no choice; any other text in the box is written as it
        ' stands.
        If (cmbModule.Text = "Please Select") Then
            MsgBox("You must select a module")
        Else
            ' FileMode.Create empties an existing file, so only the latest choice remains.
            Dim fsModuleToLoad As New FileStream("data/modsel.dll", FileMode.Create)
            Dim sWriter As New StreamWriter(fsModuleToLoad)
            sWriter.WriteLine(cmbModule.Text)
            sWriter.Close()
            fsModuleToLoad.Close()
            Me.Close()
        End If

    End Sub

    Public Sub cmbRefresh()


        cmbModule.Items.Clear()


        Dim fileModulesFile As StreamReader = File.OpenText("data\modules.dll")
        cmbModule.Items.Clear()
        ' Peek returns -1 only at the end of the stream, so blank lines also become items.
        Do While fileModulesFile.Peek <> -1
            cmbModule.Items.Add(fileModulesFile.ReadLine)
        Loop
        fileModulesFile.Close()


    End Sub

End Class
