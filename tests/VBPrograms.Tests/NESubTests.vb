Imports NESub

Public Class NESubTests
    Inherits DataFolderTest

    ''' <summary>
    ''' Shows a fresh form on each call, so a test can write runstat and modsel first; with the
    ''' shipped data the chosen module is Confidence.
    ''' </summary>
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

    <Fact>
    Public Sub FlashesEachMessageInTurnWhileStartedAndClosesOnStop()
        ' With runstat at start, each Timer1 tick shows the next message and each Timer2 tick
        ' clears the label.
        WriteData("runstat", "start")
        WriteData("modsel", "Relaxation")
        Dim flasher = OpenSub()
        Dim flashed As New List(Of String)
        For tick = 1 To 5
            Raise(flasher.Timer1, "OnTick")
            flashed.Add(flasher.lblTest.Text)
            Raise(flasher.Timer2, "OnTick")
            Assert.Equal("", flasher.lblTest.Text)
        Next
        Dim messages = DataLines("Relaxation")
        ' The expected run implies three Relaxation lines: ticks one to three show them, tick four
        ' shows an empty label, tick five wraps to the first.
        Assert.Equal(messages.Concat({"", messages(0)}), flashed)

        WriteData("runstat", "stop")
        ' The stop in runstat is read on the next Timer1 tick, which closes and disposes the form.
        Raise(flasher.Timer1, "OnTick")
        Assert.True(flasher.IsDisposed)
    End Sub
End Class
