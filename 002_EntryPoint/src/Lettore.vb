''' <summary>
''' I lettori collegati (deviceAttachedList) e l'invio del setup al lettore scelto.
''' </summary>
Partial Public Class Lettore
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Lettori"
        Me.Icon = My.Resources.Resources.firmware
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub Lettore_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
