''' <summary>What the main window shows: the LED displays, the clock, its panels, tray, size and closing.</summary>
Public Class DisplayTests
    Inherits ChronoTest

    ''' <summary>
    ''' Renders a three-character text to a bitmap and samples one pixel per dot cell to see which
    ''' dots are lit.
    ''' </summary>
    <Fact> Public Sub LitDotsShowOnColorAndOthersDoNot()
        ' Initialisers run in order, so the final size is 3 characters x 6 dots x 3 px = 54 wide
        ' and 5 x 4 = 20 high.
        Dim Led As New lbDotMatrix With {.AutoSize = True, .DotWidth = 3, .DotHeight = 4, .OnColor = Color.Lime, .OnColorShadow = Color.Green, .OffColor = Color.Black, .OffColorShadow = Color.Black, .Text = "1a?"}
        Using Picture As New Bitmap(Led.Width, Led.Height)
            Led.DrawToBitmap(Picture, New Rectangle(0, 0, Led.Width, Led.Height))
            ' Samples each cell's top-left pixel: the dot is painted after its shadow, which
            ' starts one pixel right and down, so this pixel shows the dot colour alone.
            Dim Lit As Func(Of Integer, Integer, Boolean) = Function(Col, Row) Picture.GetPixel(Col * 3, Row * 4).ToArgb = Color.Lime.ToArgb
            ' "1" starts ..#.. ; "a" draws as A: .###. then ##### in its middle row; "?" is not in the font.
            Assert.Equal({False, False, True, False, False, False}, Enumerable.Range(0, 6).Select(Function(C) Lit(C, 0)))
            Assert.Equal({False, True, True, True, False, False}, Enumerable.Range(6, 6).Select(Function(C) Lit(C, 0)))
            Assert.Equal({True, True, True, True, True, False}, Enumerable.Range(6, 6).Select(Function(C) Lit(C, 2)))
            ' A character outside the font leaves all thirty of its dots at OffColor.
            Assert.DoesNotContain(True, From C In Enumerable.Range(12, 6) From R In Enumerable.Range(0, 5) Select Lit(C, R))
        End Using
    End Sub

    <Fact> Public Sub AutoSizeFitsTheTextAtOnce()
        Dim Led As New lbDotMatrix With {.DotWidth = 3, .DotHeight = 4, .AutoSize = True}
        ' An empty text counts as one character: 6 x 3 = 18 wide by 5 x 4 = 20 high.
        Assert.Equal(New Size(18, 20), Led.Size)
        Dim F As frmChrono = NewChrono()
        ' The six-character version text at 2 px a dot gives 6 x 6 x 2 = 72 wide and 5 x 2 = 10
        ' high.
        Assert.Equal(New Size(36 * 2, 10), F.LbDotMatrix3.Size)
        F.Button1.PerformClick()
        F.Button2.PerformClick()
        ' Twelve characters, as hh:mm:ss.mmm has, at 3 px a dot column and 4 px a row: 12 x 6 x 3
        ' = 216 by 5 x 4 = 20.
        Assert.Equal(New Size(12 * 18, 20), F.LbDotMatrix1.Size)
        Dim Fixed As Size = F.LbDotMatrix5.Size
        F.LbDotMatrix5.Text = "version 1.0.0"
        ' This display does not auto-size, so the longer text keeps its size.
        Assert.Equal(Fixed, F.LbDotMatrix5.Size)
    End Sub

    <Fact> Public Sub TheClockShowsTheTimeAndItsTipTheDate()
        Dim F As frmChrono = NewChrono()
        Assert.True(PumpUntil(Function() F.LbDotMatrix4.Text <> "00:00:00", 2000))
        ' Date.Parse of a time alone gives today's date; the range allows for the clock's tick
        ' delay.
        Assert.InRange((Now - Date.Parse(F.LbDotMatrix4.Text)).TotalSeconds, -1, 2)
        Assert.Equal(Format(Now, "dddd d MMMM yyyy"), F.ToolTip2.GetToolTip(F.LbDotMatrix4))
    End Sub

    <Fact> Public Sub TheVersionComesFromTheProductVersion()
        ' An empty version makes the window derive it from the product version; the base
        ' constructor restores the loaded value for the next test.
        mdMain.ChVersion = ""
        Dim F As frmChrono = NewChrono()
        Assert.Equal("1.0.0", mdMain.ChVersion)
        Assert.Equal("QUANEDEX Chrono - v1.0.0", F.Text)
        Assert.Equal("v1.0.0", F.LbDotMatrix3.Text)
    End Sub

    <Fact> Public Sub TheSettingsDisplayStepsThroughItsTextsCentred()
        mdMain.ChAffSettingsStatus = True
        Dim F As frmChrono = NewChrono()
        Assert.True(F.Panel5.Visible)
        Assert.Equal("  http://www.tk.example", F.LbDotMatrix5.Text)
        Dim Texts As New List(Of String)
        ' Sampled before calls 1, 5, 9 and so on, so each of the sixteen texts lasts four steps,
        ' and after 64 steps the display is back at the first.
        For N As Integer = 1 To 64
            If N Mod 4 = 1 Then Texts.Add(F.LbDotMatrix5.Text)
            F.AffSettIRT()
        Next
        Assert.Equal("   CPU ECOnomy MODE ON", Texts(1))
        Assert.Equal("  CPU ECO DELAY 15 sec", Texts(2))
        Assert.Equal("QUANEDEX chrono pro by talrino", Texts(12))
        Assert.Equal("      version 1.0.0", Texts(15))
        Assert.Equal(Texts(0), F.LbDotMatrix5.Text)
    End Sub

    <Fact> Public Sub ExtendedShowsTheLightEditionNoticeUntilClosed()
        Dim F As frmChrono = NewChrono()
        Raise(F.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(F.ToolBarButton2))
        Assert.True(F.Panel4.Visible)
        Assert.Contains("This option is only available in" & vbCrLf & "QUANEDEX Chrono ® Full Edition", F.Label2.Text)
        Raise(F.LinkLabel6, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(F.LinkLabel6.Links(0)))
        Assert.False(F.Panel4.Visible)
    End Sub

    <Fact> Public Sub ClosingIsRefusedWhileAJobRunsWithPreventClosingOn()
        Dim F As frmChrono = NewChrono()
        F.Button1.PerformClick()
        ' Refused because a job is running and Prevent close is on in the loaded options; stopping
        ' the job lets the next Close through.
        F.Close()
        Assert.False(F.IsDisposed)
        F.Button2.PerformClick()
        F.Close()
        Assert.True(F.IsDisposed)
        mdMain.ChPreventClose = False
        F = NewChrono()
        F.Button1.PerformClick()
        F.Close()
        Assert.True(F.IsDisposed)
    End Sub

    <Fact> Public Sub TrayHidesTheWindowUntilTheIconIsClicked()
        Dim F As frmChrono = NewChrono()
        Raise(F.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(F.ToolBarButton6))
        Assert.False(F.Visible)
        Assert.True(F.NotifyIcon1.Visible)
        Raise(F.NotifyIcon1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.True(F.Visible)
        Assert.False(F.NotifyIcon1.Visible)
        Raise(F.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(F.ToolBarButton6))
        F.MenuItem14.PerformClick()
        Assert.True(F.Visible)
        Assert.False(F.NotifyIcon1.Visible)
    End Sub

    <Fact> Public Sub SizeAndPositionAreSavedForTheNextStartWhileTheOptionIsOn()
        Dim F As frmChrono = NewChrono()
        F.Bounds = New Rectangle(30, 40, 500, 400)
        ' The mouse move is raised before disposing so that the window records its bounds, as
        ' saving them is expected to follow that event.
        Raise(F, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 0))
        F.Dispose()
        F = NewChrono()
        Assert.Equal(New Rectangle(30, 40, 500, 400), F.Bounds)
        ' With the option off the moved bounds are not kept, so the third window opens where the
        ' first one was saved.
        mdMain.ChSaveSizePos = False
        F.Bounds = New Rectangle(60, 70, 600, 450)
        Raise(F, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 0))
        F.Dispose()
        Assert.Equal(New Rectangle(30, 40, 500, 400), NewChrono().Bounds)
    End Sub
End Class
