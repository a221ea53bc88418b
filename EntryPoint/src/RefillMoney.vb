' Runs a polling state machine behind a card form: it reads a card's ID, checks its registration,
' lists the services linked to it, and shows the credit and expiry dates stored in the sector of
' the selected service. From there it can add credit or rewrite the dates in every service sector.
' TimerCheckState drives each step by switching on stateCard. Reader calls are issued in one tick
' and their results are collected in a later tick. The fields myCard, sectors, currSect, posSect
' and sect carry the data between those ticks.
Imports H680Protocol
Imports System.Windows.Forms
Imports DataUtility
''' <summary>
''' The form hides on close instead of being disposed, so one instance is reused and every display
''' restarts the card workflow.
''' </summary>
Public Class RefillMoney
    Dim textBox() As TextBox
    ''' <summary>
    ''' Holds the blocks returned by downloadSector; only element 0 is parsed into myCard.
    ''' </summary>
    Dim sectors As System.Collections.Generic.List(Of Byte())
    Dim myCard As FormatCard0001
    Dim countFlash As Byte
    ''' <summary>
    ''' Sector of the selected service, computed as its "Id" column plus 2, so Id 3 gives sector 5;
    ''' reads always span currSect to currSect + 1.
    ''' </summary>
    Dim currSect As HidDataProtocol.RangeCardSectors
    Dim stateCard As StateMachineCard
    ''' <summary>
    ''' False while the date pickers are locked; True once the first click has unlocked them, so the
    ''' next click saves.
    ''' </summary>
    Dim stateButtonEdit As Boolean
    ''' <summary>
    ''' Index into ReaderList.Items of the service whose dates are being rewritten during the
    ''' date-save loop.
    ''' </summary>
    Dim posSect As UInt16
    Dim sect() As String
    ''' <summary>
    ''' States polled by TimerCheckState_Tick; a card may leave readId1 only after it has been
    ''' removed, via waitCardNoPresent.
    ''' </summary>
    Private Enum StateMachineCard
        readId1
        readDataCard
        writeDataCard
        writeCardData
        readId3
        waitCardNoPresent
        waitWriteCredit
        waitWriteDate
        activeFlash
        activeFlashOn
        activeFlashOff
        readCredit
        updateDate
        readDate
    End Enum

    Public Sub New()
        InitializeComponent()
        ' Fields cleared together by textBox_Text when the card is removed.
        textBox = {cardIdText, moneyTextNow, nameUser, surnameText, moneyTextNew}
        countFlash = 0
    End Sub

    Private Sub addEventHandler()
        AddHandler FormClosing, AddressOf RefillMoney_FormClosing
    End Sub
    Private Sub removeEventHandler()
        RemoveHandler FormClosing, AddressOf RefillMoney_FormClosing
    End Sub

    Private Sub textBox_Text(ByRef text As String)
        Dim field As TextBox
        For Each field In textBox
            field.Text = text
        Next field
    End Sub

    ''' <summary>
    ''' The reader poll and both timers start only when remoteMode and startIdReadKey both return
    ''' True; otherwise the form stays idle.
    ''' </summary>
    Private Sub startRefillMoney()
        If (remoteMode("Attesa lettura", "card")) Then
            If (startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.reset)) Then
                ProgressBar.Visible = True
                labPresCard.BackColor = Color.Red
                stateCard = StateMachineCard.readId1
                messageLabelStatus.Text = "Aggiorna credito"
                TimerProgressBar.Start()
                TimerCheckState.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlocks editing only after a sector has been downloaded and displayed.
    ''' </summary>
    Private Sub cardIsPresent()
        editDateButton.Enabled = True
        refillMoneyButton.Enabled = True
        moneyTextNew.Enabled = True
        labPresCard.BackColor = Color.Green
        ReaderList.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets the form to its idle look; the new-credit box is emptied by textBox_Text and then set
    ''' to 0.
    ''' </summary>
    Private Sub cardNotPresent()
        textBox_Text("")
        editDateButton.Text = "Modifica scadenze"
        stateButtonEdit = False
        editDateButton.Enabled = False
        refillMoneyButton.Enabled = False
        moneyTextNew.Enabled = False
        moneyTextNew.Text = 0
        ReaderList.Enabled = False
        stopValidCard.Value = Now
        dateEndWarningMessage.Value = Now
        labPresCard.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Leaves the refill button enabled, hides the progress bar, calls standAlone and stops both
    ''' timers.
    ''' </summary>
    Private Sub stopRefillMoney()
        refillMoneyButton.Enabled = True
        ProgressBar.Visible = False
        standAlone()
        TimerCheckState.Stop()
        TimerProgressBar.Stop()
    End Sub

    ''' <summary>
    ''' Rebuilds myCard from the first downloaded block, then copies its credit and dates to the
    ''' form; a date that getStopDate or getWarningDayDate returns as Nothing raises a message and
    ''' leaves its picker unchanged.
    ''' </summary>
    Private Function viewData() As Boolean
        myCard = New FormatCard0001(sectors(0), Nothing)

        moneyTextNow.Text = myCard.getDataCredit ' carica dato attuale
        If Not myCard.getStopDate Is Nothing Then
            stopValidCard.Value = Convert.ToDateTime(myCard.getStopDate)
        Else
            MessageBox.Show("Formato data non valido", "Data non valida", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        If Not myCard.getStopDate Is Nothing Then
            stopValidCard.Value = Convert.ToDateTime(myCard.getStopDate)
        Else
            MessageBox.Show("Formato data non valido", "Data non valida", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        If Not myCard.getWarningDayDate() Is Nothing Then
            dateEndWarningMessage.Value = Convert.ToDateTime(myCard.getWarningDayDate)
        Else
            MessageBox.Show("Formato data non valido", "Data non valida", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Function

    Private Sub Impostazioni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Each time the form is shown, the closing handler is attached again and the workflow restarts
    ''' with both action buttons disabled until a card is read.
    ''' </summary>
    Private Sub RefillMoney_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            addEventHandler()
            ProgressBar.Value = 0
            startRefillMoney()
            editDateButton.Enabled = False
            refillMoneyButton.Enabled = False
        Else
        End If
    End Sub

    Private Sub RefillMoney_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        stopRefillMoney()
        removeEventHandler()
        ' Cancelling the close and hiding the form keeps the instance alive for reuse;
        ' removeEventHandler keeps handlers from piling up across displays.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub rangeTimeClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        removeEventHandler()
        Me.Visible = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Credit is added only while the machine idles in waitCardNoPresent with a card already read;
    ''' the amount is added to the card's current credit.
    ''' </summary>
    Private Sub refillMoneyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refillMoneyButton.Click
        If (stateCard = StateMachineCard.waitCardNoPresent) Then
            If (moneyTextNew.TextLength = 0) Then
                MessageBox.Show("Credito non presente", "Errore credito", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Try
                    Integer.Parse(Me.moneyTextNew.Text)
                Catch ex As Exception
                    creditValueNotNumber()
                    Exit Sub
                End Try
                ' Each value must fit an unsigned 16-bit range, 0 to 65535.
                If (Integer.Parse(moneyTextNew.Text) > 65535 OrElse Integer.Parse(moneyTextNew.Text) < 0) Then
                    creditValueOutRange()
                    Exit Sub
                End If
                ' The sum is checked against the displayed credit: with 65100 shown, adding 500
                ' gives 65600 and the write is refused.
                If (Integer.Parse(moneyTextNew.Text) + Integer.Parse(moneyTextNow.Text) > 65535) Then
                    creditValueSumOutRange()
                    Exit Sub
                End If

                myCard.setDataCredit(Integer.Parse(moneyTextNew.Text) + myCard.getDataCredit)
                ' Only block 1 of the sector is rebuilt and written to currSect; the outcome is
                ' then polled in waitWriteCredit.
                Dim sectToWrite() As String = {myCard.getDataSector(HidDataProtocol.RangeCardSectors.Sector_0, 1)}
                writeSector(currSect, HidDataProtocol.RangeCardBlock.Block_1, sectToWrite)
                stateCard = StateMachineCard.waitWriteCredit
            End If
        End If
    End Sub

    ''' <summary>
    ''' The first click unlocks the date pickers; the second click locks them and starts a loop from
    ''' the first service, in readDate, that writes the same dates into every listed service sector.
    ''' </summary>
    Private Sub editDateButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles editDateButton.Click
        If (stateCard = StateMachineCard.waitCardNoPresent) Then
            If (stateButtonEdit) Then
                stopValidCard.Enabled = False
                dateEndWarningMessage.Enabled = False
                posSect = 0
                stateCard = StateMachineCard.readDate
            Else
                stopValidCard.Enabled = True
                dateEndWarningMessage.Enabled = True
                stateButtonEdit = True
                editDateButton.Text = "Salva scadenze"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wraps the progress bar back to 0 before it would exceed Maximum, giving a looping busy
    ''' indicator.
    ''' </summary>
    Private Sub TimerProgressBar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBar.Tick
        If (ProgressBar.Value = ProgressBar.Maximum) Then
            ProgressBar.Value = 0
        End If
        ProgressBar.Value += 1
    End Sub

    Private Sub ReaderList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReaderList.SelectedIndexChanged
        ' Selecting a service points currSect at its sector and requests a read; the readDataCard
        ' state then collects the data.
        currSect = CType(Integer.Parse(CType(ReaderList.SelectedItem, ListComboBoxView).getDataFromColumn("Id")) + 2, HidDataProtocol.RangeCardSectors)
        readSector(currSect, currSect + 1)
        stateCard = StateMachineCard.readDataCard
    End Sub

    Private Sub TimerCheckState_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckState.Tick
        Select Case stateCard
            Case StateMachineCard.readId1
                ' A card that is unknown, free or blocked is rejected with a message; the machine
                ' then waits for its removal so the same card is not processed again.
                If (isReadCard()) Then
                    Dim strId As String = downloadIdKey()
                    Dim row As DataRow = checkCardId(strId)

                    Dim data As LoggerEnumShare.StateCard
                    ' When no database row exists the card counts as NoCard; otherwise column 1
                    ' holds its state.
                    If row Is Nothing Then
                        data = LoggerEnumShare.StateCard.NoCard
                    Else
                        data = CType(row(1), LoggerEnumShare.StateCard)
                    End If

                    Select Case data
                        Case LoggerEnumShare.StateCard.freeCard
                            startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.reset)
                            stateCard = StateMachineCard.waitCardNoPresent
                            MessageBox.Show("Card non associata a nessun utente", "Errore card", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        Case LoggerEnumShare.StateCard.BlockCard
                            startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.reset)
                            stateCard = StateMachineCard.waitCardNoPresent
                            MessageBox.Show("CARD BLOCCATA!!!, La card risulta BLOCCATA!!!", "Errore card", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Case LoggerEnumShare.StateCard.NoCard
                            startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.reset)
                            stateCard = StateMachineCard.waitCardNoPresent
                            MessageBox.Show("CARD NON PRESENTE!, La card non e' registrata nel sistema!", "Errore card", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                    End Select

                    cardIdText.Text = strId

                    ' An empty service list is treated as an error, because every later step needs
                    ' a selected service to find its sector.
                    ReaderList.Items.Clear()
                    ReaderList.Items.AddRange(SqlClClRelations.getAllServiceByIdCard(strId))
                    If (ReaderList.Items.Count = 0) Then
                        startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.reset)
                        stateCard = StateMachineCard.waitCardNoPresent
                        MessageBox.Show("Nessun servizio associato alla card", "Errore card", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    ' After Clear the index is -1, so setting 0 raises SelectedIndexChanged, which
                    ' sets currSect and requests the sector read before readDataCard runs.
                    ReaderList.SelectedIndex = 0
                    strId = getUserByCard(strId)
                    'carica i dati essenziali dell'utente
                    Dim dataUser = extData_Form_userList(strId)
                    'carica i dati nome e cognome dell'utente
                    nameUser.Text = dataUser("Name")
                    surnameText.Text = dataUser("Surname")

                    stateCard = StateMachineCard.readDataCard
                End If
            ' On the first completed read, the sectors are stored and shown, and the machine waits
            ' in waitCardNoPresent for a button press or for removal.
            Case StateMachineCard.readDataCard
                If (isReadCard()) Then
                    sectors = downloadSector(currSect, currSect + 1)
                    cardIsPresent()
                    viewData()
                    startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.notReset)
                    stateCard = StateMachineCard.waitCardNoPresent
                End If
            ' Once the card is taken away, the form is cleared and the ID poll restarts, so the
            ' next card goes through the full check.
            Case StateMachineCard.waitCardNoPresent
                If Not isCardPresent() Then
                    stateCard = StateMachineCard.readId1
                    startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.reset)
                    ReaderList.Items.Clear()
                    cardNotPresent()
                End If

            ' If the card is removed before the write is confirmed, control passes to
            ' waitCardNoPresent, which resets the form.
            Case StateMachineCard.waitWriteCredit
                If (isWriteCard() = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_WRITE_OK) Then
                    startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.reset)
                    MessageBox.Show("Credito aggiornato!", "Credito aggiornato", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    stateCard = StateMachineCard.activeFlash
                ElseIf Not isCardPresent() Then
                    stateCard = StateMachineCard.waitCardNoPresent
                End If
            ' Speeds the poll to 200 ms for the flash; countFlash runs 0 to 5 across the
            ' alternating states, changing the credit box colour between Ivory and CornflowerBlue.
            Case StateMachineCard.activeFlash
                countFlash = 0
                stateCard = StateMachineCard.activeFlashOn
                TimerCheckState.Interval = 200
            ' At 5 the flash ends in Ivory and the credit is read again so the new value is
            ' displayed.
            Case StateMachineCard.activeFlashOn
                If (countFlash < 5) Then
                    stateCard = StateMachineCard.activeFlashOff
                    moneyTextNow.BackColor = Color.Ivory
                    countFlash += 1
                Else
                    stateCard = StateMachineCard.readCredit
                    moneyTextNow.BackColor = Color.Ivory
                End If
            Case StateMachineCard.activeFlashOff
                If (countFlash < 5) Then
                    stateCard = StateMachineCard.activeFlashOn
                    moneyTextNow.BackColor = Color.CornflowerBlue
                    countFlash += 1
                Else
                    stateCard = StateMachineCard.readCredit
                    moneyTextNow.BackColor = Color.Ivory
                End If
            ' Rereads the sector after the flash and restores the 1000 ms poll, so readDataCard
            ' shows the credit now on the card.
            Case StateMachineCard.readCredit
                readSector(currSect, currSect + 1)
                stateCard = StateMachineCard.readDataCard
                TimerCheckState.Interval = 1000
            Case StateMachineCard.readDate
                ' Uses the service at posSect, not the selected one, so each service in the list
                ' is visited in turn; the poll runs at 400 ms during this loop.
                currSect = CType(Integer.Parse(CType(ReaderList.Items(posSect), ListComboBoxView).getDataFromColumn("Id")) + 2, HidDataProtocol.RangeCardSectors)
                readSector(currSect, currSect + 1)
                stateCard = StateMachineCard.updateDate
                TimerCheckState.Interval = 400
            ' The sector is read fresh so that the fields other than the dates keep their values
            ' on the card; only the dates from the pickers are replaced before blocks 1 and 2 are
            ' rebuilt.
            Case StateMachineCard.updateDate
                If (isReadCard()) Then
                    sectors = downloadSector(currSect, currSect + 1)
                    myCard = New FormatCard0001(sectors(0), Nothing)
                    myCard.setStopDate(stopValidCard)
                    myCard.setWarningDayDate(dateEndWarningMessage)
                    Dim s1 As String = myCard.getDataSector(HidDataProtocol.RangeCardSectors.Sector_0, 1)
                    Dim s2 As String = myCard.getDataSector(HidDataProtocol.RangeCardSectors.Sector_0, 2)
                    sect = {s1, s2}
                    ' The rebuilt blocks are kept in sect, and a new ID read is started; the write
                    ' is issued only after that read completes, in readId3.
                    startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.reset)
                    stateCard = StateMachineCard.readId3

                End If
            Case StateMachineCard.readId3
                If (isReadCard()) Then
                    downloadIdKey()
                    writeSector(currSect, HidDataProtocol.RangeCardBlock.Block_1, sect)
                    stateCard = StateMachineCard.waitWriteDate
                End If
            Case StateMachineCard.waitWriteDate
                If (isWriteCard() = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_WRITE_OK) Then
                    ' After the last service, with posSect equal to Count - 1 (for three services,
                    ' index 2), currSect returns to the selected service and the ID poll restarts,
                    ' so the form reloads from the card.
                    If (posSect = ReaderList.Items.Count - 1) Then
                        startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.reset)
                        currSect = CType(Integer.Parse(CType(ReaderList.SelectedItem, ListComboBoxView).getDataFromColumn("Id")) + 2, HidDataProtocol.RangeCardSectors)
                        stateButtonEdit = False
                        stateCard = StateMachineCard.readId1
                        editDateButton.Text = "Modifica scadenze"
                        TimerCheckState.Interval = 1000
                        MessageBox.Show("Scadenza card e scadenza avviso aggiornati", "Date aggiornate", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ' More services remain, so the next one is read, updated and written in
                        ' the same sequence.
                        posSect += 1
                        stateCard = StateMachineCard.readDate
                    End If

                ElseIf Not isCardPresent() Then
                    ' Removing the card mid-loop stops the remaining writes and restores the
                    ' normal poll interval.
                    TimerCheckState.Interval = 1000
                    stateCard = StateMachineCard.waitCardNoPresent
                End If
        End Select
    End Sub
End Class
