Imports NEModSel

Public Class ModuleSelectorTests
    Inherits DataFolderTest

    Private ReadOnly selector As New frmMain()

    ''' <summary>
    ''' Shown here, so the combo box is filled from the copied modules index before any test runs.
    ''' </summary>
    Public Sub New()
        selector.Show()
    End Sub

    <Fact>
    Public Sub OpensWithItsResourcesAndListsTheModules()
        Assert.NotNull(selector.Icon)
        Assert.NotNull(selector.btnSave.Image)
        Assert.Equal({"Confidence", "Relaxation"}, selector.cmbModule.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub SaveWritesTheChosenModuleAndCloses()
        ' Save should write just the chosen name to modsel and dispose the form.
        selector.cmbModule.SelectedItem = "Relaxation"
        selector.btnSave.PerformClick()
        Assert.Equal({"Relaxation"}, DataLines("modsel"))
        Assert.True(selector.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaveWithoutAModuleSaysSoAndKeepsTheChoice()
        ' Nothing is selected yet, so Save warns; the shipped modsel keeps Confidence and the form
        ' stays open.
        Assert.Equal("You must select a module", Answer(AddressOf selector.btnSave.PerformClick))
        Assert.Equal({"Confidence"}, DataLines("modsel"))
        Assert.False(selector.IsDisposed)
    End Sub
End Class
