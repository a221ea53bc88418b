''' <summary>
''' Legge l'orologio del lettore e lo imposta all'ora del PC.
''' </summary>
Partial Public Class ConfigureClock
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Orologio lettore"
        Me.Icon = My.Resources.Resources.configure
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub ConfigureClock_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
