''' <summary>
''' Chiede il nome del nuovo file di lavoro; ManDbFile.nameDbDialogResult ne legge DialogResult e _nameFormDBTextlNameValue.
''' </summary>
Partial Public Class NameFormDb
    Inherits System.Windows.Forms.Form

    Private nameDb As New TextBox
    Private WithEvents nameOk As New Button
    Private WithEvents nameCancel As New Button

    Public ReadOnly Property _nameFormDBTextlNameValue() As String
        Get
            Return nameDb.Text
        End Get
    End Property

    Public Sub New()
        Me.Text = "Nome del file di lavoro"
        Me.Icon = My.Resources.Resources.configure
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(284, 96)
        Dim nameLabel As New Label With {.Text = "Nome del file", .Location = New Point(12, 12), .AutoSize = True}
        nameDb.SetBounds(12, 32, 260, 20)
        nameOk.SetBounds(116, 62, 75, 25)
        nameOk.Text = "&Conferma"
        nameCancel.SetBounds(197, 62, 75, 25)
        nameCancel.Text = "&Annulla"
        Me.Controls.AddRange(New Control() {nameLabel, nameDb, nameOk, nameCancel})
        Me.AcceptButton = nameOk
        Me.CancelButton = nameCancel
    End Sub

    Private Sub nameOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nameOk.Click
        returnToManDbFile(Windows.Forms.DialogResult.OK)
    End Sub

    Private Sub nameCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nameCancel.Click
        returnToManDbFile(Windows.Forms.DialogResult.Cancel)
    End Sub

    ''' <summary>
    ''' Nasconde la finestra e passa il risultato a ManDbFile, che con OK crea il file nella cartella scelta.
    ''' Dentro EntryPoint un DialogResult senza prefisso e' l'enum di ShareData: qui serve quello di Windows Forms.
    ''' </summary>
    Private Sub returnToManDbFile(ByVal result As Windows.Forms.DialogResult)
        Me.DialogResult = result
        Me.Visible = False
        ShareForms.ManDbFile(False).nameDbDialogResult()
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo;
    ''' vale come annulla, cosi' ManDbFile riabilita i suoi comandi.
    ''' </summary>
    Private Sub NameFormDb_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            returnToManDbFile(Windows.Forms.DialogResult.Cancel)
        End If
    End Sub
End Class
