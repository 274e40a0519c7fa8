Public Class Eula

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Eula_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only Accept counts: closing the dialog any other way leaves the licence not accepted.
        mdMain.UserAcceptEula = False
    End Sub

    'Accept
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        mdMain.EulaAgree(True)
        Me.Close()
    End Sub

    'Decline
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        mdMain.EulaAgree(False)
        Me.Close()
    End Sub

End Class
