Imports NEInterval

Public Class IntervalTests
    Inherits DataFolderTest

    ''' <summary>
    ''' A new form per test instance, shown only inside each test, so a test can rewrite its data
    ''' files before the form reads them.
    ''' </summary>
    Private ReadOnly interval As New frmMain()

    <Fact>
    Public Sub OpensWithItsResourcesAtTheSavedInterval()
        ' The slider counts seconds and the file milliseconds: 3000 should set the slider to 3 and
        ' the progress bar to ten times that, 30.
        WriteData("timer", "3000")
        interval.Show()
        Assert.NotNull(interval.Icon)
        Assert.NotNull(interval.btnSave.Image)
        Assert.Equal(3, interval.barChange.Value)
        Assert.Equal(30, interval.prgTrack.Value)
    End Sub

    <Fact>
    Public Sub MovingTheSliderBelowOneSecondPutsItBackToOne()
        interval.Show()
        interval.barChange.Value = 0
        ' Setting Value in code raises no Scroll event, so the handler is invoked directly to run
        ' the form's clamping as a drag would; 0 becomes 1 and the bar 10.
        Raise(interval.barChange, "OnScroll")
        Assert.Equal(1, interval.barChange.Value)
        Assert.Equal(10, interval.prgTrack.Value)
    End Sub

    <Fact>
    Public Sub SaveWritesTheIntervalInMillisecondsAndCloses()
        interval.Show()
        ' Eight seconds should be saved as 8000 milliseconds, the file's only line.
        interval.barChange.Value = 8
        interval.btnSave.PerformClick()
        Assert.Equal({"8000"}, DataLines("timer"))
        Assert.True(interval.IsDisposed)
    End Sub
End Class
