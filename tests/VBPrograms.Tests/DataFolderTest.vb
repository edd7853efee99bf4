Imports System.IO
Imports System.Reflection

''' <summary>
''' Each test runs in a new folder holding a copy of the shipped data/, as the programs' current
''' directory; the folder and any form still open go when the test ends.
''' </summary>
Public MustInherit Class DataFolderTest
    Implements IDisposable

    Private ReadOnly startFolder As String = Environment.CurrentDirectory
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Protected Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "data"))
        For Each shipped In Directory.GetFiles(Path.Combine(AppContext.BaseDirectory, "data"))
            File.Copy(shipped, Path.Combine(Folder, "data", Path.GetFileName(shipped)))
        Next
        Environment.CurrentDirectory = Folder
    End Sub

    Protected Function DataLines(name As String) As String()
        Return File.ReadAllLines(Path.Combine(Folder, "data", name & ".dll"))
    End Function

    Protected Sub WriteData(name As String, ParamArray lines As String())
        File.WriteAllLines(Path.Combine(Folder, "data", name & ".dll"), lines)
    End Sub

    ''' <summary>
    ''' Runs action and answers the one modal box it opens as a user would: types into an input
    ''' box, then presses the box's default button. Returns the box's message.
    ''' </summary>
    Protected Function Answer(action As Action, Optional typed As String = "") As String
        Dim message As String = Nothing
        Dim watch As New Timer() With {.Interval = 50}
        AddHandler watch.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    If Not box.Modal Then Continue For
                    watch.Stop()
                    Dim messageField = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If messageField IsNot Nothing Then message = CStr(messageField.GetValue(box))
                    For Each part As Control In box.Controls
                        If TypeOf part Is Label Then message = part.Text
                        If TypeOf part Is TextBox Then part.Text = typed
                    Next
                    CType(box.AcceptButton, Button).PerformClick()
                    Exit For
                Next
            End Sub
        watch.Start()
        action()
        watch.Dispose()
        Return message
    End Function

    Protected Shared Sub Raise(target As Object, onEvent As String)
        target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each open In Application.OpenForms.Cast(Of Form)().ToList()
            open.Dispose()
        Next
        Environment.CurrentDirectory = startFolder
        Directory.Delete(Folder, True)
    End Sub
End Class
