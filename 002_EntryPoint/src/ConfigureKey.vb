''' <summary>
''' Inizializza le chiavi di una card attraverso il lettore.
''' </summary>
Partial Public Class ConfigureKey
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Configurazione chiavi card"
        Me.Icon = My.Resources.Resources.credit_cards
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub ConfigureKey_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
