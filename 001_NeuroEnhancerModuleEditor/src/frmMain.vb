Imports System.IO

Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Name of the module file Save writes to. Load sets it, Create Module sets it to the new name,
    ''' and Delete Module clears it. Save writes nothing while it is empty.
    ''' </summary>
    Public m As String 'Used to show the selected module

#Region " Main Application Code "

    <STAThread()> Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbRefresh()
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        If cmbModule.Text <> "Please Select" Then m = cmbModule.Text

        'Error Checking - Make sure you are not trying to load ss "Please Select"
        If cmbModule.Text = "Please Select" Then
            Beep()
            MsgBox("You must select a module to load!")
        ElseIf Not File.Exists("data/" & m & ".dll") Then
            'A module just created has no file until Save writes it, so it loads empty
            lstDisplay.Items.Clear()
        Else
            'Load selected module
            Dim Reader As StreamReader = File.OpenText("data/" & m & ".dll")
            lstDisplay.Items.Clear()
            ' Each line up to end of file becomes one message.
            Do While Reader.Peek <> -1
                lstDisplay.Items.Add(Reader.ReadLine())
            Loop

            Reader.Close()
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' InputBox returns an empty string on Cancel, and that is still added as a blank message.
        Dim NewLine As String = InputBox("Enter Your New Message")
        lstDisplay.Items.Add(NewLine)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        lstDisplay.Items.Remove(lstDisplay.SelectedItem)
    End Sub

    ''' <summary>
    ''' Overwrites data/&lt;m&gt;.dll with the list as shown. The list is sorted, so messages are
    ''' saved in alphabetical order, not the order they were entered.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If m = "" Then
            Beep()
            MsgBox("You must load or create a module to save!")
            Exit Sub
        End If

        'Select File
        Dim Stream As New FileStream("data/" & m & ".dll", FileMode.Create)
        Dim output As New StreamWriter(Stream)

        'Add Message
        Dim o As Object
        For Each o In lstDisplay.Items
            output.WriteLine(o.ToString)
        Next

        'Save
        output.Close()
        Stream.Close()
    End Sub

    ''' <summary>
    ''' Only appends the name to the index. The module file itself is first written when Save runs,
    ''' with m set to the new name.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        'Load Existing Modules
        Dim Reader As StreamReader = File.OpenText("data/" & "modules" & ".dll")
        lstDisplay.Items.Clear()
        Do While Reader.Peek <> -1
            lstDisplay.Items.Add(Reader.ReadLine())
        Loop
        Reader.Close()

        'Enter new module to end of list
        Dim NewLine As String = InputBox("Enter Your New Message")
        If NewLine <> "" Then lstDisplay.Items.Add(NewLine)


        'Save Modules File
        m = "modules"
        Dim Stream As New FileStream("data/" & m & ".dll", FileMode.Create)
        Dim output As New StreamWriter(Stream)

        'Add Message
        Dim o As Object
        For Each o In lstDisplay.Items
            output.WriteLine(o.ToString)
        Next

        'Save Modules File
        output.Close()
        Stream.Close()

        'Create new module
        m = NewLine

        'Refresh
        cmbRefresh()

    End Sub

    ''' <summary>
    ''' Choosing another module puts the button back to its first step.
    ''' </summary>
    Private Sub cmbModule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbModule.SelectedIndexChanged
        btnDeleteModule.Text = "Delete Module"
    End Sub

    ''' <summary>
    ''' Two-click flow. The first click lists the index and relabels the button to Delete. The
    ''' second click removes the selected name and rewrites the index.
    ''' </summary>
    Private Sub btnDeleteModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteModule.Click
        'Get Module File Name
        If btnDeleteModule.Text = "Delete Module" Then
            Dim Source As StreamReader = File.OpenText("data/modules.dll")
            lstDisplay.Items.Clear()
            Do While Source.Peek <> -1
                lstDisplay.Items.Add(Source.ReadLine())
            Loop
            Source.Close()
            btnDeleteModule.Text = "Delete"

        Else
            lstDisplay.Items.Remove(lstDisplay.SelectedItem)
            m = "modules"
            Dim Output As New FileStream("data/" & m & ".dll", FileMode.Create)
            Dim Write As New StreamWriter(Output)
            Dim o As Object

            For Each o In lstDisplay.Items
                Write.WriteLine(o.ToString)
            Next
            Write.Close()
            Output.Close()

            'Refresh cmb
            cmbRefresh()

            btnDeleteModule.Text = "Delete Module"

        End If

        'The list no longer shows a module's messages, so Save has none to write
        m = ""
    End Sub


    ''' <summary>
    ''' Also clears lstDisplay, so after Create or Delete Module the message list is empty.
    ''' </summary>
    Public Sub cmbRefresh() 'Loads comboBox list from modules.dll
        cmbModule.Items.Clear()

        Dim Source As StreamReader = File.OpenText("data\modules.dll")
        lstDisplay.Items.Clear()

        Do While Source.Peek <> -1
            cmbModule.Items.Add(Source.ReadLine())
        Loop
        Source.Close()
    End Sub

    Private Sub lstDisplay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDisplay.SelectedIndexChanged

    End Sub

#End Region

End Class
