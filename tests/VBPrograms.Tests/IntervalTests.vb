Imports NEInterval

Public Class IntervalTests
    Inherits DataFolderTest

    Private ReadOnly interval As New frmMain()

    <Fact>
    Public Sub OpensWithItsResourcesAtTheSavedInterval()
        WriteData("timer", "3000")
        interval.Show()
        Assert.NotNull(interval.Icon)
        Assert.NotNull(interval.btnSave.Image)
        Assert.Equal(3, interval.barChange.Value)
        Assert.Equal(30, interval.prgTrack.Value)
    End Sub

End Class
