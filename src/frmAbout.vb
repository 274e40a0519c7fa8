''' <summary>
''' An about box: on load its single label is filled from mdMain's name, edition and short version
''' plus the application's full product version, and its one button closes it.
''' </summary>
Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = mdMain.ChName & " " & mdMain.ChEdition & " - v" & mdMain.ChVersion & vbCrLf & "Full version: " & Application.ProductVersion & vbCrLf & vbCrLf & "Author: QUANEDEX Soft ® - Belgium 2004" & vbCrLf & "Homepage: http://www.tk.example/" & vbCrLf & vbCrLf & "This program is freeware"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
