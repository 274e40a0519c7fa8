Imports System.IO

''' <summary>Saving jobs, and managing, printing and exporting them in frmManag.</summary>
Public Class JobTests
    Inherits ChronoTest

    ''' <summary>A main window that has auto-saved Count jobs, "Job 1" ..., each with one pause.</summary>
    Private Shared Function SavedJobs(ByVal Count As Integer) As frmChrono
        mdMain.ChAutoSaveJob = True
        mdMain.ChAutoSaveDefName = "Job"
        Dim F As frmChrono = NewChrono()
        For N As Integer = 1 To Count
            ' Three Start-button clicks and one Stop make a job; the tests below expect its
            ' entries to run from Inter0 (Start) to Inter2 (End).
            For Each Click As Button In {F.Button1, F.Button1, F.Button1, F.Button2}
                Click.PerformClick()
            Next
        Next
        Return F
    End Function

    ''' <summary>frmManag shown with the details of the first job.</summary>
    Private Shared Function Manage() As frmManag
        Dim M As New frmManag
        M.Show()
        M.CheckedListBox1.SelectedIndex = 0
        Return M
    End Function

    Private Shared Function Job(ByVal N As Integer) As String
        ' Job N's name sits in the Options section under Job-N; a missing key reads as the default
        ' given here.
        Return GetSetting("DNchrono", "Options", "Job-" & N, "")
    End Function

    <Fact> Public Sub SaveJobAsRefusesANameThatExistsInAnyCaseOptionsAndAnEmptyOne()
        Dim F As frmChrono = NewChrono()
        F.Button1.PerformClick()
        Pump(50)
        F.Button2.PerformClick()
        ' Answers are queued before the click, since the menu opens a modal dialog and
        ' PerformClick returns only once it closes.
        Answer(Reply("OK", "Lap one"))
        F.MenuItem5.PerformClick()
        Assert.Equal("Lap one", Job(1))
        ' A saved job gets its own section named after it, holding the displayed total and its
        ' entry count.
        Assert.Equal(F.LbDotMatrix1.Text, GetSetting("DNchrono", "Lap one", "TotTime"))
        Assert.Equal("0", GetSetting("DNchrono", "Lap one", "InterTot"))
        Dim Prompted As String = Nothing
        ' Five dialogs in turn. LAP ONE is refused as a case-insensitive duplicate and a message
        ' is dismissed. The prompt then comes back holding the refused text, which is captured and
        ' answered with options. That too is refused and its message dismissed, and Lap two is
        ' then accepted.
        Answer(Reply("OK", "LAP ONE"), Reply("OK"), Sub(D)
                                                       Prompted = Find(Of TextBox)(D).First().Text
                                                       Reply("OK", "options")(D)
                                                   End Sub, Reply("OK"), Reply("OK", "Lap two"))
        F.MenuItem5.PerformClick()
        Assert.Equal("LAP ONE", Prompted)
        Assert.Equal("Lap two", Job(2))
        Assert.Equal("", GetSetting("DNchrono", "Options", "TotTime", ""))
        ' An empty name saves nothing: the count stays 2 and the main window is still shown.
        Answer(Reply("OK", ""))
        F.MenuItem5.PerformClick()
        Assert.Equal("2", GetSetting("DNchrono", "Options", "TotJob"))
        Assert.True(F.Visible)
    End Sub

    <Fact> Public Sub AutoSaveNamesTheJobsInTurnWithTheirPauses()
        Dim F As frmChrono = SavedJobs(2)
        Assert.Equal({"Job 1", "Job 2"}, {Job(1), Job(2)})
        Assert.EndsWith("Job auto-saved as ""Job 2""", F.Label1.Text)
        Assert.Equal("2", GetSetting("DNchrono", "Job 2", "InterTot"))
        Assert.Equal("00:00:00.000 (Start)", GetSetting("DNchrono", "Job 2", "Inter0"))
        Assert.EndsWith("(End)", GetSetting("DNchrono", "Job 2", "Inter2"))
    End Sub

    <Fact> Public Sub ManageListsShowsChecksAndDeletesWithRenumbering()
        Dim F As frmChrono = SavedJobs(3)
        Dim Listed As String = Nothing
        Answer(Sub(D)
                   ' frmManag opens modally from the menu, so it is read and closed from inside
                   ' the answer.
                   Listed = D.Name & ": " & CType(D, frmManag).Label1.Text
                   D.Close()
               End Sub)
        F.MenuItem6.PerformClick()
        Assert.Equal("frmManag: Jobs List (3 jobs in queue)", Listed)
        Dim M As frmManag = Manage()
        M.CheckedListBox1.SelectedIndex = 1
        Assert.StartsWith("Status of: Job 2" & vbCrLf, M.TextBox2.Text)
        Assert.Contains("Job Details:" & vbCrLf & vbCrLf & "- 00:00:00.000 (Start)", M.TextBox2.Text)
        ' Button2 checks every job and enables deleting; Button3 clears the checks and disables it
        ' again.
        M.Button2.PerformClick()
        Assert.Equal(3, M.CheckedListBox1.CheckedItems.Count)
        Assert.True(M.Button4.Enabled And M.MenuItem10.Enabled)
        M.Button3.PerformClick()
        Assert.Equal(0, M.CheckedListBox1.CheckedItems.Count)
        Assert.False(M.Button4.Enabled)
        M.CheckedListBox1.SetItemChecked(0, True)
        ' Checking by code bypasses the mouse, so a mouse-up is raised for the form to re-read the
        ' checks before Delete.
        Raise(M.CheckedListBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Answer(Reply("Yes"))
        M.Button4.PerformClick()
        ' Deleting Job 1 shifts the later entries down one place: Job-1 and Job-2 now name Job 2
        ' and Job 3, Job-3 is cleared, and TotJob drops from 3 to 2.
        Assert.Equal({"2", "Job 2", "Job 3", ""}, {GetSetting("DNchrono", "Options", "TotJob"), Job(1), Job(2), Job(3)})
        Assert.Equal("gone", GetSetting("DNchrono", "Job 1", "TotTime", "gone"))
        Assert.Equal("Jobs List (2 jobs in queue)", M.Label1.Text)
    End Sub

    <Fact> Public Sub DeleteCheckedAsksFirstAndCanEmptyTheList()
        SavedJobs(2)
        Dim M As frmManag = Manage()
        M.Button2.PerformClick()
        Dim Asked As String = Nothing
        Answer(Sub(D)
                   Asked = D.Text
                   Click(D, "No")
               End Sub)
        M.Button4.PerformClick()
        Assert.Equal("QUANEDEX Chrono - Delete Jobs", Asked)
        Assert.Equal("Job 2", Job(2))
        Answer(Reply("Yes"))
        M.Button4.PerformClick()
        Assert.Equal("0", GetSetting("DNchrono", "Options", "TotJob"))
        Assert.True(M.Label3.Visible)
        Assert.False(M.CheckedListBox1.Enabled)
    End Sub

    <Fact> Public Sub MarginsTakeZeroTo500AndKeepOtherInput()
        SavedJobs(1)
        Dim M As frmManag = Manage()
        Dim Prompts As New List(Of String)
        ' Each prompt shows the value in force: 120 is taken, 501 is over 500 and abc is not a
        ' number so both leave 120, and 0 is taken. Skipping the first prompt therefore gives 120,
        ' 120, 120, 0.
        For Each Value As String In {"120", "501", "abc", "0", "1"}
            Answer(Sub(D)
                       Prompts.Add(Find(Of TextBox)(D).First().Text)
                       Reply("OK", Value)(D)
                   End Sub)
            M.MenuItem4.PerformClick()
        Next
        Assert.Equal({"120", "120", "120", "0"}, Prompts.Skip(1))
        For Each Value As String In {"300", "0"}
            Answer(Sub(D)
                       Prompts.Add(Find(Of TextBox)(D).First().Text)
                       Reply("OK", Value)(D)
                   End Sub)
            M.MenuItem5.PerformClick()
        Next
        ' The second prompt shows the 300 entered at the first.
        Assert.Equal("300", Prompts.Last())
        Assert.True(M.Visible)
    End Sub

    <Fact> Public Sub PreviewThenPrintAndPrintDialogReachThePrinter()
        SavedJobs(1)
        Dim M As frmManag = Manage()
        Dim Pages As Integer = 0
        ' Counts PrintPage calls: each preview render and each real print draws one page here.
        AddHandler M.PrintDocument1.PrintPage, Sub() Pages += 1
        M.MenuItem3.PerformClick()
        Assert.True(M.PrintPreviewControl1.Visible And M.Button5.Visible)
        Assert.Equal("Selected Job Preview", M.Label2.Text)
        Assert.True(PumpUntil(Function() Pages = 1))
        M.Button5.PerformClick()
        Assert.False(M.PrintPreviewControl1.Visible)
        Dim Printed As Func(Of Integer) = Function() If(Directory.Exists(PdfDir), Directory.GetFiles(PdfDir, "*.pdf").Length, 0)
        Dim Before As Integer = Printed()
        M.Button6.PerformClick()
        Assert.True(PumpUntil(Function() Printed() = Before + 1, 30000))
        M.MenuItem3.PerformClick()
        ' Pages has reached 2 through Button6's print, so a new preview makes it 3.
        Assert.True(PumpUntil(Function() Pages = 3))
        Answer(Reply("OK"))
        M.MenuItem7.PerformClick()
        Assert.True(PumpUntil(Function() Printed() = Before + 2, 30000))
    End Sub

    <Fact> Public Sub ThePreviewDrawsAnotherJobAndANewMarginAnewAboveAWholeButtonRow()
        SavedJobs(2)
        Dim M As frmManag = Manage()
        Assert.InRange(M.Button2.Bottom, M.Button2.Height, M.ClientSize.Height)
        Dim Drawn As New List(Of String)
        ' Records which job each page draw shows, by TextBox2's first line.
        AddHandler M.PrintDocument1.PrintPage, Sub() Drawn.Add(M.TextBox2.Lines(0))
        M.MenuItem3.PerformClick()
        Assert.True(PumpUntil(Function() Drawn.Count = 1))
        M.CheckedListBox1.SelectedIndex = 1
        M.MenuItem3.PerformClick()
        Assert.True(PumpUntil(Function() Drawn.Count = 2))
        Answer(Reply("OK", "300"))
        M.MenuItem4.PerformClick()
        ' A new margin redraws the preview of the still-selected Job 2.
        Assert.True(PumpUntil(Function() Drawn.Count = 3))
        Assert.Equal({"Status of: Job 1", "Status of: Job 2", "Status of: Job 2"}, Drawn)
    End Sub

    ''' <summary>Where the CUPS PDF queue puts printed jobs; the test command names it.</summary>
    Private Shared ReadOnly PdfDir As String = Environment.GetEnvironmentVariable("PDF_DIR")

    <Fact> Public Sub ExportsAddToTheFileOrReplaceIt()
        SavedJobs(2)
        Dim M As frmManag = Manage()
        Dim Target As String = Path.GetTempFileName()
        Dim SaveAs As Action(Of Form) = Sub(D)
                                            ' In the save dialog the file name box is the editable
                                            ' DropDown combo box.
                                            Find(Of ComboBox)(D).First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = Target
                                            Click(D, "Save")
                                        End Sub
        ' Each export block is this header, the exported text, then a line holding a single space.
        Dim Header As String = "QUANEDEX Chrono v1.0.0 - Exported Job" & vbCrLf & " " & vbCrLf
        Answer(SaveAs)
        M.MenuItem9.PerformClick()
        ' The temporary file starts empty, so adding to it leaves exactly one block.
        Assert.Equal(Header & M.TextBox2.Text & " " & vbCrLf, File.ReadAllText(Target))
        M.Button2.PerformClick()
        Answer(SaveAs)
        M.MenuItem10.PerformClick()
        Dim Added As String = File.ReadAllText(Target)
        ' Two headers: one from the single export and one from the export of both checked jobs,
        ' which share the last block.
        Assert.Equal(2, Split(Added, Header).Length - 1)
        Assert.Contains("Status of: Job 1", Added.Substring(Added.LastIndexOf(Header)))
        Assert.Contains("Status of: Job 2", Added.Substring(Added.LastIndexOf(Header)))
        mdMain.ChExportAddData = False
        ' With adding off, a second dialog after the save is answered OK, after which the file
        ' holds one block only.
        Answer(SaveAs, Reply("OK"))
        M.MenuItem9.PerformClick()
        Assert.Equal(Header & M.TextBox2.Text & " " & vbCrLf, File.ReadAllText(Target))
    End Sub
End Class
