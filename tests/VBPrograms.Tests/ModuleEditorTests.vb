Imports Neuro_Enhancer_Module_Editor

Public Class ModuleEditorTests
    Inherits DataFolderTest

    Private ReadOnly editor As New frmMain()

    Public Sub New()
        editor.Show()
    End Sub

    Private Function Shown() As String()
        Return editor.lstDisplay.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub OpensWithItsResourcesAndListsTheModules()
        Assert.NotNull(editor.Icon)
        Assert.Equal(8, editor.ImageList1.Images.Count)
        Assert.Equal({"Confidence", "Relaxation"}, editor.cmbModule.Items.Cast(Of String)())
        Assert.Equal("Please Select", editor.cmbModule.Text)
    End Sub

End Class
