''' <summary>
''' Edits mdMain's options live. Load copies each option into a control and only then sets Loaded.
''' From then on, any control change copies every control back into mdMain and raises
''' SettingsActive, and the colour buttons edit the eight LED colours through a colour dialog.
''' Closing the form, by Button9 or otherwise, writes the options to the registry section
''' DNchrono/Options with SaveSetting. It writes the other keys only while Save settings is on.
''' </summary>
Public Class frmSet

    'Changes reach mdMain only once the controls show the current options
    Private Loaded As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBox1.Checked = mdMain.ChAutostart
        CheckBox2.Checked = mdMain.ChAffSettingsStatus
        CheckBox3.Checked = mdMain.ChAutoSaveJob
        CheckBox4.Checked = mdMain.ChExportAddData
        CheckBox5.Checked = mdMain.ChEconoMode
        CheckBox6.Checked = mdMain.ChAutoLock
        CheckBox7.Checked = mdMain.ChPreventClose
        CheckBox8.Checked = mdMain.ChSaveSettings
        CheckBox9.Checked = mdMain.ChSaveSizePos
        CheckBox10.Checked = mdMain.ChMultiInstance
        CheckBox11.Checked = mdMain.ChDisplayTips
        CheckBox12.Checked = mdMain.ChOnTop
        ' Assigning a Value outside the control's Minimum..Maximum throws
        ' ArgumentOutOfRangeException, so the loaded ChEconoModeValMax and ChAutoLockTime must fit
        ' the designer ranges.
        NumericUpDown1.Value = mdMain.ChEconoModeValMax
        NumericUpDown2.Value = mdMain.ChAutoLockTime
        TextBox1.Text = mdMain.ChAutoSaveDefName
        ' Follows the on-top option only at load; ticking CheckBox12 afterwards changes mdMain but
        ' not this form.
        Me.TopMost = mdMain.ChOnTop
        ' Set last because each assignment above raises Options_Changed. Without this guard, the
        ' first one (CheckBox1) would copy CheckBox2 to TextBox1, still at their designer values,
        ' over the rest of mdMain's options.
        Loaded = True
    End Sub

    ''' <summary>
    ''' Each change goes to mdMain at once; frmChrono's Timer4 sees SettingsActive and applies it.
    ''' </summary>
    Private Sub Options_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged, CheckBox5.CheckedChanged, CheckBox6.CheckedChanged, CheckBox7.CheckedChanged, CheckBox8.CheckedChanged, CheckBox9.CheckedChanged, CheckBox10.CheckedChanged, CheckBox11.CheckedChanged, CheckBox12.CheckedChanged, NumericUpDown1.ValueChanged, NumericUpDown2.ValueChanged, TextBox1.TextChanged
        If Loaded = False Then Exit Sub
        ' Must run before the copies below, which make both sides equal. Example: economy is on
        ' with maximum 15 and the user sets 20, so 15 <> 20 and the flag is raised; it is only
        ' ever set True here.
        If mdMain.ChEconoMode <> CheckBox5.Checked Or mdMain.ChEconoModeValMax <> NumericUpDown1.Value Then
            mdMain.ChEconoModeChanged = True
        End If
        mdMain.ChAutostart = CheckBox1.Checked
        mdMain.ChAffSettingsStatus = CheckBox2.Checked
        mdMain.ChAutoSaveJob = CheckBox3.Checked
        mdMain.ChExportAddData = CheckBox4.Checked
        mdMain.ChEconoMode = CheckBox5.Checked
        mdMain.ChAutoLock = CheckBox6.Checked
        mdMain.ChPreventClose = CheckBox7.Checked
        mdMain.ChSaveSettings = CheckBox8.Checked
        mdMain.ChSaveSizePos = CheckBox9.Checked
        mdMain.ChMultiInstance = CheckBox10.Checked
        mdMain.ChDisplayTips = CheckBox11.Checked
        mdMain.ChOnTop = CheckBox12.Checked
        mdMain.ChEconoModeValMax = NumericUpDown1.Value
        mdMain.ChAutoLockTime = NumericUpDown2.Value
        ' TextChanged fires on each keystroke, so typing a name rewrites every option and raises
        ' SettingsActive once per character.
        mdMain.ChAutoSaveDefName = TextBox1.Text
        mdMain.SettingsActive = True
    End Sub

    'LED colours
    Private Sub Colors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click
        ' Each If is tested, but sender is one button, so one call runs; the mdMain member is
        ' passed ByRef, so PickColor's assignment lands in it.
        If sender Is Button1 Then PickColor(mdMain.ChLED1)
        If sender Is Button2 Then PickColor(mdMain.ChLED1shadow)
        If sender Is Button3 Then PickColor(mdMain.ChLED2)
        If sender Is Button4 Then PickColor(mdMain.ChLED2shadow)
        If sender Is Button5 Then PickColor(mdMain.ChLED3)
        If sender Is Button6 Then PickColor(mdMain.ChLED3shadow)
        If sender Is Button7 Then PickColor(mdMain.ChLED4)
        If sender Is Button8 Then PickColor(mdMain.ChLED4shadow)
    End Sub

    Private Sub PickColor(ByRef LED As Color)
        ColorDialog1.Color = LED
        ' The dialog opens on the current colour; Cancel leaves both that colour and
        ' SettingsActive untouched.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            mdMain.SelectedColor = ColorDialog1.Color
            LED = mdMain.SelectedColor
            mdMain.SettingsActive = True
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes each option under the key mdMain reads at start, while Save settings is on.
    ''' </summary>
    Private Sub frmSet_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Written first and whatever its value, so switching Save settings off is itself
        ' remembered while every other key keeps its last saved value.
        SaveSetting("DNchrono", "Options", "ChSaveSettings", mdMain.ChSaveSettings)
        If mdMain.ChSaveSettings = False Then Exit Sub
        SaveSetting("DNchrono", "Options", "ChAutostart", mdMain.ChAutostart)
        SaveSetting("DNchrono", "Options", "ChAffSettingsStatus", mdMain.ChAffSettingsStatus)
        SaveSetting("DNchrono", "Options", "ChAutoSaveJob", mdMain.ChAutoSaveJob)
        SaveSetting("DNchrono", "Options", "ChAutoSaveDefName", mdMain.ChAutoSaveDefName)
        SaveSetting("DNchrono", "Options", "ChExportAddData", mdMain.ChExportAddData)
        SaveSetting("DNchrono", "Options", "ChEconoMode", mdMain.ChEconoMode)
        SaveSetting("DNchrono", "Options", "ChEconoModeValMax", mdMain.ChEconoModeValMax)
        SaveSetting("DNchrono", "Options", "ChAutoLock", mdMain.ChAutoLock)
        SaveSetting("DNchrono", "Options", "ChAutoLockTime", mdMain.ChAutoLockTime)
        SaveSetting("DNchrono", "Options", "ChPreventClose", mdMain.ChPreventClose)
        SaveSetting("DNchrono", "Options", "ChSaveSizePos", mdMain.ChSaveSizePos)
        SaveSetting("DNchrono", "Options", "ChMultiInstance", mdMain.ChMultiInstance)
        SaveSetting("DNchrono", "Options", "ChDisplayTips", mdMain.ChDisplayTips)
        SaveSetting("DNchrono", "Options", "ChOnTop", mdMain.ChOnTop)
        ' Colours are stored as signed ARGB integers, so opaque ones come out negative, for
        ' example Color.Black as -16777216.
        SaveSetting("DNchrono", "Options", "ChLED1", mdMain.ChLED1.ToArgb)
        SaveSetting("DNchrono", "Options", "ChLED1shadow", mdMain.ChLED1shadow.ToArgb)
        SaveSetting("DNchrono", "Options", "ChLED2", mdMain.ChLED2.ToArgb)
        SaveSetting("DNchrono", "Options", "ChLED2shadow", mdMain.ChLED2shadow.ToArgb)
        SaveSetting("DNchrono", "Options", "ChLED3", mdMain.ChLED3.ToArgb)
        SaveSetting("DNchrono", "Options", "ChLED3shadow", mdMain.ChLED3shadow.ToArgb)
        SaveSetting("DNchrono", "Options", "ChLED4", mdMain.ChLED4.ToArgb)
        SaveSetting("DNchrono", "Options", "ChLED4shadow", mdMain.ChLED4shadow.ToArgb)
    End Sub

End Class
