' Lists the chronometer jobs kept in the application's settings store under "DNchrono", lets the
' user check jobs to delete or export, and shows, previews, prints or saves the details of one
' selected job. AffJobs fills the checked list from the "Options" section, where TotJob gives the
' count and numbered Job-n keys name one settings section per job. Selecting an item builds the
' detail text into TextBox2, which is then the single source for printing, preview and single-job
' export. AffSaveDelete recounts checked items after list interactions to enable the delete and
' multi-export commands. The margins DefL and DefT are shared by the margin menus, page setup and
' the PrintPage handler, each change redraws an open preview, and exports call ExportInit,
' ExportWrite and ExportEnd in that order on one file number.
Imports System.IO

Public Class frmManag

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        PrintPreviewControl1.Left = TextBox2.Left + 2
        ' The preview is laid over the details box with a 2-pixel inset on each side, so showing
        ' it hides the text and hiding it reveals the text again; the handlers switch views only
        ' through PrintPreviewControl1.Visible.
        PrintPreviewControl1.Top = TextBox2.Top + 2
        PrintPreviewControl1.Width = TextBox2.Width - 4
        PrintPreviewControl1.Height = TextBox2.Height - 4

        ' DefL and DefT start from the page setup dialog's default margins, in hundredths of an
        ' inch, and are the offsets PrintPage draws the text at.
        DefL = PageSetupDialog1.PageSettings.Margins.Left
        DefT = PageSetupDialog1.PageSettings.Margins.Top
        ' Tooltips and always-on-top follow the shared settings ChDisplayTips and ChOnTop as they
        ' stand when the form is constructed.
        ToolTip1.Active = ChDisplayTips
        Me.TopMost = ChOnTop

    End Sub

    ''' <summary>
    ''' Records whether the preview was showing before a margin or page-setup change, so the handler
    ''' knows whether to redraw it afterwards.
    ''' </summary>
    Private PreviewWasVisible As Boolean = False

    Private DefL As Integer
    Private DefT As Integer

    ''' <summary>
    ''' File number from FreeFile for the open export file; ExportInit sets it and ExportWrite and
    ''' ExportEnd write through it.
    ''' </summary>
    Private Canal As Integer
    ''' <summary>
    ''' Text waiting to be written by ExportWrite, which empties it after writing.
    ''' </summary>
    Private FullText As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.TextBox1.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the settings: Job-1 to Job-n hold the job names, and each name is
    ''' also the name of that job's own settings section. With a count of 0 the list is disabled and
    ''' Label3 is shown instead; a negative count matches neither branch and leaves the list empty
    ''' but enabled.
    ''' </summary>
    Public Sub AffJobs()
        Dim TotJob As Integer
        Dim JobSel As Integer
        Dim JobMix As String
        Me.TextBox2.Clear()
        ' A missing TotJob reads as 0.
        TotJob = CInt(GetSetting("DNchrono", "Options", "TotJob", 0))
        Me.CheckedListBox1.Enabled = True
        Me.CheckedListBox1.Items.Clear()
        If TotJob > 0 Then
            Me.Label3.Visible = False
            If TotJob = 1 Then
                Me.Label1.Text = "Jobs List (" & TotJob & " job in queue)"
            End If
            If TotJob > 1 Then
                Me.Label1.Text = "Jobs List (" & TotJob & " jobs in queue)"
            End If
            For JobSel = 1 To TotJob
                ' Str gives a leading space for positive numbers, which Trim removes: Str(3) is "
                ' 3", so the key becomes Job-3.
                JobMix = GetSetting("DNchrono", "Options", "Job-" & Trim(Str(JobSel)), "")
                Me.CheckedListBox1.Items.Add(JobMix)
            Next JobSel
        Else
            If TotJob = 0 Then
                Me.Label1.Text = "Jobs List"
                Me.CheckedListBox1.Enabled = False
                Me.Label3.Visible = True
            End If
        End If
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        ' Clearing the list can raise this event with no item selected: there is nothing to show.
        If CheckedListBox1.SelectedItem Is Nothing Then Exit Sub
        ' The detail text comes from the job's own section: TotTime, start time and end time, then
        ' InterTot followed by the numbered Inter entries.
        Dim JobMix As String = CheckedListBox1.SelectedItem.ToString
        Dim TotInter As Integer
        Dim CountLoop As Integer = 0
        Dim AddItem As String
        Me.TextBox2.Clear()
        ' Any open preview is closed so the box shows the newly selected job's text.
        Me.PrintPreviewControl1.Visible = False
        Me.Label2.Text = "Selected Job Details"
        Me.Button5.Visible = False
        AddItem = "Status of: " & JobMix & vbCrLf & vbCrLf
        AddItem = AddItem & "Total Running Time: " & GetSetting("DNchrono", JobMix, "TotTime", "") & vbCrLf & vbCrLf
        AddItem = AddItem & "Job Start: " & GetSetting("DNchrono", JobMix, "start time", "") & vbCrLf
        AddItem = AddItem & "Job End:   " & GetSetting("DNchrono", JobMix, "end time", "") & vbCrLf
        TotInter = CInt(GetSetting("DNchrono", JobMix, "InterTot", 0))
        If TotInter > 0 Then
            AddItem = AddItem & vbCrLf & "Job Details:" & vbCrLf & vbCrLf
            ' The loop runs from 0 to InterTot inclusive: with InterTot = 3 it reads Inter0 to
            ' Inter3, four lines. A missing InterTot reads as 0 and leaves out the whole details
            ' block.
            For CountLoop = 0 To TotInter
                AddItem = AddItem & "- " & GetSetting("DNchrono", JobMix, "Inter" & Trim(Str(CountLoop)), "") & vbCrLf
            Next CountLoop
        End If
        ' TextBox2 now holds the exact text that PrintPage draws and MenuItem9 exports; setting it
        ' also fires TextChanged, which enables the print, margin and export commands.
        TextBox2.Text = AddItem
        PrintDocument1.DocumentName = AddItem
        ' Attaching the document here lets the preview draw it once MenuItem3 makes it visible.
        PrintPreviewControl1.Document = PrintDocument1
        AffSaveDelete()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim CountLoop As Object
        Me.TextBox1.Focus()
        ' Checks every item; each SetItemChecked raises ItemCheck, and the closing AffSaveDelete
        ' recounts once all states have settled.
        For CountLoop = 0 To Me.CheckedListBox1.Items.Count - 1
            Me.CheckedListBox1.SetItemChecked(CountLoop, True)
        Next CountLoop
        AffSaveDelete()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim PosMark As Integer
        Dim CheckItem As Object
        Dim CheckIndex As Integer
        Dim CountLoop As Integer
        Dim NumSelects As Object = 0
        Dim ReturnValue As Object
        Dim MaxJob As Object
        Dim TotJob As Integer
        Dim CountTot As Integer
        Me.TextBox1.Focus()
        ' The stored count is read before anything is deleted, for the renumbering below.
        TotJob = CInt(GetSetting("DNchrono", "Options", "TotJob", 0))
        For CountLoop = 0 To Me.CheckedListBox1.Items.Count - 1
            If CheckedListBox1.GetItemChecked(CountLoop) Then
                NumSelects = NumSelects + 1
            End If
        Next CountLoop
        ' The question is asked only when one or more jobs are checked; with none, ReturnValue
        ' stays Nothing, which does not equal vbYes, so nothing is deleted.
        If NumSelects = 1 Then
            ReturnValue = MessageBox.Show("Are you sure you want to delete the selected job ?", "QUANEDEX Chrono - Delete Job", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        End If
        If NumSelects > 1 Then
            ReturnValue = MessageBox.Show("Are you sure you want to delete the " & NumSelects & " selected jobs ?", "QUANEDEX Chrono - Delete Jobs", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        End If
        ' vbYes has the same value as DialogResult.Yes, so the answer compares directly.
        If ReturnValue = vbYes Then
            ' Panel1 covers the list while the settings are rewritten, and the list is disabled so
            ' its checks cannot change mid-deletion.
            Me.Panel1.Visible = True
            Me.CheckedListBox1.Enabled = False
            Me.PrintPreviewControl1.Visible = False
            Me.Label2.Text = "Selected Job Details"
            Me.Button5.Visible = False
            PosMark = CheckIndex + 1
            ' Deleting the section named after the job removes all of its stored details in one
            ' call.
            For Each CheckItem In CheckedListBox1.CheckedItems
                DeleteSetting("DNchrono", CheckItem.ToString)
            Next
            ' CheckedIndices are zero-based while the Job-n keys start at 1, so index 1 removes
            ' Job-2.
            For Each CheckIndex In CheckedListBox1.CheckedIndices
                DeleteSetting("DNchrono", "Options", "Job-" & Trim(Str(CheckIndex + 1)))
            Next
            ' From here on errors are skipped, so reading or deleting a key that no longer exists
            ' does not stop the renumbering.
            On Error Resume Next
            If PosMark < TotJob Then
                ' Fills each gap by moving the next later name down. With four jobs and Job-2
                ' deleted: slot 2 takes Job-3, slot 3 then takes Job-4, slot 4 finds nothing
                ' later, and the delete of Job-4 below has nothing left to remove.
                For CountTot = 1 To TotJob
                    If GetSetting("DNchrono", "Options", "Job-" & Trim(Str(CountTot)), "") = "" Then
                        For CountLoop = CountTot To TotJob
                            If GetSetting("DNchrono", "Options", "Job-" & Trim(Str(CountLoop)), "") <> "" Then
                                SaveSetting("DNchrono", "Options", "Job-" & Trim(Str(CountTot)), GetSetting("DNchrono", "Options", "Job-" & Trim(Str(CountLoop)), ""))
                                DeleteSetting("DNchrono", "Options", "Job-" & Trim(Str(CountLoop)))
                                Exit For
                            End If
                        Next CountLoop
                    End If
                Next CountTot
                DeleteSetting("DNchrono", "Options", "Job-" & Trim(Str(TotJob)))
            End If
            TotJob = CInt(GetSetting("DNchrono", "Options", "TotJob", 0))
            ' The new count is the stored count minus the number removed: 4 - 1 = 3 in the example
            ' above.
            MaxJob = TotJob - NumSelects
            SaveSetting("DNchrono", "Options", "TotJob", MaxJob)
            CheckedListBox1.Enabled = True
            TextBox2.Clear()
            ' The list is rebuilt from the rewritten keys, so list positions again line up with
            ' the Job-n numbers.
            AffJobs()
            Me.Panel1.Visible = False
        End If
        ' Runs on both answers, so Delete stays disabled when nothing remains checked.
        AffSaveDelete()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim CountLoop As Object
        Me.TextBox1.Focus()
        ' Unchecks every item, the reverse of Button2_Click.
        For CountLoop = 0 To Me.CheckedListBox1.Items.Count - 1
            Me.CheckedListBox1.SetItemChecked(CountLoop, False)
        Next CountLoop
        AffSaveDelete()
    End Sub

    ''' <summary>
    ''' Returns from preview to text view; the text in TextBox2 is kept.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.TextBox1.Focus()
        Me.PrintPreviewControl1.Visible = False
        Me.Label2.Text = "Selected Job Details"
        Me.Button5.Visible = False
    End Sub

    ''' <summary>
    ''' Prints straight to the default printer without a dialog; any failure jumps to the end and is
    ''' dropped.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo Jump1
        Me.TextBox1.Focus()
        ' Mono's PrintPreviewControl leaves its preview controller on a document it has drawn, so
        ' Print would draw into the preview again; a standard controller sends it to the printer.
        Me.PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
        Me.PrintDocument1.Print()
