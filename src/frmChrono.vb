' Runs the chronometer's main window. Button1, Button2 and Button3 move mdMain.ChStatus between
' stopped (1), recording (4), paused (2) and background recording (3), and AffStat then sets the
' buttons and status texts for the new state. While a job records, Timer1 repaints the elapsed
' time through ConvertTimerVal and AffTimerVal, adding strt's reading to the milliseconds kept
' from earlier segments in InterTim. Each pause adds the shown time to InterTimes, and
' SaveJobSuite writes that list with the job's totals under a registry section named after the
' job, then adds the name to the numbered job list in the Options section. Timer2 slows Timer1 in
' economy mode, counts toward the auto-lock and shows the clock; Timer4 polls
' mdMain.SettingsActive to call SettingsChanges, and Timer5 rotates settings messages on the lower
' display.
Option Explicit On 

Partial Public Class frmChrono
    Inherits System.Windows.Forms.Form

    'Private VTimer Object
    Dim strt As New VTimer

    'Intermediate Reste value
    Dim FinalVal As String
    ''' <summary>
    ''' Sum of the strt readings taken at each pause, set to 0 at each Start. ConvertTimerVal adds
    ''' it to strt's live reading, so after a pause the display carries on from the paused total.
    ''' </summary>
    Dim InterTim As Integer = 0
    ''' <summary>
    ''' Millisecond part (0 to 999) of the last conversion; AffTimerVal joins it to InterValue with
    ''' a dot.
    ''' </summary>
    Dim ConvValReste As Integer
    ''' <summary>
    ''' The hh:mm:ss part built by ConvertTimerVal. It is kept between calls so AffTimerVal can
    ''' repaint without converting again.
    ''' </summary>
    Dim InterValue As String
    ''' <summary>
    ''' Index of the last filled InterTimes entry. It is 0 for a job with no pause and grows by one
    ''' per pause. Button2 adds one more for the End entry, but only when there was a pause, so
    ''' after one pause and Stop it is 2.
    ''' </summary>
    Dim CalcInteruptions As Integer = 0

    'No buttons flag
    Dim ButLocked As Boolean = False

    'Main Screen Values
    Dim ChMainStarting As Boolean = True
    ''' <summary>
    ''' Window position, read in InitMain. The default centres the form on the primary monitor.
    ''' </summary>
    Dim Ch1Left As Integer
    Dim Ch1Top As Integer
    ''' <summary>
    ''' With no saved size the window opens at the designer's MinimumSize, 444 x 323.
    ''' </summary>
    Dim Ch1W As Integer = GetSetting("DNchrono", "Options", "Ch1W", 444)
    Dim Ch1H As Integer = GetSetting("DNchrono", "Options", "Ch1H", 323)
    ''' <summary>
    ''' Holds the numeric window state that the Resize handler writes, and InitMain assigns it back
    ''' to WindowState.
    ''' </summary>
    Dim Ch1WindowState = GetSetting("DNchrono", "Options", "Ch1WindowState", 0)

    'Timer3 tick counter
    Dim Timer3Ticks As Integer = 0

    'Intermediate Save
    Dim InterTimes() As String

    'Temp Auto-save job name
    Dim TempAutoSaveName As String = ""

    'Settings Display Value
    Dim ChSettDisplayID As Integer = 0
    ''' <summary>
    ''' Counts Timer5 ticks. AffSettIRT moves to the next message on every fourth tick and sets it
    ''' back to 0.
    ''' </summary>
    Dim ChSettDisplayIncrID As Integer = 0
    ''' <summary>
    ''' Number of messages AffSettIRT rotates through, matching its cases 0 to 15. ChSettDisplayID
    ''' wraps to 0 when it reaches this value.
    ''' </summary>
    Dim ChMaxSettingsDisplay As Integer = 16
    ''' <summary>
    ''' Character width in which the lower display's text is centred by left padding.
    ''' </summary>
    Dim ChMaxDisLength As Integer = 25

    'Settings disp N1
    Dim N1 As Integer

    'Settings String Temp
    Dim TempLed As String = ""

    'First Run flag
    Dim ChFirstRun As Boolean = False

    ''' <summary>
    ''' Before the form is shown, reads the licence state, calls the instance check unless multiple
    ''' instances are allowed, and runs the licence dialog when it is needed. The licence branch can
    ''' stop the process with End.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        'version
        mdMain.ExtractVersion()
        ' Both values come from the Options registry section. A stored version that differs from
        ' Application.ProductVersion brings the licence dialog back whenever the running version
        ' changes.
        mdMain.UserAcceptEula = GetSetting("DNchrono", "Options", "UserAcceptEula", "0")
        mdMain.OldVersion = GetSetting("DNchrono", "Options", "OldVersion", "")
        'single instance
        If mdMain.ChMultiInstance = False Then
            mdMain.PrevInstance()
        End If
        'EULA
        If mdMain.UserAcceptEula = False Or Application.ProductVersion <> mdMain.OldVersion Then
            Dim F1 As New Eula
            mdMain.PrevInstanceSimple()
            If mdMain.DNAlreadyRun = True Then
                End
            End If
            F1.ShowDialog()
            ' Read again after the dialog closes. If it is still False, the application ends here,
            ' before the window opens.
            If mdMain.UserAcceptEula = False Then
                End
            End If
            mdMain.OuvrirHomepage()
            ' Makes frmChrono_Load show the welcome message once; Load clears the flag again.
            ChFirstRun = True
        End If
        'LED init
        LbDotMatrix4.Text = "00:00:00"
        ' Centres the clock display in Panel3. The / division can leave a half pixel, which is
        ' rounded when it is stored in Left.
        LbDotMatrix4.Left = Int(Panel3.Width - LbDotMatrix4.Width) / 2
        LbDotMatrix5.Text = " "
        LbDotMatrix5.Left = Int(Panel5.Width - LbDotMatrix5.Width) / 2
        'info panel position
        Panel4.Left = Panel2.Left
        ' Together with Left above, these lines give Panel4 Panel2's exact rectangle. The info
        ' panel opened by the toolbar and by the update check therefore appears in Panel2's place.
        Panel4.Top = Panel2.Top
        Panel4.Width = Panel2.Width
        Panel4.Height = Panel2.Height
    End Sub

    'Save job sub
    Public Sub SaveJobSuite()
        ' Builds a unique job name, appends it to the Options job list and writes the current
        ' job's data under a section of that name. MenuItem5 calls it for a manual save, and
        ' Button2 calls it when auto-save is on.
        Dim TempJobName As String
        Dim TempJobCount As Integer
        Dim AutoRegNb As Integer
        Dim N As Integer
        Dim Temp As String
        'Declaration
        AutoRegNb = 0
        N = 0
        Temp = ""
