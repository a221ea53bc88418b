''' <summary>
''' Nome e versione del programma.
''' </summary>
Public Class Info

    Private Sub Info_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        appName.Text = ShareData.mainForm.nameForm
        appVersion.Text = ShareData.getAppVersion()
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub Info_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

    Private Sub closeInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeInfo.Click
        Me.Visible = False
    End Sub
End Class
