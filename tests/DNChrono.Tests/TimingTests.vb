''' <summary>Timing a job on the main window: Start, Pause, Restart, Intermediate, Stop, locks, economy.</summary>
Public Class TimingTests
    Inherits ChronoTest

    <Fact> Public Sub PausedTimeIsLeftOutAndTheStatusListsThePause()
        Dim F As frmChrono = NewChrono()
        ' Button1 cycles its caption through Start, Pause and Restart, and LbDotMatrix2 shows the
        ' state: Rec, then Pause.
        F.Button1.PerformClick()
        Assert.Equal("Rec", F.LbDotMatrix2.Text)
        Pump(400)
        F.Button1.PerformClick()
        Assert.Equal("Pause", F.LbDotMatrix2.Text)
        Assert.Equal("Restart", F.Button1.Text)
        Pump(500)
        F.Button1.PerformClick()
        Pump(300)
        F.Button2.PerformClick()
        Dim Elapsed As Double = Shown(F.LbDotMatrix1.Text)
        ' About 400 + 300 = 700 ms ran while recording. The 500 ms pause is excluded, so the upper
        ' bound stays below the 1200 ms that would include it.
        Assert.InRange(Elapsed, 680, 1150)
        Assert.Contains("There was 1 interruption during job", F.Label1.Text)
        Assert.Contains("- 00:00:00.000 (Start)", F.Label1.Text)
        ' The End entry in the status matches the final display exactly.
        Assert.Contains("- " & F.LbDotMatrix1.Text & " (End)", F.Label1.Text)
        Assert.Equal("Start", F.Button1.Text)
        Assert.True(F.MenuItem5.Enabled)
    End Sub

    <Fact> Public Sub StatusCountsTheInterruptions()
        Dim F As frmChrono = NewChrono()
        F.Button1.PerformClick()
        F.Button2.PerformClick()
        Assert.Contains("One shot job - No interruptions", F.Label1.Text)
        ' The loop variable shadows the Click helper. From Start, the five Button1 presses go
        ' Start, Pause, Restart, Pause, Restart, and Button2 stops, giving two interruptions.
        For Each Click As Button In {F.Button1, F.Button1, F.Button1, F.Button1, F.Button1, F.Button2}
            Pump(20)
            Click.PerformClick()
        Next
        Assert.Contains("There were 2 interruptions during job", F.Label1.Text)
        ' Four timestamp lines are expected: Start, End and one for each interruption. The earlier
        ' one-shot job's lines are not counted, so Label1 is replaced, not appended to.
        Assert.Equal(4, Text.RegularExpressions.Regex.Matches(F.Label1.Text, "^- \d\d:", Text.RegularExpressions.RegexOptions.Multiline).Count)
    End Sub

    <Fact> Public Sub IntermediateFreezesTheDisplayWhileTimingGoesOn()
        Dim F As frmChrono = NewChrono()
        F.Button1.PerformClick()
        Pump(200)
        ' Intermediate freezes only the display. Timing continues in the background, and
        ' Start/Pause is disabled until Continue.
        F.Button3.PerformClick()
        Assert.Equal("Continue", F.Button3.Text)
        Assert.Equal("background Rec", F.LbDotMatrix2.Text)
        Assert.False(F.Button1.Enabled)
        Dim Frozen As String = F.LbDotMatrix1.Text
        Pump(500)
        Assert.Equal(Frozen, F.LbDotMatrix1.Text)
        F.Button3.PerformClick()
        Pump(100)
        ' Since the freeze, about 500 ms frozen plus 100 ms after Continue have passed, which is
        ' roughly 600 ms. The window allows for timer granularity.
        Assert.InRange(Shown(F.LbDotMatrix1.Text) - Shown(Frozen), 550, 1100)
        Assert.Equal("Intermediate", F.Button3.Text)
    End Sub

    <Fact> Public Sub LockButtonsAndUnlock()
        Dim F As frmChrono = NewChrono()
        F.Button1.PerformClick()
        F.Button4.PerformClick()
        Assert.False(F.Button1.Enabled Or F.Button2.Enabled)
        Assert.Equal("locked", F.LbDotMatrix3.Text)
        Assert.Equal("Unlock Buttons", F.Button4.Text)
        F.Button4.PerformClick()
        Assert.True(F.Button1.Enabled And F.Button2.Enabled)
        Assert.Equal("Lock Buttons", F.Button4.Text)
    End Sub

    <Fact> Public Sub AutoLockAfterTheDelayWithNoPress()
        mdMain.ChAutoLock = True
        ' With a delay of 1 and no press after Start, the lock must not have come at 900 ms but
        ' must come within a further 3000 ms.
        mdMain.ChAutoLockTime = 1
        Dim F As frmChrono = NewChrono()
        F.Button1.PerformClick()
        Pump(900)
        Assert.True(F.Button2.Enabled)
        Assert.True(PumpUntil(Function() Not F.Button2.Enabled, 3000))
        Assert.Equal("locked", F.LbDotMatrix3.Text)
        Assert.False(F.Button1.Enabled)
    End Sub

    <Fact> Public Sub EconomyDropsTheMillisecondsUntilTheMouseMoves()
        mdMain.ChEconoModeValMax = 1
        Dim F As frmChrono = NewChrono()
        F.Button1.PerformClick()
        Pump(100)
        Assert.Matches("^\d\d:\d\d:\d\d\.\d\d\d$", F.LbDotMatrix1.Text)
        ' Like with "##:##:##" matches only whole seconds with no fraction, so it proves economy
        ' removed the milliseconds.
        Assert.True(PumpUntil(Function() F.LbDotMatrix1.Text Like "##:##:##", 4000))
        Raise(F.LbDotMatrix1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        ' No pumping follows the mouse move, so the millisecond format must return at once inside
        ' the move handler.
        Assert.Matches("^\d\d:\d\d:\d\d\.\d\d\d$", F.LbDotMatrix1.Text)
    End Sub
End Class
