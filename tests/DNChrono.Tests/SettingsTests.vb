''' <summary>The Settings dialog as the main window opens it, and what its changes do.</summary>
Public Class SettingsTests
    Inherits ChronoTest

    ''' <summary>Opens Settings from the toolbar, lets Change act on the dialog, then closes it.</summary>
    Private Shared Sub Settings(ByVal F As frmChrono, ByVal Change As Action(Of frmSet))
        ' Answer is queued before the click that opens the dialog, so the handler is already
        ' waiting when the modal dialog shows. Change runs first and Close is clicked last, so
        ' everything Change sets is in place when the dialog closes.
        Answer(Sub(D)
                   Change(CType(D, frmSet))
                   Click(D, "Close")
               End Sub)
        ' The toolbar's click event is raised with ToolBarButton1, which every test here uses as
        ' the way to open Settings.
        Raise(F.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(F.ToolBarButton1))
    End Sub

    <Fact> Public Sub ANewColourReachesTheDisplayAndTheNextStart()
        Dim F As frmChrono = NewChrono()
        Settings(F, Sub(S)
                        ' Button1 in Settings opens a colour dialog modally, so this inner handler
                        ' is queued before PerformClick. It picks Lime and confirms with OK.
                        Answer(Sub(C)
                                   S.ColorDialog1.Color = Color.Lime
                                   Click(C, "OK")
                               End Sub)
                        S.Button1.PerformClick()
                    End Sub)
        ' Colours are compared by ToArgb because Color equality also compares the named state, and
        ' the display's colour need not carry the name Lime.
        Assert.True(PumpUntil(Function() F.LbDotMatrix1.OnColor.ToArgb = Color.Lime.ToArgb))
        ' ChLED1 is first overwritten with Blue, so Lime can only come back through LEDcolors
        ' reading what the dialog stored.
        mdMain.ChLED1 = Color.Blue
        mdMain.LEDcolors(1, False)
        Assert.Equal(Color.Lime.ToArgb, mdMain.ChLED1.ToArgb)
    End Sub

    <Fact> Public Sub TheSettingsDisplayShowsAndHides()
        Dim F As frmChrono = NewChrono()
        Dim Height As Integer = F.Panel2.Height
        ' Ticking CheckBox2 is expected to show Panel5 and take 28 pixels from Panel2. The range
        ' check then keeps Panel5 wholly between Panel2's bottom and the bottom of the client
        ' area.
        Settings(F, Sub(S) S.CheckBox2.Checked = True)
        Assert.True(PumpUntil(Function() F.Panel5.Visible))
        Assert.Equal(Height - 28, F.Panel2.Height)
        Assert.InRange(F.Panel5.Top, F.Panel2.Bottom, F.ClientSize.Height - F.Panel5.Height)
        Assert.Equal("http://www.tk.example", F.LbDotMatrix5.Text.Trim())
        Settings(F, Sub(S) S.CheckBox2.Checked = False)
        Assert.True(PumpUntil(Function() Not F.Panel5.Visible))
        Assert.Equal(Height, F.Panel2.Height)
    End Sub

    <Fact> Public Sub EconomyOffKeepsTheMilliseconds()
        ' ChEconoModeValMax is set before the window is built. With 1, economy would drop the
        ' milliseconds well within the 2500 ms pumped, so keeping them shows that unticking
        ' CheckBox5 turned economy off.
        mdMain.ChEconoModeValMax = 1
        Dim F As frmChrono = NewChrono()
        F.Button1.PerformClick()
        Settings(F, Sub(S) S.CheckBox5.Checked = False)
        Pump(2500)
        Assert.Matches("\.\d\d\d$", F.LbDotMatrix1.Text)
    End Sub

    <Fact> Public Sub OptionsAreWrittenOnlyWithSaveSettingsOn()
        Dim F As frmChrono = NewChrono()
        Settings(F, Sub(S)
                        S.NumericUpDown1.Value = 30
                        S.TextBox1.Text = "Lap"
                    End Sub)
        ' Closing Settings with saving on writes each option as text under the Options key.
        Assert.Equal("30", GetSetting("DNchrono", "Options", "ChEconoModeValMax"))
        Assert.Equal("Lap", GetSetting("DNchrono", "Options", "ChAutoSaveDefName"))
        Settings(F, Sub(S)
                        S.CheckBox8.Checked = False
                        S.NumericUpDown1.Value = 40
                    End Sub)
        ' With CheckBox8 off, the new value still reaches memory. The stored option keeps 30, but
        ' the save flag itself is written as "False".
        Assert.Equal(40, mdMain.ChEconoModeValMax)
        Assert.Equal("False", GetSetting("DNchrono", "Options", "ChSaveSettings"))
        Assert.Equal("30", GetSetting("DNchrono", "Options", "ChEconoModeValMax"))
    End Sub
End Class
