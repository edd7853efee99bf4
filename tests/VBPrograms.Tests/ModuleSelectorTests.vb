Imports NEModSel

Public Class ModuleSelectorTests
    Inherits DataFolderTest

    Private ReadOnly selector As New frmMain()

    Public Sub New()
        selector.Show()
    End Sub

    <Fact>
    Public Sub OpensWithItsResourcesAndListsTheModules()
        Assert.NotNull(selector.Icon)
        Assert.NotNull(selector.btnSave.Image)
        Assert.Equal({"Confidence", "Relaxation"}, selector.cmbModule.Items.Cast(Of String)())
    End Sub

End Class