Jump1:
    End Sub

    Private Sub frmManag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono takes the menu bar out of the ClientSize the designer set before Menu, leaving the
        ' bottom row of buttons below the edge; set again here, it grows the window instead.
        Me.SuspendLayout()
        Me.ClientSize = New Size(570, 323)
        Me.ResumeLayout(False)
        ' Panel1 is placed over the list with a small inset so it can mask the list during
        ' deletion.
        Me.Panel1.Left = 10
        Me.Panel1.Top = 26
        Me.Panel1.Width = Me.CheckedListBox1.Width - 4
        Me.Panel1.Height = Me.CheckedListBox1.Height - 4
        ' The list is filled on load, once the form's layout has been set.
        AffJobs()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Errors while drawing are skipped so a failing page does not raise out of the print job
        ' or preview.
        On Error Resume Next
        Dim PrintFont As New Font("Arial", 11, FontStyle.Regular)
        Dim PrintFormat As New StringFormat()
        ' The whole details text goes out in one DrawString at (DefL, DefT); e.HasMorePages is
        ' never set, so each print or preview produces a single page.
        e.Graphics.DrawString(Me.TextBox2.Text, _
                PrintFont, _
                Brushes.Black, DefL, _
                DefT, PrintFormat)
        ' Both hold GDI handles: released after each page, previews included.
        PrintFont.Dispose()
        PrintFormat.Dispose()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.TextChanged
        ' The print, margin and export commands are usable only while the details box has text, as
        ' it does after a job is selected and not after AffJobs clears it.
        Dim TestJob As String = Me.TextBox2.Text
        Select Case TestJob
            Case Is <> ""
                MenuItem4.Enabled = True
                MenuItem5.Enabled = True
                MenuItem7.Enabled = True
                MenuItem9.Enabled = True
                Button6.Visible = True
            Case Is = ""
                MenuItem4.Enabled = False
                MenuItem5.Enabled = False
                MenuItem7.Enabled = False
                MenuItem9.Enabled = False
                Button6.Visible = False
        End Select
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim MargL As Integer
        On Error GoTo Jump1
        ' The preview state is captured before Hide, because a control on a hidden form reports
        ' Visible as False.
        If Not PrintPreviewControl1.Visible Then
            PreviewWasVisible = False
        End If
        If PrintPreviewControl1.Visible Then
            PreviewWasVisible = True
        End If
        Me.Hide()
        ' Cancel returns an empty string and a non-number fails too: CInt throws and the handler
        ' jumps to Jump1, leaving DefL unchanged. Values outside 0 to 500, such as 600, are
        ' ignored without a message.
        MargL = CInt(InputBox("Enter the left margin value (max. 500)", "QUANEDEX Chrono", Me.DefL))
        If MargL >= 0 And MargL <= 500 Then
            Me.DefL = MargL
        End If
