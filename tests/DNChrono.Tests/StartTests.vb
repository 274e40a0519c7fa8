''' <summary>The first start with its licence, and the Help and About dialogs.</summary>
Public Class StartTests
    Inherits ChronoTest

    <Fact> Public Sub FirstStartAsksTheLicenceOpensTheHomepageAndLaterStartsGoStraight()
        ' All stored settings are removed so the next window start counts as a first start.
        DeleteSetting("DNchrono")
        Dim Opened As String = IO.Path.GetTempFileName()
        ' The script appends its first argument and a newline to the temp file. BROWSER points at
        ' it, so opening the homepage leaves the address in that file instead of in a browser.
        IO.File.WriteAllText(Opened & ".sh", "#!/bin/sh" & vbLf & "echo ""$1"" >> " & Opened & vbLf)
        Process.Start("chmod", "+x " & Opened & ".sh").WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", Opened & ".sh")
        Dim Dialogs As New List(Of String)
        ' Two handlers are queued in the order the dialogs appear. The licence dialog is recorded
        ' by its Name and accepted, and the welcome message is recorded by its caption and
        ' confirmed.
        Answer(Sub(D)
                   Dialogs.Add(D.Name)
                   Click(D, "Accept")
               End Sub, Sub(D)
                            Dialogs.Add(D.Text)
                            Click(D, "OK")
                        End Sub)
        Dim F As frmChrono = NewChrono()
        Assert.Equal({"Eula", "QUANEDEX Chrono Pro - Welcome Message"}, Dialogs)
        Assert.Equal(New Size(444, 323), F.Size)
        ' The homepage opens outside the UI call, so the file is polled. echo adds the trailing
        ' line feed.
        Assert.True(PumpUntil(Function() IO.File.ReadAllText(Opened) = "http://www.vendor.example/" & vbLf))
        Assert.True(CBool(GetSetting("DNchrono", "Options", "UserAcceptEula")))
        Assert.Equal("1.0.0", GetSetting("DNchrono", "Options", "OldVersion"))
        F.Dispose()
        ' The second start should show no dialog. If one opened, this handler would record and
        ' close it, and the count would pass 2.
        Answer(Sub(D)
                   Dialogs.Add(D.Name)
                   D.Close()
               End Sub)
        NewChrono()
        Assert.Equal(2, Dialogs.Count)
    End Sub

    <Fact> Public Sub DecliningTheLicenceLeavesTheRegistryAsItWas()
        ' OldVersion is given an older value so the check can tell whether declining rewrote it.
        SaveSetting("DNchrono", "Options", "OldVersion", "0.9.0")
        Answer(Reply("Decline"))
        Dim D As New Eula
        D.ShowDialog()
        Assert.False(mdMain.UserAcceptEula)
        ' Declining clears only the in-memory flag; the stored flag keeps its earlier "True".
        Assert.Equal("True", GetSetting("DNchrono", "Options", "UserAcceptEula"))
        Assert.Equal("0.9.0", GetSetting("DNchrono", "Options", "OldVersion"))
    End Sub

    <Fact> Public Sub F1AndTheHelpButtonOpenHelp()
        Dim F As frmChrono = NewChrono()
        Dim Opened As New List(Of String)
        Dim Close As Action(Of Form) = Sub(D)
                                           Opened.Add(D.Name)
                                           Click(D, "Close")
                                       End Sub
        Answer(Close)
        ' Both routes open frmHelp modally, so a fresh Close handler is queued before each one.
        Raise(F.TextBox1, "OnKeyUp", New KeyEventArgs(Keys.F1))
        Answer(Close)
        Raise(F.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(F.ToolBarButton4))
        Assert.Equal({"frmHelp", "frmHelp"}, Opened)
    End Sub

    <Fact> Public Sub EachAboutEntryOpensAboutWithTheVersion()
        Dim F As frmChrono = NewChrono()
        Dim Texts As New List(Of String)
        Dim Close As Action(Of Form) = Sub(D)
                                           ' The first Label on the About form holds the edition
                                           ' line and, after a CRLF, the full version line.
                                           Texts.Add(D.Name & ": " & Find(Of Label)(D).First().Text)
                                           Click(D, "Close")
                                       End Sub
        Answer(Close)
        Raise(F.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(F.ToolBarButton3))
        Answer(Close)
        F.MenuItem13.PerformClick()
        Answer(Close)
        Raise(F.PictureBox1, "OnClick", EventArgs.Empty)
        Answer(Close)
        F.MenuItem19.PerformClick()
        Assert.Equal(4, Texts.Count)
        Assert.All(Texts, Sub(T) Assert.StartsWith("frmAbout: QUANEDEX Chrono Light Edition - v1.0.0" & vbCrLf & "Full version: 1.0.0", T))
    End Sub
End Class
