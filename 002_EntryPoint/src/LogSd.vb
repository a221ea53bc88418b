''' <summary>
''' Scarico e pulizia del log della scheda SD del lettore.
''' </summary>
Partial Public Class LogSd
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Log SD"
        Me.Icon = My.Resources.Resources.Sd
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub LogSd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