' Reached both after success and after an error, so the form is shown again either way.
Jump1:
        Me.Show()
        Me.PrintPreviewControl1.Update()
        If PreviewWasVisible Then
            ' Assigning the document again does not make Mono's preview drop the page it drew;
            ' invalidating the preview makes it draw the page anew with the new margins.
            Me.PrintPreviewControl1.Document = Me.PrintDocument1
            Me.PrintPreviewControl1.InvalidatePreview()
            Me.PrintPreviewControl1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as MenuItem4_Click, applied to the top margin DefT.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim MargT As Integer
        On Error GoTo Jump1

        If Not PrintPreviewControl1.Visible Then
            PreviewWasVisible = False
        End If
        If PrintPreviewControl1.Visible Then
            PreviewWasVisible = True
        End If

        Me.Hide()

        MargT = CInt(InputBox("Enter the top margin value (max. 500)", "QUANEDEX Chrono", Me.DefT))
        If MargT >= 0 And MargT <= 500 Then
            Me.DefT = MargT
        End If

Jump1:
        Me.Show()
        Me.PrintPreviewControl1.Update()
        If PreviewWasVisible Then
            Me.PrintPreviewControl1.Document = Me.PrintDocument1
            Me.PrintPreviewControl1.InvalidatePreview()
            Me.PrintPreviewControl1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Shows the preview of the text in TextBox2; an error while building it skips the remaining
    ''' steps.
    ''' </summary>
    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        On Error GoTo JumpPreview
        PrintPreviewControl1.Document = PrintDocument1
        ' Mono's preview keeps the page it drew for the last job until it is invalidated.
        PrintPreviewControl1.InvalidatePreview()
        PrintPreviewControl1.Invalidate()
        Me.PrintPreviewControl1.Visible = True
        Me.Label2.Text = "Selected Job Preview"
        Me.Button5.Visible = True
