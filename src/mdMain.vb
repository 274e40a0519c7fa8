' Holds the application's shared state as module-level fields, together with a set of helper
' routines. Most option fields are read from the settings saved under the "DNchrono" key when the
' module initialises. The helpers rebuild the product version text, record acceptance of the
' licence, look for another running copy of this process, load LED colours from settings, hand
' mail and web addresses to the desktop's default handler, and compare a given version string with
' the running one. Results mostly come back through public fields such as ChVersion, DNAlreadyRun,
' ChckUpdateResult and the colour fields, which other code reads. A colour field holds an empty
' Color until LEDcolors has been called for it.
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.Constants
Imports System.Drawing.Color
Imports System.Runtime.InteropServices

Module mdMain

#Region "Variables"
    Public ChVersion As String
    Function ExtractVersion()


        Dim chVer As String = "."
        Dim versionPos() As Integer
        Dim LocVerPos As Integer
        Dim StrTxtVer As String = ""
        Dim LStrTxtVer As Integer = 1
        Dim LoopVer As Integer
        Dim locVersID As Integer = 0

        '||||||||||||||||||||||Version routine|||||||||||||||||||||||||||||||||||||||

        Dim LocalTrimmedVersion As String = Application.ProductVersion



        Do
            ' InStr counts from 1 and returns 0 when there is no further dot after LStrTxtVer,
            ' which ends the scan.
            LocVerPos = InStr(LStrTxtVer, LocalTrimmedVersion, chVer, CompareMethod.Text)
            If LocVerPos = 0 Then Exit Do
            locVersID += 1
            ' The array grows by one for each dot found. Index 0 stays unused, so versionPos(k) is
            ' the position of the k-th dot.
            ReDim Preserve versionPos(locVersID)

            versionPos(locVersID) = LocVerPos

            ' The search resumes just after the dot it found, so the same dot is not matched
            ' again.
            LStrTxtVer = LocVerPos + 1
        Loop While LocVerPos <> 0

        For LoopVer = 1 To locVersID
            If LoopVer = 1 Then
                ' The first pass copies everything before the second dot, which is the first two
                ' parts with the dot between them, so it reads versionPos(2).
                StrTxtVer = Mid(LocalTrimmedVersion, 1, versionPos(LoopVer + 1) - 1) & "."
            End If
            ' Middle passes append the text between dot LoopVer and dot LoopVer+1. With three
            ' dots, only LoopVer 2 takes this branch.
            If LoopVer > 1 And LoopVer < locVersID Then
                StrTxtVer = StrTxtVer & Mid(LocalTrimmedVersion, versionPos(LoopVer) + 1, versionPos(LoopVer + 1) - versionPos(LoopVer) - 1) & "."
            End If
            ' The last pass appends the text after the final dot, with no trailing dot.
            If LoopVer > 1 And LoopVer = locVersID Then

                StrTxtVer = StrTxtVer & Mid(LocalTrimmedVersion, versionPos(LoopVer) + 1)
            End If
        Next

        ChVersion = StrTxtVer

    End Function

    Public ChName As String = "QUANEDEX Chrono"
    Public ChEdition As String = "Light Edition"


    'ChMain options variables
    Public ChAutostart As Boolean = GetSetting("DNchrono", "Options", "ChAutostart", False) 'QUANEDEX Chrono will automatically start and go directly into tray if True.
    'Each time Chrono is closed this option is reset.
    Public ChAutostartInTray As Boolean = True
    'Display settings status and HotKey status in the wait window
    Public ChAffSettingsStatus As Boolean = GetSetting("DNchrono", "Options", "ChAffSettingsStatus", False)
    ''' <summary>
    ''' Keeps the value read at start-up; later assignments to ChAffSettingsStatus do not change it.
    ''' </summary>
    Public OldChAffSettingsStatus As Boolean = ChAffSettingsStatus
    'ChStatus(Chrono status) codification :
    '1=Waiting Session
    '2=Chrono running; Time updates every 1/4 of second
    '3=Chrono running; Economy mode (Updates time display at minute/hours interval)
    '4=Chrono running; Test Mode (At secondary time interval)
    Public ChStatus As Integer = 1
    ''' <summary>
    ''' Each of these fields is read once, when the module initialises. GetSetting returns text,
    ''' which VB converts to Boolean, or to Integer through CInt, so a stored value that cannot be
    ''' converted raises an error at that point.
    ''' </summary>
    Public ChAutoSaveJob As Boolean = GetSetting("DNchrono", "Options", "ChAutoSaveJob", False)
    Public ChAutoSaveDefName As String = GetSetting("DNchrono", "Options", "ChAutoSaveDefName", "ChronoJob")
    Public ChExportAddData As Boolean = GetSetting("DNchrono", "Options", "ChExportAddData", True)
    Public ChEconoMode As Boolean = GetSetting("DNchrono", "Options", "ChEconoMode", True)
    Public TempChEconoMode As Boolean = False
    Public ChEconoModeChanged As Boolean = False
    Public ChEconoModeActive As Boolean = False
    Public ChEconoModeVal As Integer = 0
    Public ChEconoModeValMax As Integer = CInt(GetSetting("DNchrono", "Options", "ChEconoModeValMax", 15))
    Public ChSpeed As Integer = 100
    Public ChAutoLock As Boolean = GetSetting("DNchrono", "Options", "ChAutoLock", False)
    Public ChAutoLockTime As Integer = CInt(GetSetting("DNchrono", "Options", "ChAutoLockTime", 60))
    Public InterTimLock As Integer = 0
    Public ChPreventClose As Boolean = GetSetting("DNchrono", "Options", "ChPreventClose", True)
    'ChOptions options variables
    Public SettingsActive As Boolean = False
    Public ChSaveSettings As Boolean = GetSetting("DNchrono", "Options", "ChSaveSettings", True)
    Public ChSaveSizePos As Boolean = GetSetting("DNchrono", "Options", "ChSaveSizePos", True)
    Public ChMultiInstance As Boolean = GetSetting("DNchrono", "Options", "ChMultiInstance", False)
    Public ChDisplayTips As Boolean = GetSetting("DNchrono", "Options", "ChDisplayTips", True)
    Public ChOnTop As Boolean = GetSetting("DNchrono", "Options", "ChOnTop", True)


    ''' <summary>
    ''' VTimer.StopTime sets ChJobEnd to Now.
    ''' </summary>
    Public ChJobStart As DateTime
    Public ChJobEnd As DateTime
    'Colors Settings
    Public ChLED1 As Color
    Public ChLED1shadow As Color
    Public ChLED2 As Color
    Public ChLED2shadow As Color
    Public ChLED3 As Color
    Public ChLED3shadow As Color
    Public ChLED4 As Color
    Public ChLED4shadow As Color
    Public SelectedColor As Color
#End Region


#Region "Command Console Functions"
    '##############################################################################################
    '######################################  Command Console  #####################################
    '##############################################################################################


#End Region

#Region "Workspace functions"
    '##############################################################################################
    '######################################  Workspace functions  #################################
    '##############################################################################################
#End Region

#Region "UserInterface functions"

    'User selects OK to accept Eula, if none then choice=False
    Public UserAcceptEula As Boolean
    Public OldVersion As String
    ''' <summary>
    ''' Records the user's answer in UserAcceptEula and returns it. Only an acceptance is saved: it
    ''' stores the flag, stores the current product version as OldVersion, and sets NewVersion to
    ''' False. A refusal is kept in memory only, so stored values from an earlier run stay as they
    ''' were.
    ''' </summary>
    Function EulaAgree(ByVal Choice As Boolean) As Boolean

        UserAcceptEula = Choice

        If Choice = True Then
            SaveSetting("DNchrono", "Options", "UserAcceptEula", Choice)
            SaveSetting("DNchrono", "Options", "OldVersion", Application.ProductVersion)
            SaveSetting("DNchrono", "Options", "NewVersion", False)
        End If

        Return UserAcceptEula

    End Function

    Public DNAlreadyRun As Boolean
    Function PrevInstance() As Boolean 'Verifies if Dn Chrono is already running;

        ' GetProcessesByName also returns the current process, so a UBound above 0 means at least
        ' two processes of this name are running; two copies give a UBound of 1.
        If UBound(System.Diagnostics.Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            DNAlreadyRun = True
            ' The message is shown with ServiceNotification, and End then terminates this
            ' application at once, so nothing after this call runs. When no other copy is found,
            ' only DNAlreadyRun is cleared.
            MessageBox.Show("QUANEDEX Chrono is already running on this computer." & ControlChars.NewLine & "Your actual settings do not allow you to run more than one instance of this application." & ControlChars.CrLf & ControlChars.CrLf & "You can modify this option in the [Settings] menu of the running QUANEDEX Chrono instance." & ControlChars.CrLf & "This instance will now close...", "QUANEDEX Chrono - v" & Application.ProductVersion, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)

            End
        Else
            DNAlreadyRun = False
        End If
    End Function

    ''' <summary>
    ''' Runs the same test as PrevInstance but shows no message and does not terminate; the answer
    ''' is left in DNAlreadyRun for the caller to act on.
    ''' </summary>
    Function PrevInstanceSimple() As Boolean 'Verifies if Dn Chrono is already running; simple test.

        If UBound(System.Diagnostics.Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            DNAlreadyRun = True
        Else
            DNAlreadyRun = False
        End If
    End Function
    ''' <summary>
    ''' Loads one colour from settings into the matching field: led picks LED 1 to 4, and ledshad
    ''' picks the shadow colour. The value is stored as a text ARGB integer and converted back with
    ''' Color.FromArgb. When nothing is stored, the default colour's ToArgb is used. A led outside 1
    ''' to 4 changes nothing.
    ''' </summary>
    Function LEDcolors(ByVal led As Integer, ByVal ledshad As Boolean)

        Dim ValLEDset As String

        Select Case led
            Case 1
                If ledshad = False Then
                    ValLEDset = GetSetting("DNchrono", "Options", "ChLED1", Blue.ToArgb)
                    ChLED1 = Color.FromArgb(CInt(ValLEDset))
                ElseIf ledshad = True Then
                    ValLEDset = GetSetting("DNchrono", "Options", "ChLED1shadow", Cyan.ToArgb)
                    ChLED1shadow = Color.FromArgb(CInt(ValLEDset))
                End If
            Case 2
                If ledshad = False Then
                    ValLEDset = GetSetting("DNchrono", "Options", "ChLED2", Red.ToArgb)
                    ChLED2 = Color.FromArgb(CInt(ValLEDset))
                ElseIf ledshad = True Then
                    ValLEDset = GetSetting("DNchrono", "Options", "ChLED2shadow", LightCoral.ToArgb)
                    ChLED2shadow = Color.FromArgb(CInt(ValLEDset))
                End If
            Case 3
                If ledshad = False Then
                    ValLEDset = GetSetting("DNchrono", "Options", "ChLED3", Cyan.ToArgb)
                    ChLED3 = Color.FromArgb(CInt(ValLEDset))
                ElseIf ledshad = True Then
                    ValLEDset = GetSetting("DNchrono", "Options", "ChLED3shadow", SteelBlue.ToArgb)
                    ChLED3shadow = Color.FromArgb(CInt(ValLEDset))
                End If
            Case 4
                If ledshad = False Then
                    ValLEDset = GetSetting("DNchrono", "Options", "ChLED4", Cyan.ToArgb)
                    ChLED4 = Color.FromArgb(CInt(ValLEDset))
                ElseIf ledshad = True Then
                    ValLEDset = GetSetting("DNchrono", "Options", "ChLED4shadow", SteelBlue.ToArgb)
                    ChLED4shadow = Color.FromArgb(CInt(ValLEDset))
                End If
        End Select

    End Function

#End Region

#Region "Help menu"
    ''' <summary>
    ''' xdg-open opens the URI with the user's default handler.
    ''' </summary>
    Function EnvoiMail()
        Process.Start("xdg-open", "mailto:contact@vendor.example")
    End Function
    ''' <summary>
    ''' Like EnvoiMail, these start the external handler and return without waiting for it.
    ''' </summary>
    Function OuvrirHomepage()
        Process.Start("xdg-open", "http://www.vendor.example/")
    End Function
    Function OuvrirDonate()
        Process.Start("xdg-open", "http://donate.vendor.example/")
    End Function


#End Region

#Region "Autoupdate"
    Public ChckUpdateResult As String 'Autoupdate informations
    ''' <summary>
    ''' Compares the running product version with SourceVal. It returns "new" when SourceVal is
    ''' higher, "uptodate" when it is equal or lower, and "na" when SourceVal is empty or any step
    ''' raises an error. The same text is kept in ChckUpdateResult.
    ''' </summary>
    Function ChckUpdt(ByVal SourceWeb As Boolean, ByVal SourceVal As String) As String

        On Error GoTo ErrorHandler

        Dim i As Integer

        ' An empty SourceVal skips this block and falls through to the ErrorHandler label, giving
        ' "na".
        If SourceVal <> "" Then
            '==========================================
            '  Initialisation des variables  '  
            '==========================================

            Dim SourceVersion As String 'String source version
            Dim AppProdVers As String   'Actual product version variable
            Dim ValVAll As String       'Val result variable ; value of comparison 2 result

            Dim ValVA As String         'Val result variable ; value of comparison 1 result

            '==========================================
            '  Récupérer et trier les valeurs version  '
            '==========================================

            AppProdVers = Application.ProductVersion
            SourceVersion = SourceVal
            ValVA = ""
            ValVAll = ""

            ' Splits both versions at their dots; a part that one of them lacks counts as 0.
            Dim PartsVA() As String = Split(AppProdVers, ".")
            Dim PartsVAll() As String = Split(SourceVersion, ".")
            ' Both arrays are stretched to the longer length. The added elements are Nothing,
            ' which Trim turns into an empty string and Val into 0, so "1.2" compares the same as
            ' "1.2.0".
            Dim LastPart As Integer = Math.Max(UBound(PartsVA), UBound(PartsVAll))
            ReDim Preserve PartsVA(LastPart)
            ReDim Preserve PartsVAll(LastPart)


            '==============================================================
            ' Comparaison des chaines nettoyées et retour
            '==============================================================

            ' Part by part from the first: the first part that differs decides.
            ChckUpdt = "uptodate"
            For i = 0 To LastPart
                ValVA = Trim(PartsVA(i))
                ValVAll = Trim(PartsVAll(i))
                If Val(ValVA) <> Val(ValVAll) Then
                    If Val(ValVA) < Val(ValVAll) Then ChckUpdt = "new"
                    Exit For
                End If
            Next i

            ChckUpdateResult = ChckUpdt

            Return ChckUpdateResult
        End If
' Reached either by a raised error or by the fall-through for an empty source; the normal path
' returns before this label.
ErrorHandler:    ' Error-handling routine.
        ChckUpdt = "na"

        ChckUpdateResult = ChckUpdt

        Return ChckUpdateResult
    End Function

#End Region

End Module
