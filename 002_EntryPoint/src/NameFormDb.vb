''' <summary>
''' Chiede il nome del nuovo file di lavoro; ManDbFile.nameDbDialogResult ne legge DialogResult e _nameFormDBTextlNameValue.
''' </summary>
Partial Public Class NameFormDb
    Inherits System.Windows.Forms.Form

    Private nameDb As New TextBox

    Public ReadOnly Property _nameFormDBTextlNameValue() As String
        Get
            Return nameDb.Text
        End Get
    End Property

    Public Sub New()
        Me.Text = "Nome del file di lavoro"
        Me.Icon = My.Resources.Resources.configure
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub NameFormDb_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