JumpPreview:
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If Not Me.PrintPreviewControl1.Visible Then
            PreviewWasVisible = False
        End If
        If Me.PrintPreviewControl1.Visible Then
            PreviewWasVisible = True
        End If

        ' The dialog opens with the current DefL and DefT and fixed right and bottom margins of 5.
        PageSetupDialog1.PageSettings.Margins.Left = DefL
        PageSetupDialog1.PageSettings.Margins.Top = DefT
        PageSetupDialog1.PageSettings.Margins.Right = 5
        PageSetupDialog1.PageSettings.Margins.Bottom = 5

        ' The dialog result is not checked, so the margins are read back after Cancel as well as
        ' after OK.
        PageSetupDialog1.ShowDialog()

        DefL = PageSetupDialog1.PageSettings.Margins.Left
        DefT = PageSetupDialog1.PageSettings.Margins.Top

        ' Copies the dialog document's page settings, such as paper size and orientation, to the
        ' printed document.
        PrintDocument1.DefaultPageSettings = PageSetupDialog1.Document.DefaultPageSettings
        Me.PrintPreviewControl1.Update()
        If PreviewWasVisible Then
            Me.PrintPreviewControl1.Document = Me.PrintDocument1
            Me.PrintPreviewControl1.InvalidatePreview()
            Me.PrintPreviewControl1.Invalidate()
        End If
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Me.TextBox1.Focus()
        ' When exports append, the overwrite warning is turned off since the existing file's
        ' contents are kept.
        If ChExportAddData Then
            SaveFileDialog1.OverwritePrompt = False
        ElseIf Not ChExportAddData Then
            SaveFileDialog1.OverwritePrompt = True
        End If
        ' Clearing the name first means Cancel leaves it empty and nothing is written.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName <> "" Then
            ' The error handler is set only once a file is chosen; on error it closes every open
            ' file and reports the failure.
            On Error GoTo JumpErr
            ExportInit()
            ' Exports the text exactly as shown in the details box.
            FullText = TextBox2.Text
            ExportWrite()
            ExportEnd()
        End If
        Exit Sub
