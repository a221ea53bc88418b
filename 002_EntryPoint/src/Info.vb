''' <summary>
''' Nome e versione del programma.
''' </summary>
Partial Public Class Info
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Info"
        Me.Icon = My.Resources.Resources.info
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
End Class
