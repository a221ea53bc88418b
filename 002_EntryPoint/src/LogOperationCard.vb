''' <summary>
''' Le operazioni registrate della card scelta in _iDCard (tabelle LoggerCard e OperationCard).
''' </summary>
Partial Public Class LogOperationCard
    Inherits System.Windows.Forms.Form

    Public Property _iDCard As String

    Public Sub New()
        Me.Text = "Operazioni della card"
        Me.Icon = My.Resources.Resources.credit_cards
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub LogOperationCard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
