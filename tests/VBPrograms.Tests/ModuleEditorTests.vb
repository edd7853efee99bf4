Imports Neuro_Enhancer_Module_Editor

Public Class ModuleEditorTests
    Inherits DataFolderTest

    Private ReadOnly editor As New frmMain()

    ''' <summary>
    ''' Shown here so every test starts with the form loaded from the copied modules index and the
    ''' combo box filled.
    ''' </summary>
    Public Sub New()
        editor.Show()
    End Sub

    ''' <summary>
    ''' Reads the list box back in display order, so tests compare exactly what the user sees.
    ''' </summary>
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

    <Fact>
    Public Sub LoadShowsTheChosenModulesMessages()
        editor.cmbModule.Text = "Relaxation"
        editor.btnLoad.PerformClick()
        ' The expected lines are the file's lines sorted, so the check holds however the file
        ' itself is ordered.
        Assert.Equal(DataLines("Relaxation").OrderBy(Function(line) line), Shown())
    End Sub

    <Fact>
    Public Sub LoadWithoutAModuleSaysSoAndLoadsNothing()
        ' The combo box still reads "Please Select", which the form treats as no choice; Answer
        ' dismisses the warning and returns its text.
        Assert.Equal("You must select a module to load!", Answer(AddressOf editor.btnLoad.PerformClick))
        Assert.Empty(Shown())
    End Sub

    <Fact>
    Public Sub AddMessageAddsWhatIsTyped()
        ' Answer types the message into the input box and accepts it; with no module loaded the
        ' list starts empty.
        Answer(AddressOf editor.btnAdd.PerformClick, "I sleep well")
        Assert.Equal({"I sleep well"}, Shown())
    End Sub

    <Fact>
    Public Sub DeleteMessageRemovesTheSelectedOne()
        editor.cmbModule.Text = "Confidence"
        editor.btnLoad.PerformClick()
        editor.lstDisplay.SelectedItem = "I believe in myself"
        editor.btnDelete.PerformClick()
        Assert.Equal({"I am confident", "I speak with ease"}, Shown())
    End Sub

    <Fact>
    Public Sub SaveWritesTheListToTheModulesFile()
        editor.cmbModule.Text = "Confidence"
        editor.btnLoad.PerformClick()
        Answer(AddressOf editor.btnAdd.PerformClick, "I act now")
        editor.btnSave.PerformClick()
        Assert.Equal({"I act now", "I am confident", "I believe in myself", "I speak with ease"}, DataLines("Confidence"))
    End Sub

    <Fact>
    Public Sub CreateModuleAddsItToTheIndexAndSaveWritesItsFile()
        ' The new name joins the sorted index, landing between Confidence and Relaxation.
        Answer(AddressOf editor.btnSubmit.PerformClick, "Focus")
        Assert.Equal({"Confidence", "Focus", "Relaxation"}, DataLines("modules"))
        Assert.Contains("Focus", editor.cmbModule.Items.Cast(Of String)())
        editor.cmbModule.Text = "Focus"
        editor.btnLoad.PerformClick()
        ' A newly created module loads with no messages; its file is checked only after Save.
        Assert.Empty(Shown())
        Answer(AddressOf editor.btnAdd.PerformClick, "I finish what I start")
        editor.btnSave.PerformClick()
        Assert.Equal({"I finish what I start"}, DataLines("Focus"))
    End Sub

    <Fact>
    Public Sub DeleteModuleListsTheIndexThenRemovesTheSelectedName()
        ' The button works in two clicks: the first lists the index and relabels itself Delete,
        ' the second removes the selected name and restores the label.
        editor.btnDeleteModule.PerformClick()
        Assert.Equal({"Confidence", "Relaxation"}, Shown())
        Assert.Equal("Delete", editor.btnDeleteModule.Text)
        editor.lstDisplay.SelectedItem = "Confidence"
        editor.btnDeleteModule.PerformClick()
        Assert.Equal({"Relaxation"}, DataLines("modules"))
        Assert.Equal({"Relaxation"}, editor.cmbModule.Items.Cast(Of String)())
        Assert.Equal("Delete Module", editor.btnDeleteModule.Text)
        ' After the deletion no module is loaded, so Save only warns and the index must stay as it
        ' was.
        Assert.Equal("You must load or create a module to save!", Answer(AddressOf editor.btnSave.PerformClick))
        Assert.Equal({"Relaxation"}, DataLines("modules"))
    End Sub
End Class
