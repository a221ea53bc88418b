''' <summary>
''' Riepilogo delle operazioni delle card (tabelle LoggerCard e OperationCard).
''' </summary>
Partial Public Class OperationSummary
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Riepilogo operazioni"
        Me.Icon = My.Resources.Resources.Report
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub OperationSummary_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
