Imports NESub

Public Class NESubTests
    Inherits DataFolderTest

    Private Function OpenSub() As frmSub
        Dim flasher As New frmSub()
        flasher.Show()
        Return flasher
    End Function

    <Fact>
    Public Sub OpensWithItsResourcesAndLoadsTheChosenModule()
        Dim flasher = OpenSub()
        Assert.NotNull(flasher.Icon)
        Assert.Equal(DataLines("Confidence"), flasher.lstSub.Items.Cast(Of String)())
        Assert.Equal(5000, flasher.Timer1.Interval)
        Assert.True(flasher.Timer1.Enabled)
    End Sub

End Class