' Retry point for a reserved or duplicate name. Manual mode asks again, and auto mode tries the
' next number. AutoRegNb is set to 0 above the label, so each retry keeps counting up.
L1:
        ' In manual mode, an empty result abandons the save with nothing written; InputBox also
        ' returns an empty string on Cancel. On a retry, the box shows the last name entered.
        If mdMain.ChAutoSaveJob = False Then
            'Job Name Input
            TempJobName = InputBox("Enter a name for this job...", "QUANEDEX Chrono - Add Job", TempJobName)
            If TempJobName = "" Then Exit Sub
            ' A job's times go to the registry section named after it, and the Options section holds
            ' the settings and the job list: deleting a job of that name would delete them all.
            If StrComp(TempJobName, "Options", CompareMethod.Text) = 0 Then
                MessageBox.Show("This name is reserved." & vbCrLf & "Enter another name...", "QUANEDEX Chrono - Add Job", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo L1
            End If
            'Job name count
            TempJobCount = GetSetting("DNchrono", "Options", "TotJob", 0)
            'Exists?
            If TempJobCount > 0 Then
                ' Job names are stored as Job-1 to Job-TotJob. Str puts a leading space before
                ' positive numbers and Trim removes it, so N = 3 reads the key Job-3.
                For N = 1 To TempJobCount
                    Temp = GetSetting("DNchrono", "Options", "Job-" & Trim(Str(N)), "")
                    ' Registry sections ignore case, so names that differ only in case share one.
                    If StrComp(Temp, TempJobName, CompareMethod.Text) = 0 Then
                        MessageBox.Show("This name already exists as job name." & vbCrLf & "Enter another name...", "QUANEDEX Chrono - Add Job", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GoTo L1
                    End If
                Next N
            End If
        ElseIf mdMain.ChAutoSaveJob = True Then
            ' An auto name is the default name plus a counter. With a default of Run, Run 1 is
            ' tried first. If a listed job matches it without regard to case, the code goes back
            ' to L1 and tries Run 2.
            AutoRegNb = AutoRegNb + 1
            TempJobName = mdMain.ChAutoSaveDefName & " " & Trim(AutoRegNb)
            If TempJobName = "" Then Exit Sub
            'Job name count
            TempJobCount = GetSetting("DNchrono", "Options", "TotJob", 0)
            'Exists?
            If TempJobCount > 0 Then
                ' This loop also checks one key past TotJob. A missing key gives an empty string,
                ' which never equals the generated name because that name always ends with the
                ' number.
                For N = 1 To (TempJobCount + 1)
                    Temp = GetSetting("DNchrono", "Options", "Job-" & Trim(Str(N)), "")
                    If StrComp(Temp, TempJobName, CompareMethod.Text) = 0 Then
                        GoTo L1
                    End If
                Next N
            End If
        End If
        'If autosave store name
        If mdMain.ChAutoSaveJob = True Then
            ' Kept for AffStat, which quotes the auto-saved name in the job summary after Stop.
            TempAutoSaveName = TempJobName
        End If
        'Save Name
        SaveSetting("DNchrono", "Options", "TotJob", TempJobCount + 1)
        SaveSetting("DNchrono", "Options", "Job-" & Trim(Str(TempJobCount + 1)), TempJobName)
        'Save Data
        'one shot job
        If CalcInteruptions = 0 Then
            SaveSetting("DNchrono", TempJobName, "InterTot", CalcInteruptions)
            SaveSetting("DNchrono", TempJobName, "start time", mdMain.ChJobStart)
            SaveSetting("DNchrono", TempJobName, "end time", mdMain.ChJobEnd)
            SaveSetting("DNchrono", TempJobName, "TotTime", LbDotMatrix1.Text)
        End If
        'Job with interruptions
        If CalcInteruptions > 0 Then
            SaveSetting("DNchrono", TempJobName, "InterTot", CalcInteruptions)
            SaveSetting("DNchrono", TempJobName, "start time", mdMain.ChJobStart)
            SaveSetting("DNchrono", TempJobName, "end time", mdMain.ChJobEnd)
            SaveSetting("DNchrono", TempJobName, "TotTime", LbDotMatrix1.Text)
            ' Writes Inter0 to InterN from InterTimes, which Button1 and Button2 keep at
            ' CalcInteruptions + 1 entries. With one pause the keys are Inter0 (Start), Inter1
            ' (the pause) and Inter2 (End).
            For N = 0 To CalcInteruptions
                SaveSetting("DNchrono", TempJobName, "Inter" & Trim(Str(N)), InterTimes(N))
            Next N
        End If
    End Sub

    'Form-load
    Private Sub frmChrono_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'First backgrounds
        Panel1.BackColor = LbDotMatrix1.BackColor
        ' Display 1's lit dots get the panel background colour, so its text cannot be seen until
        ' Timer3's first tick applies the configured colour through ActivColor(1).
        LbDotMatrix1.OnColor = Panel1.BackColor
        LbDotMatrix1.OnColorShadow = Panel1.BackColor
        'Logo Display
        LbDotMatrix1.Text = "QUANEDEX chrono"
        LbDotMatrix2.Text = "QUANEDEX Soft"
        LbDotMatrix3.Text = "v" & mdMain.ChVersion
        'Left center
        LbDotMatrix1.Left = Int(Panel1.Width - LbDotMatrix1.Width) / 2
        'new cmd
        LbDotMatrix1.OffColor = Panel1.BackColor
        ' Unlit dots on the three panel displays match the background, so only lit dots show.
        LbDotMatrix1.OffColorShadow = Panel1.BackColor
        LbDotMatrix2.OffColor = Panel1.BackColor
        LbDotMatrix2.OffColorShadow = Panel1.BackColor
        LbDotMatrix3.OffColor = Panel1.BackColor
        LbDotMatrix3.OffColorShadow = Panel1.BackColor
        'form title
        Me.Text = mdMain.ChName & " - v" & mdMain.ChVersion
        ' Label1 shows this about text until AffStat replaces it with the job status when a run
        ' starts.
        Label1.Text = "QUANEDEX Chrono ® " & mdMain.ChEdition & " - Pro Chronometer" & vbCrLf & "1/1000 second precision" & vbCrLf & vbCrLf & "Author: QUANEDEX Soft ® - Belgium 2004" & vbCrLf & "Homepage: http://www.tk.example/" & vbCrLf & vbCrLf & "This program is freeware" & vbCrLf & vbCrLf & vbCrLf & "Full version: " & Application.ProductVersion
        'Freq
        Timer1.Interval = 1
        'reset eco ini
        mdMain.ChEconoModeVal = 0
        ' Economy mode starts inactive with its counter at zero, so Timer2 counts toward
        ' ChEconoModeValMax from the start of the first run.
        mdMain.ChEconoModeActive = False
        'timeur LED cmd
        Timer3.Enabled = True
        'Call Init Modules
        InitMain()
        'update display
        LbDotMatrix1.Visible = True
        LbDotMatrix2.Visible = True
        LbDotMatrix3.Visible = True
        LbDotMatrix4.Visible = True
        'Docker window
        If mdMain.ChAffSettingsStatus = True Then
            ' The settings ticker takes 28 pixels from Panel2 for Panel5. SettingsChanges gives
            ' them back when the option is turned off.
            Panel2.Height = Panel2.Height - 28
            Panel5.Visible = True
            Timer5.Enabled = True
            TempLed = "http://www.tk.example"
            ' Left padding centres the text in ChMaxDisLength characters. SettingsChanges and
            ' AffSettIRT use the same formula.
            N1 = Int(Len(TempLed) + ((ChMaxDisLength - Len(TempLed)) / 2))
            LbDotMatrix5.Text = TempLed.PadLeft(N1, " ")
            LbDotMatrix5.Visible = True
        End If
        'First Run Message
        If ChFirstRun = True Then
            ' Cleared at once, so the welcome message appears only in the run that accepted the
            ' licence.
            ChFirstRun = False
            MessageBox.Show("Thank you for using QUANEDEX Chrono." & vbCrLf & vbCrLf & "We decided to create this application to help people needing a cheap and pro chronometer." & vbCrLf & "We hope that goal has been reached, this chrono has a real 1/1000 second precision and we couldn't do cheaper than freeware." & vbCrLf & vbCrLf & "If you have questions, comments, bugs reports..., do not hesitate to contact us." & vbCrLf & "All necessary links are included in the application." & vbCrLf & vbCrLf & "Note that this message and http://www.tk.example/ are automatically launched at first run only." & vbCrLf & vbCrLf & "Enjoy...", "QUANEDEX Chrono Pro - Welcome Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        'STARTING FINISHED
        ChMainStarting = False
        Application.DoEvents()
    End Sub

    'Screen size values init
    Public Sub InitMain()
        'load size init
        If ChMainStarting = False Then
            ' Display 1 is skipped while ChMainStarting is True and left to Timer3's first tick. A
            ' call made after startup colours it here.
            LEDcolors(1, False) 'main screen
        End If
        If ChMainStarting = False Then
            LEDcolors(1, True) 'main screen
        End If
        ' Each display gets LEDcolors with False and then with True, and afterwards ActivColor
        ' sets its on colours.
        LEDcolors(2, False) 'main screen F1
        LEDcolors(2, True) 'main screen F1
        LEDcolors(3, False) 'main screen F2
        LEDcolors(3, True) 'main screen F2
        LEDcolors(4, False) 'main screen F3 (Pro Time)
        LEDcolors(4, True) 'main screen F3 (Pro Time)
        LEDcolors(5, False) 'main screen Ex Settings Display
        LEDcolors(5, True) 'main screen Ex Settings Display
        'Actives
        If ChMainStarting = False Then
            ActivColor(1)
        End If
        ActivColor(2)
        ActivColor(3)
        ActivColor(4)
        ActivColor(5)
        'get size and position
        Ch1Left = GetSetting("DNchrono", "Options", "Ch1Left", (System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Width - Me.Width) / 2)
        Ch1Top = GetSetting("DNchrono", "Options", "Ch1Top", (System.Windows.Forms.SystemInformation.PrimaryMonitorSize.Height - Me.Height) / 2)
        Me.Left = Ch1Left
        Me.Top = Ch1Top
        ' Setting the size and state raises Resize, but that handler returns while ChMainStarting
        ' is True, so restoring the saved values does not write them back.
        Me.Width = Ch1W
        Me.Height = Ch1H
        Me.WindowState = Ch1WindowState
        'ttips
        ToolTip1.Active = mdMain.ChDisplayTips
        ToolBar1.ShowToolTips = mdMain.ChDisplayTips
        'force always on top
        Me.TopMost = mdMain.ChOnTop
        'finished starting
        ChMainStarting = False
    End Sub

    'Modules changes slave sub
    Public Sub SettingsChanges()
        ' With On Error Resume Next, a step that throws is skipped, the remaining steps still run,
        ' and mdMain.SettingsActive is still cleared at the end.
        On Error Resume Next
        'old settings
        ActivColor(1)
        ActivColor(2)
        ActivColor(3)
        ActivColor(4)
        ActivColor(5)
        ToolTip1.Active = mdMain.ChDisplayTips
        ToolBar1.ShowToolTips = mdMain.ChDisplayTips
        Application.DoEvents()
        'Oth Model
        If mdMain.ChStatus <> 1 Then AffTimerVal()
        'eco mode inactive
        If mdMain.ChEconoModeChanged = True And mdMain.ChEconoMode = False Then
            ' When eco mode is turned off, Timer1 goes back to the fastest refresh. Turning eco
            ' mode on goes through ResetEconomy instead, which also restarts the idle count and
            ' does nothing while stopped.
            Timer1.Interval = 1
        End If
        'eco mode active
        If mdMain.ChEconoModeChanged = True And mdMain.ChEconoMode = True Then
            ResetEconomy()
        End If
        'Ex Display Settings Change
        If mdMain.OldChAffSettingsStatus <> mdMain.ChAffSettingsStatus Then
            ChSettDisplayID = 0
            ChSettDisplayIncrID = 0
            If mdMain.ChAffSettingsStatus = True Then
                ChSettDisplayID = 0
                ChSettDisplayIncrID = 0
                TempLed = "http://www.tk.example"
                N1 = Int(Len(TempLed) + ((ChMaxDisLength - Len(TempLed)) / 2))
                LbDotMatrix5.Text = TempLed.PadLeft(N1, " ")
                Panel2.Height = Panel2.Height - 28
                Panel5.Visible = True
                LbDotMatrix5.Visible = True
                Timer5.Enabled = True
                mdMain.OldChAffSettingsStatus = mdMain.ChAffSettingsStatus
            ElseIf mdMain.ChAffSettingsStatus = False Then
                ' Timer5 stops, so AffSettIRT no longer runs. Panel2 gets back the 28 pixels it
                ' gave up when the ticker was shown.
                Timer5.Enabled = False
                Panel5.Visible = False
                Panel2.Height = Panel2.Height + 28
                ChSettDisplayID = 0
                ChSettDisplayIncrID = 0
                mdMain.OldChAffSettingsStatus = mdMain.ChAffSettingsStatus
            End If
        End If
        'finished
        mdMain.ChEconoModeChanged = False
        mdMain.SettingsActive = False
    End Sub

    'LED colors change
    Public Sub ActivColor(ByVal Matrix As Integer)
        ' Displays 1 to 5 use ChLED1, ChLED2 (shared by displays 2 and 3), ChLED3 and ChLED4. Any
        ' other number changes nothing.
        If Matrix = 1 Then
            LbDotMatrix1.OnColor = mdMain.ChLED1
            LbDotMatrix1.OnColorShadow = mdMain.ChLED1shadow
            Exit Sub
        End If
        If Matrix = 2 Then
            LbDotMatrix2.OnColor = mdMain.ChLED2
            LbDotMatrix2.OnColorShadow = mdMain.ChLED2shadow
            Exit Sub
        End If
        If Matrix = 3 Then
            LbDotMatrix3.OnColor = mdMain.ChLED2
            LbDotMatrix3.OnColorShadow = mdMain.ChLED2shadow
            Exit Sub
        End If
        If Matrix = 4 Then
            LbDotMatrix4.OnColor = mdMain.ChLED3
            LbDotMatrix4.OnColorShadow = mdMain.ChLED3shadow
            Exit Sub
        End If
        If Matrix = 5 Then
            LbDotMatrix5.OnColor = mdMain.ChLED4
            LbDotMatrix5.OnColorShadow = mdMain.ChLED4shadow
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Start, Pause and Restart share Button1, and ChStatus picks the action. State 1 starts a job,
    ''' 4 pauses it and 2 resumes it; in state 3 the button only refreshes the status.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'textbox devient actif
        TextBox1.Focus()
        'vitesse
        ResetEconomy()
        'Reset Pro Button lock
        mdMain.InterTimLock = 0
        'verrou désactivé
        MenuItem5.Enabled = False
        'en cas de start
        If mdMain.ChStatus = 1 Then
            'Démarrage du chrono
            strt.StartTime()
            ' ChJobStart is read from the clock once per job; resuming after a pause leaves it
            ' unchanged.
            mdMain.ChJobStart = Now
            LbDotMatrix3.Text = " "
            Timer1.Enabled = True
            'intermed inti
            InterTim = 0
            mdMain.ChStatus = 4 'enregistrement en cours
            'init explorer
            CalcInteruptions = 0
            ' A new job's list starts with only the Start entry, which drops the previous job's
            ' times.
            ReDim InterTimes(0)
            InterTimes(0) = "00:00:00.000 (Start)"
            'pause
        ElseIf mdMain.ChStatus = 4 Then
            ' Timer1 stops first so no tick repaints during the pause. The strt reading is then
            ' added to InterTim before StopTime.
            Timer1.Enabled = False
            'intermédiare
            InterTim = InterTim + strt.IntermedTime
            strt.StopTime()
            mdMain.ChStatus = 2
            'inter status
            CalcInteruptions = CalcInteruptions + 1
            ' Each pause adds one entry holding the display text. After two pauses, InterTimes
            ' holds Start and the two pause times.
            ReDim Preserve InterTimes(CalcInteruptions)
            InterTimes(CalcInteruptions) = LbDotMatrix1.Text
            'start après une pause
        ElseIf mdMain.ChStatus = 2 Then
            'start
            strt.StartTime()
            ' Resuming leaves InterTim unchanged, so ConvertTimerVal continues from the paused
            ' total.
            Timer1.Enabled = True
            mdMain.ChStatus = 4
        End If
        'affichage statut
        AffStat()
        ' DoEvents lets the new button states paint before the handler returns.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Stop freezes the final time, records the End entry when there were pauses, auto-saves if
    ''' that is set, and then resets strt. SaveJobSuite runs before ResetTimer, while LbDotMatrix1
    ''' still shows the total. Manual save through MenuItem5 is enabled here, and Button1 disables
    ''' it again at the next start.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'stop le chrono
        TextBox1.Focus()
        Timer1.Enabled = False
        'reset timer
        strt.StopTime()
        'vitesse
        ResetEconomy()
        'Reset Pro Button lock
        mdMain.InterTimLock = 0
        'conversion en string du temps final
        If mdMain.ChStatus <> 2 Then
            ' In state 2 the display already holds the paused total. Conversion therefore runs
            ' only from states 3 and 4, where the display may show an older value.
            ConvertTimerVal()
        End If
        'init statut
        mdMain.ChStatus = 1
        'stocke enregistrement
        If CalcInteruptions > 0 Then
            ' Only a job that had a pause gets an End entry. A job without one keeps
            ' CalcInteruptions at 0, and AffStat shows it as a one shot job.
            CalcInteruptions = CalcInteruptions + 1
            ReDim Preserve InterTimes(CalcInteruptions)
            InterTimes(CalcInteruptions) = LbDotMatrix1.Text & " (End)"
        End If
        'auto save job
        If mdMain.ChAutoSaveJob = True Then
            ' Saving before AffStat runs gives TempAutoSaveName its new value for the summary
            ' text.
            SaveJobSuite()
        End If
        'statut affichage
        AffStat()
        'Reset chrono complet
        strt.ResetTimer()
        'verrou rendu actif
        MenuItem5.Enabled = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Intermediate and Continue share Button3. In state 4 only Timer1 stops: the display freezes
    ''' on a split time while strt keeps counting (state 3). Continue turns Timer1 back on, and the
    ''' next tick shows the full elapsed time.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'textbox devient actif
        TextBox1.Focus()
        'vitesse
        ResetEconomy()
        'Reset Pro Button lock
        mdMain.InterTimLock = 0
        'intermediaire et pause
        If mdMain.ChStatus = 4 Then
            Timer1.Enabled = False
            mdMain.ChStatus = 3
        ElseIf mdMain.ChStatus = 3 Then
            Timer1.Enabled = True
            mdMain.ChStatus = 4
        End If
        'affichage statut
        AffStat()
    End Sub

    'Lock buttons
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TextBox1.Focus()
        ' Locking disables Start/Pause and Stop but leaves Button3 and Button4 enabled, so the
        ' lock can always be lifted and split times can still be taken.
        If ButLocked = False Then
            ButLocked = True
            LbDotMatrix3.Text = "locked"
            Button1.Enabled = False
            Button2.Enabled = False
            Button4.Text = "Unlock Buttons"
            'Reset Pro Button lock
            mdMain.InterTimLock = 0
            Exit Sub
        ElseIf ButLocked = True Then
            ButLocked = False
            LbDotMatrix3.Text = " "
            ' Unlocking re-enables Button1 only in state 4. This matches AffStat, which keeps
            ' Pause off during background recording.
            If mdMain.ChStatus = 4 Then
                Button1.Enabled = True
            ElseIf mdMain.ChStatus = 3 Then
                Button1.Enabled = False
            End If
            Button2.Enabled = True
            Button4.Text = "Lock Buttons"
            'Reset Pro Button lock
            mdMain.InterTimLock = 0
            Exit Sub
        End If
        MenuItem5.Enabled = False
    End Sub

    'affichage statut
    Public Sub AffStat()
        'Initialisation
        Dim AutoSaveText As String = ""
        ' Sets the buttons, captions and status text for ChStatus, then repaints the time.
        Dim N As Integer
        Dim JobDetails As String
        N = 0
        JobDetails = ""
        ' An open info panel closes on every status change.
        Panel4.Visible = False
        Label1.TextAlign = ContentAlignment.TopLeft
        'arrêt
        If mdMain.ChStatus = 1 Then 'Arrêt
            ' Stopped: only Start is offered, and Button4 is disabled so the lock cannot be set.
            Button1.Enabled = True
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            Button1.Text = "Start"
            Button3.Text = "Intermediate"
            Button2.Text = "Stop"
            LbDotMatrix2.Text = " "
            'out auto save
            If mdMain.ChAutoSaveJob = True And CalcInteruptions = 0 Then
                ' With no list, two line breaks are used. The interruption list already ends with one,
                ' so one is enough.
                AutoSaveText = vbCrLf & vbCrLf & "Job auto-saved as " & ControlChars.Quote & TempAutoSaveName & ControlChars.Quote
            ElseIf mdMain.ChAutoSaveJob = True And CalcInteruptions > 0 Then
                AutoSaveText = vbCrLf & "Job auto-saved as " & ControlChars.Quote & TempAutoSaveName & ControlChars.Quote
            End If
            'Explorer multi step
            If CalcInteruptions > 0 Then
                ' Entries 0 to CalcInteruptions each become one line ending in a line break.
                For N = 0 To CalcInteruptions
                    JobDetails = JobDetails & "- " & InterTimes(N) & vbCrLf
                Next N
            End If
            'Explorer multi step
            If CalcInteruptions = 0 Then Label1.Text = "Current Job Status" & vbCrLf & vbCrLf & "- Job Start:" & vbCrLf & mdMain.ChJobStart & vbCrLf & "- Job End:" & vbCrLf & mdMain.ChJobEnd & vbCrLf & vbCrLf & "One shot job - No interruptions" & AutoSaveText
            ' CalcInteruptions is 2 after one pause (Start, pause, End) and k + 1 after k pauses,
            ' hence the minus one. The value 1 does not occur after Stop, because Button2 adds the
            ' End entry whenever a pause was taken.
            If CalcInteruptions = 2 Then Label1.Text = "Current Job Status" & vbCrLf & vbCrLf & "- Job Start:" & vbCrLf & mdMain.ChJobStart & vbCrLf & "- Job End:" & vbCrLf & mdMain.ChJobEnd & vbCrLf & vbCrLf & "There was 1 interruption during job" & vbCrLf & "Job Details:" & vbCrLf & JobDetails & AutoSaveText
            If CalcInteruptions > 2 Then Label1.Text = "Current Job Status" & vbCrLf & vbCrLf & "- Job Start:" & vbCrLf & mdMain.ChJobStart & vbCrLf & "- Job End:" & vbCrLf & mdMain.ChJobEnd & vbCrLf & vbCrLf & "There were " & CalcInteruptions - 1 & " interruptions during job" & vbCrLf & "Job Details:" & vbCrLf & JobDetails & AutoSaveText
            MenuItem5.Enabled = True
            'start
        ElseIf mdMain.ChStatus = 2 Then
            ' Paused: Restart resumes and Stop ends the job. While the buttons are locked, both
            ' stay off.
            If ButLocked = False Then
                Button1.Enabled = True
                Button2.Enabled = True
            ElseIf ButLocked = True Then
                Button1.Enabled = False
                Button2.Enabled = False
            End If
            Button3.Enabled = False
            Button4.Enabled = False
            Button1.Text = "Restart"
            Button3.Text = "Intermediate"
            Button2.Text = "Stop"
            LbDotMatrix2.Visible = False
            LbDotMatrix2.Text = "Pause"
            LbDotMatrix2.Visible = True
            'play
        ElseIf mdMain.ChStatus = 3 Then
            ' Background recording: Button1 stays off even when unlocked, so the only actions are
            ' Continue and Stop.
            If ButLocked = False Then
                Button1.Enabled = False
                Button2.Enabled = True
            ElseIf ButLocked = True Then
                Button1.Enabled = False
                Button2.Enabled = False
            End If
            Button3.Enabled = True
            Button4.Enabled = True
            Button1.Text = "Pause"
            Button3.Text = "Continue"
            Button2.Text = "Stop"
            LbDotMatrix2.Visible = False
            LbDotMatrix2.Text = "background Rec"
            LbDotMatrix2.Visible = True
            'Enre
        ElseIf mdMain.ChStatus = 4 Then
            ' Recording: Label1 switches to the job status showing only the start time; the end
            ' time and the details are added at Stop.
            If ButLocked = False Then
                Button1.Enabled = True
                Button2.Enabled = True
            ElseIf ButLocked = True Then
                Button1.Enabled = False
                Button2.Enabled = False
            End If
            Button3.Enabled = True
            Button4.Enabled = True
            Button1.Text = "Pause"
            Button3.Text = "Intermediate"
            Button2.Text = "Stop"
            LbDotMatrix2.Visible = False
            LbDotMatrix2.Text = "Rec"
            LbDotMatrix2.Visible = True
            'explorer
            Label1.Text = "Current Job Status" & vbCrLf & vbCrLf & "- Job Start:" & vbCrLf & mdMain.ChJobStart
        End If
        Application.DoEvents()
        'left center
        AffTimerVal()
        LbDotMatrix2.Left = Int(Panel1.Width - LbDotMatrix2.Width) - 10
    End Sub

    ''' <summary>
    ''' Fires every Timer1.Interval milliseconds while a job records. The interval changes between
    ''' 1, a climb toward ChSpeed, 250 and 500 as economy mode changes.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'convertit milliseconde en string
        ConvertTimerVal()
    End Sub

    'conversion en string du temps final
    Public Function ConvertTimerVal()
        ' Turns the total elapsed milliseconds into InterValue (hh:mm:ss) and ConvValReste
        ' (milliseconds), then repaints. For 3,725,042 ms: NV1 = 3725 seconds with 42 left over;
        ' the hours case gives 1 hour with 125 seconds left, which is 2 minutes and 5 seconds,
        ' shown as 01:02:05.042.
        Dim ConvInter As Integer
        Dim NV1 As Integer
        Dim NV2 As Integer
        Dim Nh As Integer
        Dim Nm As Integer
        Dim Ns As Integer
        ' Adds the current segment read from strt, its MidnightAdd, and InterTim, which holds the
        ' total of the earlier segments.
        ConvInter = strt.IntermedTime + strt.MidnightAdd + InterTim
        'security
        On Error GoTo L0
        NV1 = ConvInter \ 1000
        ConvValReste = ConvInter Mod 1000
        ' Each case fills the unused higher fields with 00. For 59,999 ms the first case gives
        ' 00:00:59 with 999 left over. The format 00 shows three digits once the hours reach 100.
        Select Case NV1
            Case Is < 60
                InterValue = "00:00:" & Format(NV1, "00")
            Case 60 To 3599
                Nm = NV1 \ 60
                Ns = NV1 Mod 60
                InterValue = "00:" & Format(Nm, "00") & ":" & Format(Ns, "00")
            Case Is > 3599
                Nh = NV1 \ 3600
                NV2 = NV1 Mod 3600
                Nm = NV2 \ 60
                Ns = NV2 Mod 60
                InterValue = Format(Nh, "00") & ":" & Format(Nm, "00") & ":" & Format(Ns, "00")
        End Select
        'Aff volume and value
        AffTimerVal()
        Exit Function
' Any error during the conversion jumps here and leaves the previous text on the display.
L0:
    End Function

    'Results
    Public Sub AffTimerVal()
        ' Builds FinalVal from the stored conversion. While stopped it keeps the last value, so
        ' Stop leaves the final time on screen.
        On Error Resume Next
        'aff milliseconde
        If mdMain.ChStatus <> 1 And (mdMain.ChEconoModeActive = False Or mdMain.ChEconoMode = False) Then
            ' Milliseconds are shown unless economy mode is both enabled and active. In that case
            ' only hh:mm:ss is shown, matching the slower refresh set by Timer2.
            FinalVal = InterValue & "." & Format(ConvValReste, "000")
        End If
        'aff arrondie
        If mdMain.ChStatus <> 1 And mdMain.ChEconoModeActive = True And mdMain.ChEconoMode = True Then
            FinalVal = InterValue
        End If
        'left center
        LbDotMatrix1.Left = Int(Panel1.Width - LbDotMatrix1.Width) / 2
        LbDotMatrix2.Left = Int(Panel1.Width - LbDotMatrix2.Width) - 10
        LbDotMatrix1.Text = FinalVal
    End Sub

    'mise à jour des composants
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Housekeeping tick: adjusts Timer1's interval for economy mode, counts toward the
        ' auto-lock, and updates the wall clock and its date tooltip.
        On Error Resume Next
        'configure chrono speed
        If mdMain.TempChEconoMode = True And mdMain.ChStatus <> 1 Then
            Timer1.Interval = 500
            'Economy remove speed
        ElseIf mdMain.TempChEconoMode = False And mdMain.ChStatus <> 1 Then
            If mdMain.ChEconoMode = True And mdMain.ChEconoModeActive = True And mdMain.ChStatus <> 1 Then
                ' With economy active the interval is 250 ms. Otherwise it climbs by 10 per tick
                ' (1, 11, 21 and so on) until it reaches ChSpeed, whether or not eco mode is
                ' enabled. ResetEconomy drops it back to 1.
                Timer1.Interval = 250
            End If
            If (mdMain.ChEconoMode = True Or mdMain.ChEconoMode = False) And mdMain.ChEconoModeActive = False And mdMain.ChStatus <> 1 And Timer1.Interval < mdMain.ChSpeed Then
                Timer1.Interval = Timer1.Interval + 10
            End If
            ' The idle count grows on each tick while running with economy enabled, and reaching
            ' ChEconoModeValMax makes economy active. Mouse movement over the displays calls
            ' ResetEconomy, which zeroes the count.
            If mdMain.ChEconoMode = True And mdMain.ChStatus <> 1 And mdMain.ChEconoModeActive = False Then
                mdMain.ChEconoModeVal = mdMain.ChEconoModeVal + 1
            End If
            If mdMain.ChEconoModeVal >= mdMain.ChEconoModeValMax And mdMain.ChEconoMode = True Then
                mdMain.ChEconoModeActive = True
            End If
        End If
        'Auto-lock Buttons when chrono is not running
        If mdMain.ChAutoLock = True And mdMain.ChStatus <> 1 And mdMain.ChStatus <> 2 And ButLocked = False Then
            'add valeur timer
            mdMain.InterTimLock = mdMain.InterTimLock + 1
            'lock buttons
            If mdMain.InterTimLock > mdMain.ChAutoLockTime Then
                'lock buttons
                ButLocked = True
                ' Same steps as locking with Button4. The lock applies only in states 3 and 4 and
                ' only when not already locked, and InterTimLock must exceed ChAutoLockTime: with
                ' a value of 10, the lock comes on at the eleventh tick. Any button click or any
                ' other state sets the count back to 0.
                LbDotMatrix3.Text = "locked"
                Button1.Enabled = False
                Button2.Enabled = False
                Button4.Text = "Unlock Buttons"
                'Reset Pro Button lock
                mdMain.InterTimLock = 0
            End If
        Else
            'Reset Pro Button lock
            mdMain.InterTimLock = 0
        End If
        'Display Time
        LbDotMatrix4.Text = Format(Now, "HH:mm:ss")
        'TooTips Action...
        ToolTip2.SetToolTip(LbDotMatrix4, Format(Now, "dddd d MMMM yyyy"))
        ToolTip2.SetToolTip(Label3, Format(Now, "dddd d MMMM yyyy"))
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Keeps the displays centred as their text widths change. It also polls mdMain.SettingsActive
    ''' and applies pending settings through SettingsChanges.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        On Error Resume Next
        'left center
        LbDotMatrix1.Left = Int(Panel1.Width - LbDotMatrix1.Width) / 2
        LbDotMatrix2.Left = Int(Panel1.Width - LbDotMatrix2.Width) - 10
        LbDotMatrix4.Left = Int(Panel3.Width - LbDotMatrix4.Width) / 2
        'lefter
        LbDotMatrix5.Left = Int(Panel5.Width - LbDotMatrix5.Width) / 2
        'if change
        If mdMain.SettingsActive = True Then
            SettingsChanges()
        End If
        'fin
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Moving the mouse over the panel displays restores full refresh speed and saves the window
    ''' position.
    ''' </summary>
    Private Sub LbDotMatrix1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LbDotMatrix1.MouseMove
        ResetEconomy()
        ChfrmSavePos()
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        ResetEconomy()
        ChfrmSavePos()
    End Sub

    Private Sub LbDotMatrix2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LbDotMatrix2.MouseMove
        ResetEconomy()
        ChfrmSavePos()
    End Sub

    ''' <summary>
    ''' Restores full refresh and restarts the economy idle count. It does nothing in state 1, when
    ''' Timer1 is not running.
    ''' </summary>
    Public Sub ResetEconomy()
        If mdMain.ChStatus = 1 Then
            Exit Sub
        End If
        'init eco
        Timer1.Interval = 1
        mdMain.ChEconoModeVal = 0
        mdMain.ChEconoModeActive = False
        'Affichage timerval
        AffTimerVal()
    End Sub

    'mail
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'textbox devient actif
        TextBox1.Focus()
        'send mail
        mdMain.EnvoiMail()
    End Sub

    'web
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'textbox devient actif
        TextBox1.Focus()
        'open homepage
        mdMain.OuvrirHomepage()
    End Sub

    'cmd tool bar
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        'textbox devient actif
        TextBox1.Focus()
        'switch format
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            'manage jobs
            Case 0
                ' Cases follow each button's index in ToolBar1.Buttons, so reordering the buttons
                ' in the designer changes which case runs. While the jobs dialog is open,
                ' TempChEconoMode slows a running chrono's refresh to 500 ms.
                Dim F2 As New frmManag
                'confi speed
                mdMain.TempChEconoMode = True
                F2.ShowDialog()
                mdMain.TempChEconoMode = False
                'settings
            Case 1
                'frmSettings
                Dim F2 As New frmSet
                'speed
                mdMain.TempChEconoMode = True
                ' After the settings dialog closes, TopMost is reapplied in case the always-on-top
                ' option changed, and ResetEconomy restores full refresh speed.
                F2.ShowDialog()
                Me.TopMost = mdMain.ChOnTop
                mdMain.TempChEconoMode = False
                ResetEconomy()
                Me.TopMost = mdMain.ChOnTop
            Case 2 'extended
                Panel4.Visible = True
                ' Only these two editions set Label2. For any other value, Panel4 shows whatever
                ' text Label2 already had.
                If mdMain.ChEdition = "Light Edition" Then
                    Label2.Text = vbCrLf & vbCrLf _
                                  & "This option is only available in" _
                                  & vbCrLf & "QUANEDEX Chrono ® Full Edition" & vbCrLf & vbCrLf _
                                  & "QUANEDEX Chrono ® " & mdMain.ChEdition & " - Pro Chronometer" & vbCrLf & "1/1000 second precision" _
                                    & vbCrLf & vbCrLf & "Author: QUANEDEX Soft ® - Belgium 2004" & vbCrLf _
                                    & "Homepage: http://www.tk.example/" _
                                    & vbCrLf & "This program is freeware" & vbCrLf & "Full version: " _
                                    & Application.ProductVersion
                End If

                If mdMain.ChEdition = "Full Edition" Then
                    Label2.Text = "QUANEDEX Chrono ® " & mdMain.ChEdition & " - Pro Chronometer" & vbCrLf & "1/1000 second precision" _
                                    & vbCrLf & vbCrLf & "Author: QUANEDEX Soft ® - Belgium 2004" & vbCrLf _
                                    & "Homepage: http://www.tk.example/" & vbCrLf & "This program is freeware" _
                                    & vbCrLf & "Full version: " & Application.ProductVersion
                End If
            Case 3 'help
                Dim F3 As New frmHelp
                F3.ShowDialog()
                'about
            Case 4
                Dim F4 As New frmAbout
                F4.ShowDialog()
            Case 5 'tray
                ' The form hides while the tray icon is shown. A left click on the icon or
                ' MenuItem14 brings it back.
                NotifyIcon1.Visible = True
                Me.Hide()
        End Select
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim F1 As New frmAbout
        F1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Declared as a function but only hides the tray icon.
    ''' </summary>
    Public Function CloseRequest()
        NotifyIcon1.Visible = False
    End Function

    'close
    Private Sub frmChrono_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The close is cancelled while a job is recording or paused (any state but 1) and
        ' prevent-close is on.
        On Error Resume Next
        'prevent close
        If mdMain.ChStatus <> 1 And mdMain.ChPreventClose = True Then
            e.Cancel = True
        End If
        'fin
        NotifyIcon1.Visible = False
    End Sub

    'about
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        'textbox devient actif
        TextBox1.Focus()
        'about
        Dim F4 As New frmAbout
        F4.ShowDialog()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        'textbox devient actif
        TextBox1.Focus()
        'open donate
        mdMain.OuvrirDonate()
    End Sub

    Private Sub frmChrono_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ChfrmSavePos()
    End Sub

    'save position
    Public Sub ChfrmSavePos()
        ' Saves Left and Top only in the normal window state, so a maximised or minimised position
        ' never replaces the last normal one. It runs on mouse movement over the form and its
        ' parts.
        If mdMain.ChSaveSizePos = False Then
            Exit Sub
        End If
        If Me.WindowState = FormWindowState.Normal Then SaveSetting("DNchrono", "Options", "Ch1Left", Me.Left)
        If Me.WindowState = FormWindowState.Normal Then SaveSetting("DNchrono", "Options", "Ch1Top", Me.Top)
    End Sub

    Private Sub ToolBar1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolBar1.MouseMove
        ChfrmSavePos()
    End Sub

    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        ChfrmSavePos()
    End Sub

    Private Sub LbDotMatrix3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LbDotMatrix3.MouseMove
        ResetEconomy()
        ChfrmSavePos()
    End Sub

    Private Sub frmChrono_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'save size
        If mdMain.ChSaveSizePos = False Or ChMainStarting = True Then Exit Sub
        ' Startup is skipped so that InitMain's own restoring is not saved. Width and height are
        ' saved only in the normal state, while the state itself is always saved, so a maximised
        ' window reopens maximised over its last normal size.
        Ch1W = Me.Width
        Ch1H = Me.Height
        If Me.WindowState = FormWindowState.Normal Then SaveSetting("DNchrono", "Options", "Ch1W", Ch1W)
        If Me.WindowState = FormWindowState.Normal Then SaveSetting("DNchrono", "Options", "Ch1H", Ch1H)
        SaveSetting("DNchrono", "Options", "Ch1WindowState", Me.WindowState)
        Application.DoEvents()
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        On Error Resume Next
        'left center
        LbDotMatrix1.Left = Int(Panel1.Width - LbDotMatrix1.Width) / 2
        'disable manual flash
        Timer3Ticks = Timer3Ticks + 1
        ' Timer3Ticks reaches 1 on the first tick and Timer3 then disables itself, so this body runs
        ' once. Button1 is disabled in the designer, so Start becomes available only here.
        If Timer3Ticks = 1 Then
            Timer3.Enabled = False
            ' InitMain left display 1 out during startup. This applies its colours now, replacing
            ' the background-coloured dots set in frmChrono_Load.
            LEDcolors(1, False)
            LEDcolors(1, True)
            ActivColor(1)
            'active buttons
            Button1.Enabled = True
            Application.DoEvents()
        End If
    End Sub

    Private Sub NotifyIcon1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDown
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        'textbox devient actif
        TextBox1.Focus()
        'hide panel
        Panel4.Visible = False
    End Sub

    ''' <summary>
    ''' Releasing the left button on the tray icon restores the window and removes the icon.
    ''' </summary>
    Private Sub NotifyIcon1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseUp
        'LEFT
        If e.Button = MouseButtons.Left Then
            'menu
            Me.Show()
            NotifyIcon1.Visible = False
        ElseIf e.Button = MouseButtons.Left Then
            Exit Sub
        End If
    End Sub

    'donate
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        'open donate
        mdMain.OuvrirDonate()
    End Sub

    'about
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        'about
        Dim F1 As New frmAbout
        F1.ShowDialog()
    End Sub

    'options
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        'frmSettings
        Dim F2 As New frmSet
        'speed
        mdMain.TempChEconoMode = True
        ' Same sequence as toolbar button 1: the slower refresh while the dialog is open, then
        ' TopMost and full speed are restored.
        F2.ShowDialog()
        Me.TopMost = mdMain.ChOnTop
        mdMain.TempChEconoMode = False
        ResetEconomy()
        Me.TopMost = mdMain.ChOnTop
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Me.Show()
        NotifyIcon1.Visible = False
    End Sub

    'check update
    Public Sub ChckUpdate()
        ' Downloads the version file as bytes, decodes it as ASCII, passes it to mdMain.ChckUpdt,
        ' and then reads mdMain.ChckUpdateResult. The values new, uptodate and na each fill
        ' Label2; any other value leaves its text unchanged, but Panel4 still opens.
        Try
            Application.DoEvents()
            'call web
            Dim ChckUpdtResult As String
            Dim Siteweb As String
            Dim Tablo() As Byte
            Dim objReader As System.Net.WebClient
            Siteweb = "http://www.tk.example/apps/chrono/version.log"
            objReader = New System.Net.WebClient
            ' DownloadData blocks the UI thread until the server replies or fails. Any exception
            ' goes to the Catch block, which shows the same message as the na result.
            Tablo = objReader.DownloadData(Siteweb)
            ChckUpdtResult = System.Text.Encoding.ASCII.GetString(Tablo)
            'verif
            mdMain.ChckUpdt(True, ChckUpdtResult)
            'show result
            If mdMain.ChckUpdateResult = "new" Then
                Label2.Text = vbCrLf & vbCrLf & _
                                  "A newer version is available." & vbCrLf & vbCrLf & _
                                  "Select the [SydeRel Homepage] option" & vbCrLf & _
                                  "from the [About...] menu to download the latest version." & _
                                  vbCrLf & vbCrLf & "QUANEDEX Chrono ® " & mdMain.ChEdition & " - Pro Chronometer" & _
                                  vbCrLf & "Author: QUANEDEX Soft ® - Belgium 2004" & _
                                  vbCrLf & "Homepage: http://www.tk.example/" & _
                                  vbCrLf & "Full version: " & Application.ProductVersion
            End If
            If mdMain.ChckUpdateResult = "uptodate" Then
                Label2.Text = vbCrLf & vbCrLf & vbCrLf & _
                              "There's no update available at this time." & vbCrLf & _
                              "You're using the latest version of QUANEDEX Chrono ®" & _
                              vbCrLf & vbCrLf & vbCrLf & _
                              "QUANEDEX Chrono ® " & mdMain.ChEdition & " - Pro Chronometer" & vbCrLf & _
                              "Author: QUANEDEX Soft ® - Belgium 2004" & vbCrLf & _
                              "Homepage: http://www.tk.example/" & vbCrLf & _
                              "Full version: " & Application.ProductVersion
            End If
            If mdMain.ChckUpdateResult = "na" Then
                Label2.Text = vbCrLf & vbCrLf & vbCrLf & _
                                  "QUANEDEX Chrono ® couldn't reach the server." & vbCrLf & vbCrLf & _
                                  "Check your Internet connection, your security settings or try again later..." & _
                                  vbCrLf & vbCrLf & "QUANEDEX Chrono ® " & mdMain.ChEdition & " - Pro Chronometer" & _
                                  vbCrLf & "Author: QUANEDEX Soft ® - Belgium 2004" & _
                                  vbCrLf & "Homepage: http://www.tk.example/" & _
                                  vbCrLf & "Full version: " & Application.ProductVersion
            End If
            Panel4.Visible = True
        Catch
            Label2.Text = vbCrLf & vbCrLf & vbCrLf & _
                                  "QUANEDEX Chrono ® couldn't reach the server." & vbCrLf & vbCrLf & _
                                  "Check your Internet connection, your security settings or try again later..." & _
                                  vbCrLf & vbCrLf & "QUANEDEX Chrono ® " & mdMain.ChEdition & " - Pro Chronometer" & _
                                  vbCrLf & "Author: QUANEDEX Soft ® - Belgium 2004" & _
                                  vbCrLf & "Homepage: http://www.tk.example/" & _
                                  vbCrLf & "Full version: " & Application.ProductVersion
            Panel4.Visible = True
        End Try

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'textbox devient actif
        TextBox1.Focus()
        'check update
        ChckUpdate()
    End Sub

    ''' <summary>
    ''' Same as toolbar button 0: the jobs dialog opens with the slower refresh while it is open.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        'manage jobs
        Dim F3 As New frmManag
        'speed
        mdMain.TempChEconoMode = True
        F3.ShowDialog()
        mdMain.TempChEconoMode = False
    End Sub

    ''' <summary>
    ''' Manual save of the finished job. The window hides while the name prompt is open and comes
    ''' back afterwards, even when the save is abandoned.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        'textbox devient actif
        TextBox1.Focus()
        Me.Hide()
        SaveJobSuite()
        Me.Show()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        'textbox devient actif
        TextBox1.Focus()
        ' And binds before Or, so the program exits unless prevent-close is on and a job is not
        ' stopped. End stops the process directly, so this test takes the place of the check in
        ' frmChrono_Closing.
        If mdMain.ChPreventClose = False Or mdMain.ChPreventClose = True And mdMain.ChStatus = 1 Then
            Me.Hide()
            End
        End If
    End Sub

    'call help
    Public Sub CallHelp(ByVal Kpr As Integer)
        'switch
        Select Case Kpr
            'key F1
            Case Keys.F1
                ' Only F1 opens the help dialog; any other key code falls through. TextBox1,
                ' ToolBar1 and the form all send their KeyUp events here.
                Dim F2 As New frmHelp
                F2.ShowDialog()
        End Select
        Exit Sub
    End Sub

    'texbox got focus
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        'empty textbox key
        TextBox1.Clear()
    End Sub

    'texbox keyup
    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        ' Most clicks on the form move focus to TextBox1, so key presses arrive here, and its
        ' GotFocus handler clears any typed text.
        CallHelp(e.KeyCode)
    End Sub
    'tool bar
    Private Sub ToolBar1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolBar1.KeyUp
        CallHelp(e.KeyCode)
    End Sub
    'frm
    Private Sub frmChrono_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        CallHelp(e.KeyCode)
    End Sub

    'add focus
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        'textbox devient actif
        TextBox1.Focus()
    End Sub

    'add focus
    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click
        'textbox devient actif
        TextBox1.Focus()
    End Sub

    'add focus
    Private Sub LbDotMatrix1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbDotMatrix1.Click
        'textbox devient actif
        TextBox1.Focus()
    End Sub

    'add focus
    Private Sub LbDotMatrix4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbDotMatrix4.Click
        'textbox devient actif
        TextBox1.Focus()
    End Sub

    'add focus
    Private Sub frmChrono_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        'textbox devient actif
        TextBox1.Focus()
    End Sub

    'add focus
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        'textbox devient actif
        TextBox1.Focus()
    End Sub

    'add focus
    Private Sub LbDotMatrix3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbDotMatrix3.Click
        'textbox devient actif
        TextBox1.Focus()
    End Sub

    'add focus
    Private Sub LbDotMatrix2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LbDotMatrix2.Click
        'textbox devient actif
        TextBox1.Focus()
    End Sub

    'add focus
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        'textbox devient actif
        TextBox1.Focus()
    End Sub

    'Display settings
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        AffSettIRT()
    End Sub

    Public Sub AffSettIRT()
        ' This local N1 hides the field of the same name, so the field keeps the value from the
        ' last centring in Load or SettingsChanges.
        Dim N1 As Integer
        ChSettDisplayIncrID = ChSettDisplayIncrID + 1
        ' Every fourth tick moves to the next message, and ID 15 is followed by 0. At startup the
        ' display already shows the case 0 text, so the first change shows case 1.
        If ChSettDisplayIncrID = 4 Then
            ChSettDisplayIncrID = 0
            ChSettDisplayID = ChSettDisplayID + 1
            If ChSettDisplayID = ChMaxSettingsDisplay Then
                ChSettDisplayID = 0
            End If
            'switch display
            Select Case ChSettDisplayID
                Case 0
                    TempLed = "http://www.tk.example"
                Case 1
                    If mdMain.ChEconoMode = False Then
                        TempLed = "CPU ECOnomy MODE OFF"
                    End If
                    If mdMain.ChEconoMode = True Then
                        TempLed = "CPU ECOnomy MODE ON"
                    End If
                Case 2
                    ' The stored delay values appear as they are, followed by sec; the same holds
                    ' for the auto-lock delay below.
                    TempLed = "CPU ECO DELAY " & mdMain.ChEconoModeValMax & " sec"
                Case 3
                    If mdMain.ChAutoLock = False Then
                        TempLed = "auto-lock buttons off"
                    End If
                    If mdMain.ChAutoLock = True Then
                        TempLed = "auto-lock buttons on"
                    End If
                Case 4
                    TempLed = "auto-lock DELAY " & mdMain.ChAutoLockTime & " sec"
                Case 5
                    If mdMain.ChAutoSaveJob = False Then
                        TempLed = "auto-save jobs off"
                    End If
                    If mdMain.ChAutoSaveJob = True Then
                        TempLed = "auto-save jobs on"
                    End If
                Case 6
                    If mdMain.ChExportAddData = False Then
                        TempLed = "export job mode: replace"
                    End If
                    If mdMain.ChExportAddData = True Then
                        TempLed = "export job mode: add"
                    End If
                Case 7
                    If mdMain.ChOnTop = False Then
                        TempLed = "chrono always visible off"
                    End If
                    If mdMain.ChOnTop = True Then
                        TempLed = "chrono always visible on"
                    End If
                Case 8
                    If mdMain.ChMultiInstance = False Then
                        TempLed = "Multi-Instance off"
                    End If
                    If mdMain.ChMultiInstance = True Then
                        TempLed = "Multi-Instance on"
                    End If
                Case 9
                    If mdMain.ChAutostart = False Then
                        TempLed = "app Auto-start off"
                    End If
                    If mdMain.ChAutostart = True Then
                        TempLed = "app Auto-start on"
                    End If
                Case 10
                    If mdMain.ChSaveSizePos = False Then
                        TempLed = "Save size-position off"
                    End If
                    If mdMain.ChSaveSizePos = True Then
                        TempLed = "Save size-position on"
                    End If
                Case 11
                    If mdMain.ChPreventClose = False Then
                        TempLed = "Prevent Closing off"
                    End If
                    If mdMain.ChPreventClose = True Then
                        TempLed = "Prevent Closing on"
                    End If
                Case 12
                    TempLed = "QUANEDEX chrono pro by talrino"
                Case 13
                    TempLed = "1/1000 sec precision"
                Case 14
                    TempLed = "made in belgium - 2004"
                Case 15
                    TempLed = "version " & Application.ProductVersion
            End Select
            'display
            'left center
            N1 = Int(Len(TempLed) + ((ChMaxDisLength - Len(TempLed)) / 2))
            LbDotMatrix5.Text = TempLed.PadLeft(N1, " ")
        End If
    End Sub

    'form closed
    Private Sub frmChrono_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        NotifyIcon1.Visible = False
    End Sub
End Class
