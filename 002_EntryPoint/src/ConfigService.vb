''' <summary>
''' Modifica il servizio della riga corrente della griglia configService.
''' </summary>
Partial Public Class ConfigService
    Inherits System.Windows.Forms.Form

    Public Property configService As ObjectGraphic.DataView

    Public Sub New()
        Me.Text = "Configurazione servizio"
        Me.Icon = My.Resources.Resources.wizard
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub ConfigService_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
