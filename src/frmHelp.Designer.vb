Partial Class frmHelp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(8, 8)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(424, 320)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "QUANEDEX Chrono Help" & vbCrLf & vbCrLf & _
            "Start, Pause and Restart: [Start] begins a job; the same button pauses it and restarts it after a pause." & vbCrLf & vbCrLf & _
            "Intermediate and Continue: [Intermediate] freezes the display while the timing goes on; [Continue] shows the real elapsed time again." & vbCrLf & vbCrLf & _
            "Stop: [Stop] ends the job. The status shows its start and end, and each pause with its time." & vbCrLf & vbCrLf & _
            "Lock Buttons: locks Start/Pause and Stop against accidental clicks; [Unlock Buttons] frees them." & vbCrLf & vbCrLf & _
            "File: [Save Job as...] saves the last stopped job under a name; [Manage Saved Job(s)] lists, shows, prints, exports and deletes saved jobs; [Exit QUANEDEX Chrono] ends the program." & vbCrLf & vbCrLf & _
            "Settings: options, delays and LED colours." & vbCrLf & vbCrLf & _
            "Extended: the extended mode of the Full Edition." & vbCrLf & vbCrLf & _
            "About: the author, homepage, update check and program information." & vbCrLf & vbCrLf & _
            "Tray: hides the window to the tray; click the tray icon to bring it back." & vbCrLf & vbCrLf & _
            "F1: opens this help."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(348, 336)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Close"
        '
        'frmHelp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(440, 368)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QUANEDEX Chrono - Help"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