JumpErr:
        FileClose()
        MessageBox.Show("An error occured while transfer, try again...", "QUANEDEX Chrono - Save Job", MessageBoxButtons.OK, MessageBoxIcon.Stop)
    End Sub

    ''' <summary>
    ''' Writes FullText to the open file without adding a line end, then empties it; needs
    ''' ExportInit to have opened Canal first.
    ''' </summary>
    Public Sub ExportWrite()
        Print(Canal, FullText)
        FullText = ""
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reset closes any files left open. Without ChExportAddData the file is first opened for
    ''' output and closed, which empties it; it is then opened for append either way and gets a
    ''' header line with ChVersion and a blank line.
    ''' </summary>
    Public Sub ExportInit()
        Reset()
        If Not ChExportAddData Then
            Canal = FreeFile()
            FileOpen(Canal, SaveFileDialog1.FileName, OpenMode.Output, OpenAccess.Write, OpenShare.Default)
            FileClose(Canal)
        End If
        Canal = FreeFile()
        FileOpen(Canal, SaveFileDialog1.FileName, OpenMode.Append, OpenAccess.ReadWrite, OpenShare.Default)
        PrintLine(Canal, "QUANEDEX Chrono v" & ChVersion & " - Exported Job")
        PrintLine(Canal, " ")
    End Sub

    ''' <summary>
    ''' Ends with a line holding one space, then closes the file, so it must come after ExportWrite.
    ''' </summary>
    Public Sub ExportEnd()
        PrintLine(Canal, " ")
        FileClose(Canal)
    End Sub

    ''' <summary>
    ''' Prints through the print dialog with the printer and options picked there; Cancel prints
    ''' nothing, and errors skip to the end.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim PrintAnswer As DialogResult
        On Error GoTo Next01
        PrintDialog1.Document = PrintDocument1
        PrintAnswer = PrintDialog1.ShowDialog()
        If PrintAnswer = DialogResult.OK Then
            ' As in Button6_Click: not the controller a preview left on the document.
            PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
            PrintDocument1.Print()
        End If
Next01:
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Me.TextBox1.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports every checked job, not just the selected one, rebuilding each job's text from its
    ''' settings in the same layout as the details view, with a blank line after each job.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim groupe As String = ""
        Dim TotInter As Integer
        Dim CountLoop As Integer = 0
        Dim CountInter As Integer = 0
        Me.TextBox1.Focus()
        If ChExportAddData Then
            SaveFileDialog1.OverwritePrompt = False
        ElseIf Not ChExportAddData Then
            SaveFileDialog1.OverwritePrompt = True
        End If
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName <> "" Then
            On Error GoTo JumpErr
            ExportInit()
            For CountLoop = 0 To Me.CheckedListBox1.Items.Count - 1
                If CheckedListBox1.GetItemChecked(CountLoop) Then
                    groupe = groupe & "Status of: " & Me.CheckedListBox1.Items(CountLoop).ToString & vbCrLf & vbCrLf
                    groupe = groupe & "Total Running Time: " & GetSetting("DNchrono", Me.CheckedListBox1.Items(CountLoop).ToString, "TotTime", "") & vbCrLf & vbCrLf
                    groupe = groupe & "Job Start: " & GetSetting("DNchrono", Me.CheckedListBox1.Items(CountLoop).ToString, "start time", "") & vbCrLf
                    groupe = groupe & "Job End:   " & GetSetting("DNchrono", Me.CheckedListBox1.Items(CountLoop).ToString, "end time", "") & vbCrLf
                    ' InterTot is converted implicitly from the stored text to Integer; a missing
                    ' value reads as 0.
                    TotInter = GetSetting("DNchrono", Me.CheckedListBox1.Items(CountLoop).ToString, "InterTot", 0)
                    If TotInter > 0 Then
                        groupe = groupe & vbCrLf & "Job Details:" & vbCrLf & vbCrLf
                        ' As in the details view, reads Inter0 through InterTot inclusive.
                        For CountInter = 0 To TotInter
                            groupe = groupe & "- " & GetSetting("DNchrono", Me.CheckedListBox1.Items(CountLoop).ToString, "Inter" & Trim(Str(CountInter)), "") & vbCrLf
                        Next CountInter
                    End If
                    groupe = groupe & vbCrLf
                End If
            Next CountLoop
            ' All checked jobs go out in one write, between one header and one trailer.
            FullText = groupe
            ExportWrite()
            ExportEnd()
        End If
        Exit Sub
