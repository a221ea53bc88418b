''' <summary>
''' Inizializza le chiavi di una card attraverso il lettore: per ogni settore scelto cambia la chiave
''' (utente XOR impianto) da quella attuale alla nuova, poi da' al lettore la nuova chiave utente.
''' </summary>
Partial Public Class ConfigureKey
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes the keys of a range of card sectors through the reader as a timer-driven state
    ''' machine. Inizializza checks the four keys, puts the reader in remote mode and starts card
    ''' detection. Then every tick advances one step: wait for a card, write one sector's key, poll
    ''' the write result. Sector follows from FirstSector up to LastSector. After the last
    ''' successful write the new user key is sent as a temporary key. Any finish goes through
    ''' endKeys, which stops the timer, returns the reader to stand-alone mode and re-enables the
    ''' button.
    ''' </summary>
    Private Enum KeyState
        waitCard
        writeKey
        checkKey
    End Enum

    ''' <summary>
    ''' The two limits are not tied: with the first above the last, only the first sector is written
    ''' before finishing.
    ''' </summary>
    Friend FirstSector As New NumericUpDown With {.Minimum = 1, .Maximum = 15, .Value = 1}
    Friend LastSector As New NumericUpDown With {.Minimum = 1, .Maximum = 15, .Value = 15}
    ''' <summary>
    ''' MaxLength caps typing at 12, but shorter text is still possible and is rejected in
    ''' WriteKeys_Click.
    ''' </summary>
    Friend OldUserKey As New TextBox With {.Text = "FFFFFFFFFFFF", .MaxLength = 12, .Width = 160}
    Friend NewUserKey As New TextBox With {.Text = "FFFFFFFFFFFF", .MaxLength = 12, .Width = 160}
    Friend OldFacKey As New TextBox With {.Text = "FFFFFFFFFFFF", .MaxLength = 12, .Width = 160}
    Friend NewFacKey As New TextBox With {.Text = "FFFFFFFFFFFF", .MaxLength = 12, .Width = 160}
    Friend WithEvents WriteKeys As New Button With {.Text = "Inizializza card", .AutoSize = True}
    Friend WithEvents StopKeys As New Button With {.Text = "Chiudi", .AutoSize = True}
    Friend StatusKey As New Label With {.AutoSize = True}
    ''' <summary>
    ''' Each tick performs at most one step, so every sector takes at least two ticks after the card
    ''' is seen.
    ''' </summary>
    Friend WithEvents timeKey As New Timer With {.Interval = 200}
    ''' <summary>
    ''' state and sector are reset by WriteKeys_Click and advanced only by timeKey_Tick.
    ''' </summary>
    Private state As KeyState
    Private sector As Integer

    Public Sub New()
        Me.Text = "Configurazione chiavi card"
        Me.Icon = My.Resources.Resources.credit_cards
        Dim table As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8), .AutoSize = True}
        Dim names() As String = {"Dal settore", "Al settore", "Chiave utente attuale", "Nuova chiave utente", "Chiave impianto attuale", "Nuova chiave impianto"}
        Dim fields() As Control = {FirstSector, LastSector, OldUserKey, NewUserKey, OldFacKey, NewFacKey}
        For i As Integer = 0 To names.Length - 1
            table.Controls.Add(New Label With {.Text = names(i), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, i)
            table.Controls.Add(fields(i), 1, i)
        Next
        table.Controls.Add(WriteKeys, 0, names.Length)
        table.Controls.Add(StopKeys, 1, names.Length)
        ' The status line takes the row after the buttons and spans both columns.
        table.Controls.Add(StatusKey, 0, names.Length + 1)
        table.SetColumnSpan(StatusKey, 2)
        Me.Controls.Add(table)
        Me.AutoSize = True
        Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
    End Sub

    Private Sub WriteKeys_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteKeys.Click
        ' Le chiavi sono 12 cifre esadecimali: altrimenti il pacchetto non le porterebbe.
        For Each key As TextBox In {OldUserKey, NewUserKey, OldFacKey, NewFacKey}
            ' OrElse runs the hex check only on 12-character text, and one bad key stops the whole
            ' operation.
            If key.Text.Length <> 12 OrElse Not DataUtility.GenerateData.checkHexData(key.Text) Then
                MessageBox.Show("Le chiavi devono essere di 12 cifre esadecimali.", "Chiave non valida", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next
        ' Both the remote mode and the card-read start must succeed; otherwise the timer never
        ' starts and the button stays enabled.
        If ShareCommunicationDev.remoteMode("Inizializza", "card") Then
            If ShareCommunicationDev.startIdReadKey(H680Protocol.HidDataProtocol.ClearTimerPresenceCard.reset) Then
                sector = FirstSector.Value
                state = KeyState.waitCard
                StatusKey.Text = "Attesa card ..."
                ' Disabling the button stops a second run from resetting sector mid-sequence.
                WriteKeys.Enabled = False
                timeKey.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Un passo per tick: attesa della card, scrittura della chiave del settore, esito della scrittura.
    ''' </summary>
    Private Sub timeKey_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timeKey.Tick
        Select Case state
            Case KeyState.waitCard
                ' No timeout: the machine waits here until a card is read or StopKeys is pressed.
                If ShareCommunicationDev.isReadCard() Then state = KeyState.writeKey
            Case KeyState.writeKey
                ' The write is requested once per sector; its outcome is polled in checkKey.
                ShareCommunicationDev.writeBlockKey(sector, OldUserKey.Text, NewUserKey.Text, OldFacKey.Text, NewFacKey.Text)
                StatusKey.Text = "Scrittura chiave settore " & sector
                state = KeyState.checkKey
            Case KeyState.checkKey
                ' Any other result leaves the state at checkKey, so it is polled again next tick.
                Select Case ShareCommunicationDev.isWriteCard()
                    Case H680Protocol.HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_WRITE_OK
                        ' With sectors 3 to 5, this writes 3, 4 and 5, then sends the temporary
                        ' key for 3 to 5.
                        If sector < LastSector.Value Then
                            sector += 1
                            state = KeyState.writeKey
                        Else
                            ShareCommunicationDev.writeUserTempKey(FirstSector.Value, LastSector.Value, NewUserKey.Text)
                            endKeys("Chiavi della card inizializzate")
                            MessageBox.Show("Chiavi della card inizializzate.", "Operazione completata", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    ' Stops at the failing sector; the sectors before it in this run were already
                    ' written.
                    Case H680Protocol.HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_ERROR_AUTH, H680Protocol.HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_WRITE_ERROR
                        endKeys("Chiave attuale non valida: settore " & sector)
                        MessageBox.Show("La chiave attuale del settore " & sector & " non corrisponde.", "Errore autorizzazione card", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
        End Select
    End Sub

    Private Sub endKeys(ByVal message As String)
        timeKey.Stop()
        ShareCommunicationDev.standAlone()
        StatusKey.Text = message
        WriteKeys.Enabled = True
    End Sub

    Private Sub StopKeys_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopKeys.Click
        ' endKeys runs only while the timer is active, so an idle form is not switched to
        ' stand-alone.
        If timeKey.Enabled Then endKeys("")
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub ConfigureKey_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any other close reason closes the form normally.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