JumpErr:
        FileClose()
        MessageBox.Show("An error occured while transfer, try again...", "QUANEDEX Chrono - Save Job", MessageBoxButtons.OK, MessageBoxIcon.Stop)
    End Sub

    Private Sub CheckedListBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CheckedListBox1.Validating
        AffSaveDelete()
    End Sub

    Private Sub CheckedListBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.Validated
        AffSaveDelete()
    End Sub

    Private Sub CheckedListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.DoubleClick
        AffSaveDelete()
    End Sub

    ''' <summary>
    ''' Counts checked items and enables Delete (Button4) and the multi-job export (MenuItem10) only
    ''' when at least one is checked. It is called from many list events because ItemCheck is raised
    ''' before the item's state changes, so the count taken there still reflects the old state; the
    ''' MouseUp, KeyUp and other calls recount after it has settled.
    ''' </summary>
    Public Sub AffSaveDelete()
        Dim CountLoop As Integer = 0
        Dim NumSelects As Object = 0
        For CountLoop = 0 To Me.CheckedListBox1.Items.Count - 1
            If CheckedListBox1.GetItemChecked(CountLoop) Then
                NumSelects = NumSelects + 1
            End If
        Next CountLoop
        If NumSelects = 0 Then
            Me.MenuItem10.Enabled = False
            Me.Button4.Enabled = False
        ElseIf NumSelects > 0 Then
            Me.MenuItem10.Enabled = True
            Me.Button4.Enabled = True
        End If
    End Sub

    Private Sub CheckedListBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox1.MouseUp
        AffSaveDelete()
    End Sub

    Private Sub CheckedListBox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox1.MouseWheel
        AffSaveDelete()
    End Sub

    ''' <summary>
    ''' Counts the states from before this check change; a later list event corrects the count.
    ''' </summary>
    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        AffSaveDelete()
    End Sub

    Private Sub CheckedListBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckedListBox1.KeyUp
        AffSaveDelete()
    End Sub

    Private Sub CheckedListBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.GotFocus
        AffSaveDelete()
    End Sub

End Class
