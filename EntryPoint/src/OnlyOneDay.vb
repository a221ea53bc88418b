' Writes one-day service cards: the operator copies services from the AllCalendar grid of service
' classes into the SelectCalendar grid, fills in the text rows and the card count, and presses
' save. startWriteCard puts the reader in remote mode and starts two timers. TimerCheckState_Tick
' then runs a polling state machine that, for each card, writes the text rows to sector 1, writes
' one service record per selected row into sector IdServ + 2, and waits for the card to be removed
' before accepting the next. getDataService builds each service record from the row at posToWrite,
' which the state machine advances. The service table is reloaded on first showing and after a
' DataBaseChanged message arrives through the mailbox, tracked by bgCardData.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel

Imports ManagementDbFile
Imports GraficLogic

Imports Reports
Imports H680Protocol

Imports DataUtility
Imports GlobalEvents

Public Class OnlyOneDay

    ''' <summary>
    ''' Background flag for the service table; this class sets only NoEvents and DbChanged, and
    ''' configDataCard reloads only on DbChanged.
    ''' </summary>
    Private Enum BgEvents
        NoEvents
        DbChanged
        UpdateData
    End Enum

    ''' <summary>
    ''' Status texts for workInProgress: MsgDone once all requested cards are written, CardDone
    ''' after each card, WaitCard while waiting for the next card.
    ''' </summary>
    Const MsgDone As String = "Card generate correttamente!!!"
    Const CardDone As String = "Card programmata"
    Const WaitCard As String = "Attesa card"
    ''' <summary>
    ''' Starts as DbChanged so the service table is loaded the first time the window becomes
    ''' visible.
    ''' </summary>
    Dim bgCardData As BgEvents = BgEvents.DbChanged
    Dim stateCard As OneDayState
    Dim currCard As FormatCard0001
    Dim modeListItems() As ModeList
    ''' <summary>
    ''' True when either text row contains %c, which is then replaced by the number of cards already
    ''' written in this run (0 for the first).
    ''' </summary>
    Dim replace As Boolean
    ''' <summary>
    ''' serToWrite is the IdServ of the SelectCalendar row at posToWrite, the row whose record is
    ''' being written to the current card.
    ''' </summary>
    Dim serToWrite As Integer
    Dim posToWrite As Integer
    ''' <summary>
    ''' Cards completed in the current run; compared with NCard.Value to decide when the run ends.
    ''' </summary>
    Dim count As Integer
    ''' <summary>
    ''' Sector data last downloaded from the card, refreshed at each card's first read and again
    ''' after its last write.
    ''' </summary>
    Dim sectors As List(Of Byte())

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        init_CardObject()

        '---- inizializzo la posta-------
        PutMailBox = AddressOf MailBox
        ' PostMan events may arrive off the UI thread, so they go through PutIntoMailbox, which
        ' marshals them to MailBox via the PutMailBox delegate set just above.
        AddHandler ShareData.PostMan.PutIntoMailbox, AddressOf PutIntoMailbox
    End Sub

    ''' <summary>
    ''' Prepares the UI for a run: locks the save button and text rows so the data cannot change
    ''' mid-run, resets the card counter and returns the state machine to startWait with a 1 s poll.
    ''' </summary>
    Private Sub initWriteData()
        jProgressStatus.Visible = True
        CardSave.Enabled = False
        TxtRow1.Enabled = False
        TxtRow2.Enabled = False
        IdCard.Clear()
        workInProgress.Clear()
        stateCard = OneDayState.startWait
        count = 0
        NCardCount.Text = "0"
        TimerCheckState.Interval = 1000
    End Sub
    ''' <summary>
    ''' Ends a run, whether it finished, was stopped or failed: stops both timers, returns the
    ''' reader to stand-alone mode and unlocks the inputs. It does not clear workInProgress, so a
    ''' message set right after it stays visible.
    ''' </summary>
    Private Sub endWriteData()
        TimerCheckState.Stop()
        TimerProgressBar.Stop()
        ShareCommunicationDev.standAlone()
        jProgressStatus.Visible = False
        CardSave.Enabled = True
        count = 0
        TxtRow1.Enabled = True
        TxtRow2.Enabled = True
        IdCard.Clear()
        stateCard = OneDayState.startWait
        TimerCheckState.Interval = 1000
    End Sub

    ''' <summary>
    ''' Starts a run only if the reader accepts both remote mode and ID reading; otherwise nothing
    ''' changes and the save button stays enabled.
    ''' </summary>
    Private Sub startWriteCard()
        Dim result As Boolean
        result = ShareCommunicationDev.remoteMode("Scrittura card", "giornaliere")
        If (result) Then
            result = ShareCommunicationDev.startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.notReset)
            If (result) Then
                initWriteData()
                workInProgress.Text = WaitCard

                TimerProgressBar.Start()
                TimerCheckState.Start()
                ' replace is fixed here for the whole run; the text rows are disabled by
                ' initWriteData, so they cannot change it later.
                If TxtRow1.Text.Contains("%c") Then
                    replace = True
                    Exit Sub
                End If
                If TxtRow2.Text.Contains("%c") Then
                    replace = True
                    Exit Sub
                End If
                replace = False
            End If
        End If
    End Sub

    Private Sub init_CardObject()
        Dim x As Integer
        ' Columns 0, 1 and 5 of the service-class grid are hidden. The grid is read-only and
        ' selects whole rows, so AddCalendar_Click can copy the current row.
        Dim ct() As DataGridViewTextBoxColumn = AllCalendar.dataGridViewTextBoxColumn(ObjectForCard.columnsForCardCount, "", ObjectForCard.columnsForCard)

        ct(0).Visible = False
        ct(1).Visible = False
        ct(5).Visible = False

        AllCalendar.dataGridViewTextBoxColumnHeaderText(ObjectForCard.columnsForCard)
        AllCalendar.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        AllCalendar.AllowUserToAddRows = False
        AllCalendar.AllowUserToDeleteRows = False
        AllCalendar.AllowUserToOrderColumns = False
        AllCalendar.AllowUserToResizeColumns = True
        AllCalendar.AllowUserToResizeRows = False
        AllCalendar.ReadOnly = True
        AllCalendar.ColumnHeadersVisible = True
        AllCalendar.RowHeadersVisible = False
        AllCalendar.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        AllCalendar.ColumnHeadersDefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.ColumnHeadersDefaultCellStyle
        AllCalendar.RowHeadersDefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.RowHeadersDefaultCellStyle
        AllCalendar.DefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.DefaultCellStyle

        ' configuro la tabella che evidenzia i servizi 
        ' accettati e scelti per un determinato giorno

        ct = SelectCalendar.dataGridViewTextBoxColumn(GestioneDb.VirtualTable_SelectCalendar._ColumnCount, "", GestioneDb.VirtualTable_SelectCalendar._AllColumnsName)
        ' By position in the header list below, the hidden columns are IdServ, IdClassList,
        ' CheckSector, IdReader1, IdReader2 and VCStart; their values are still read by name when
        ' the card is written.
        ct(0).Visible = False
        ct(1).Visible = False
        ct(6).Visible = False
        ct(7).Visible = False
        ct(8).Visible = False
        ct(9).Visible = False

        For x = 0 To ct.Length - 1
            ct(x).ReadOnly = True
        Next
        SelectCalendar.dataGridViewTextBoxColumnHeaderText(New String() {
                             "IdServ",
                             "IdClassList",
                             "Calendario",
                             "Servizio",
                             "D.Servizio",
                             "Credito",
                              "CheckSector",
                              "IdReader1",
                              "IdReader2",
                              "VCStart",
                              "VCStop"})


        SelectCalendar.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        SelectCalendar.AllowUserToAddRows = False
        SelectCalendar.AllowUserToDeleteRows = False
        SelectCalendar.AllowUserToOrderColumns = False
        SelectCalendar.AllowUserToResizeColumns = True
        SelectCalendar.AllowUserToResizeRows = False
        SelectCalendar.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        SelectCalendar.ColumnHeadersVisible = True
        SelectCalendar.RowHeadersVisible = False
        SelectCalendar.ColumnHeadersDefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.ColumnHeadersDefaultCellStyle
        SelectCalendar.RowHeadersDefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.RowHeadersDefaultCellStyle
        SelectCalendar.DefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.DefaultCellStyle

    End Sub

    ''' <summary>
    ''' Fills AllCalendar from selectClassByService. Consecutive rows that share the class id in
    ''' column 0 get the same colour, and each change of id moves to the next entry of
    ''' allColorsCard. Example: ids 3, 3, 7, 7, 2 give colour indexes 0, 0, 1, 1, 2. A Nothing table
    ''' shows an error and leaves the grid as it was; an empty table clears it.
    ''' </summary>
    Private Sub loadCardData()
        Dim count As UInteger
        Dim row As DataRow
        Dim dataRow() As String
        Dim tableOfCards As DataTable = SqlServiceClassRelations.selectClassByService
        Dim idCls As Integer
        Dim countColor As Integer = 0
        Dim cellStyle As DataGridViewCellStyle

        If (tableOfCards Is Nothing) Then
            ShareMessageBox.select_ClassByServiceError()
            Exit Sub
        End If

        If tableOfCards.Rows.Count = 0 Then
            AllCalendar.Rows.Clear()
            Exit Sub
        End If

        '-------- colore della prima classe di servizio
        '-------- che presenta troppi servizi
        idCls = tableOfCards.Rows(0).Item(0)
        cellStyle = New DataGridViewCellStyle With {.BackColor = ShareData.allColorsCard(countColor)}

        AllCalendar.Rows.Clear()
        For count = 0 To tableOfCards.Rows.Count - 1
            row = tableOfCards.Rows(count)

            If (row.Item(0) = idCls) Then
                dataRow = DataUtility.ExtractData.getAllValueFromRow(row)
                AllCalendar.addRow(dataRow, False)
                ' The row index equals count because the grid was cleared before the loop and each
                ' iteration adds exactly one row.
                AllCalendar.Rows(count).DefaultCellStyle = cellStyle
            Else
                countColor += 1
                cellStyle = New DataGridViewCellStyle With {.BackColor = ShareData.allColorsCard(countColor)}
                idCls = tableOfCards.Rows(count).Item(0)
                AllCalendar.addRow(DataUtility.ExtractData.getAllValueFromRow(row), False)
                AllCalendar.Rows(count).DefaultCellStyle = cellStyle
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reloads only when flagged, so showing the window again does not requery the database.
    ''' </summary>
    Private Sub configDataCard()
        If (bgCardData = BgEvents.DbChanged) Then
            loadCardData()
            bgCardData = BgEvents.NoEvents
        End If
    End Sub
    ''' <summary>
    ''' Builds the three 16-character strings written to the card for the SelectCalendar row at
    ''' posToWrite.
    ''' </summary>
    Private Function getDataService() As Object
        Dim result(2) As String
        ' Every position not set below keeps this fill character, so result(0) is always 16
        ' characters.
        Dim temp As New String("»", 16)

        Dim arraTemp() As Char = temp.ToArray

        Dim start As UInt16 = UInt16.Parse(SelectCalendar.Rows(posToWrite).Cells("VCStart").Value)
        Dim stop_ As UInt16 = UInt16.Parse(SelectCalendar.Rows(posToWrite).Cells("VCStop").Value)
        ' VCStart and VCStop are stored low byte first: VCStart 4660 (0x1234) gives the characters
        ' 0x34 then 0x12. Parsing throws if either cell is empty or not a number from 0 to 65535.
        arraTemp(0) = ChrW(start And 255)
        arraTemp(1) = ChrW(start >> 8)
        arraTemp(2) = ChrW(stop_ And 255)
        arraTemp(3) = ChrW(stop_ >> 8)
        arraTemp(4) = ChrW(Byte.Parse(SelectCalendar.Rows(posToWrite).Cells("CheckSector").Value))
        arraTemp(5) = "¯"
        result(0) = New String(arraTemp)

        Dim creditValue As String = SelectCalendar.Rows(posToWrite).Cells("CreditValue").Value
        ' The credit becomes 8 hex digits (300 gives 0000012C), which swapStringData reorders in
        ' 2-character groups. IdClassList follows as 2 hex digits.
        Dim valexad As String = String.Format("{0:X8}", CInt(creditValue))
        Dim valexadSwap = DataUtility.ExtractData.swapStringData(valexad, 2)
        valexadSwap &= String.Format("{0:X2}", CInt(SelectCalendar.Rows(posToWrite).Cells("IdClassList").Value))
        Dim currDate = Now
        ' Date parts are written as decimal digits but later read back as hex pairs, so minute 37
        ' becomes the byte 0x37. The order is minute, hour, day, month, then the last two digits
        ' of the year.
        valexadSwap &= String.Format("{0:00}", currDate.Minute)
        valexadSwap &= String.Format("{0:00}", currDate.Hour)
        valexadSwap &= String.Format("{0:00}", currDate.Day)
        valexadSwap &= String.Format("{0:00}", currDate.Month)
        valexadSwap &= Mid(String.Format("{0:00}", currDate.Year), 3, 2)
        ' When the expiry picker is unchecked, five zero bytes take the place of the expiry date.
        If (stopValidCard.Checked) Then
            valexadSwap &= String.Format("{0:00}", stopValidCard.Value.Minute)
            valexadSwap &= String.Format("{0:00}", stopValidCard.Value.Hour)
            valexadSwap &= String.Format("{0:00}", stopValidCard.Value.Day)
            valexadSwap &= String.Format("{0:00}", stopValidCard.Value.Month)
            valexadSwap &= Mid(String.Format("{0:00}", stopValidCard.Value.Year), 3, 2)

        Else
            valexadSwap &= "0000000000"
        End If
        valexadSwap &= "00"

        ' Each pair of hex digits becomes one character: 8 + 2 + 10 + 10 + 2 = 32 digits give 16
        ' characters.
        For pos As Integer = 0 To valexadSwap.Length - 1 Step 2
            valexad = "&h" & valexadSwap.Substring(pos, 2)
            result(1) &= ChrW(CByte(Val(valexad)))
        Next

        ' result(2) is built the same way from zero values and zero padding.
        valexadSwap = String.Format("{0:X4}", CInt("0"))

        valexad = String.Format("{0:X4}", Int32.Parse(0))
        valexadSwap &= DataUtility.ExtractData.swapStringData(valexad, 2)
        valexadSwap &= "00"

        '-------- modalita / primo Ingresso / validazione giornaliera / 
        valexadSwap &= "0000000000"

        valexadSwap &= "0000000000" '  primo servizio

        valexadSwap &= "00"

        For pos As Integer = 0 To valexadSwap.Length - 1 Step 2
            valexad = "&h" & valexadSwap.Substring(pos, 2)
            result(2) &= ChrW(CByte(Val(valexad)))
        Next

        Return result
    End Function

    ''' <summary>
    ''' True if SelectCalendar already holds a row whose IdServ equals id; this keeps each service
    ''' to at most one entry per card.
    ''' </summary>
    Private Function checkService(ByRef id As Integer, ByRef dv As ObjectGraphic.DataView) As Boolean
        Return dv.searchRows("IdServ", id.ToString).Length > 0
    End Function
#Region "Gestione card"


    ''' <summary>
    ''' Runs on the UI thread through PutIntoMailbox; a database change flags the table and reloads
    ''' it at once.
    ''' </summary>
    Private Sub MailBox(ByRef message As Envelope)
        Select Case CType(message.DataDescriptionMessage, ShareData.DataCommandMessage)
            Case ShareData.DataCommandMessage.DataBaseChanged
                bgCardData = BgEvents.DbChanged
                configDataCard()
        End Select
    End Sub

#End Region

#Region " Gestione Services"
    ''' <summary>
    ''' Validates SelectCalendar before a run: it returns false with a message when the grid is
    ''' empty or when any cell is Nothing or DBNull. On the first bad cell both loop indexes jump to
    ''' their last value, so the loops end and the message appears only once.
    ''' </summary>
    Private Function checkDataServices() As Boolean
        Dim res As Boolean = True
        If SelectCalendar.Rows.Count = 0 Then
            res = False
            MessBoxCard.serviceNotSelected()
        Else
            For joo As Integer = 0 To SelectCalendar.Rows.Count - 1
                With SelectCalendar.Rows(joo)
                    For j As Integer = 0 To .Cells.Count - 1
                        If IsDBNull(.Cells(j).Value) Or .Cells(j).Value Is Nothing Then
                            joo = SelectCalendar.Rows.Count - 1
                            j = .Cells.Count - 1
                            res = False
                            MessBoxCard.serviceValueNotValid()
                        End If
                    Next
                End With
            Next
        End If

        Return res
    End Function
#End Region

#Region "Gestione BOX"


#End Region

#Region " GESTIONE DEL FORM "
    Private Sub OnlyOneDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    '----------- delegati che settano le proprietà dei controlli 
    Private PutMailBox As ChangeData

    ''' <summary>
    ''' Signature matches MailBox, so the delegate can be passed to Control.Invoke.
    ''' </summary>
    Private Delegate Sub ChangeData(ByRef message As Envelope)

#Region "scatole postali e trasmissione dati"

    Private Sub PutIntoMailbox(ByRef message As Envelope)
        ' Control.Invoke blocks the caller until MailBox has run on the UI thread.
        Me.Invoke(PutMailBox, New Object() {message})
    End Sub

    Private Sub OnlyOneDay_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If (Me.Visible) Then
            ' Each time the window is shown, the expiry default is reset to the same time
            ' tomorrow.
            stopValidCard.Value = DateTime.Now.AddDays(1)
            configDataCard()
        End If
    End Sub

    Private Sub OnlyOneDay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing only hides the window, so the same instance, with its grids and selections, is
        ' reused next time.
        e.Cancel = True
        Me.Visible = False
    End Sub
    '
    '-------- scrittura su card
    '
    Private Sub CardSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CardSave.Click
        ' A run starts only when every selected service row is complete.
        If (Not checkDataServices()) Then
            Exit Sub
        End If
        startWriteCard()
    End Sub
    '
    ' --------- Bottone fermo della procedura di scrittura su card
    '
    Private Sub CardSaveStop_Click(sender As System.Object, e As System.EventArgs) Handles CardSaveStop.Click
        endWriteData()
    End Sub
    '
    ' --------- chiusura della finestra
    '
    Private Sub CardClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CardClose.Click
        ' Stops any run in progress before hiding, so the timers and the reader's remote mode do
        ' not outlive the window.
        endWriteData()
        Me.Visible = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' Copies the current AllCalendar row into SelectCalendar and refuses a service that is already
    ''' there. An overbooking result only shows a warning; the row is still added.
    ''' </summary>
    Private Sub AddCalendar_Click(sender As System.Object, e As System.EventArgs) Handles AddCalendar.Click

        Dim activeCell As Integer = AllCalendar.CurrentCellAddress.Y
        If activeCell = -1 Then
            Exit Sub
        End If
        Dim row As DataGridViewRow = AllCalendar.CurrentRow
        Dim style As DataGridViewCellStyle = row.Cells(0).Style
        If (checkService(row.Cells(0).Value, SelectCalendar)) Then
            MessBoxCard.ServiceAlreadySelected()
            Exit Sub
        End If

        Dim tableOverByCard = SqlClClRelations.overBookingCardClassList(row.Cells("IdCls").Value, Int32.Parse(row.Cells("Overbooking").Value))

        If Not tableOverByCard Is Nothing Then
            If tableOverByCard.Rows.Count > 0 Then
                Dim firstRow = tableOverByCard.Rows(0)
                MessBoxCard.viewDataOverbooking(firstRow(1))
            End If
        End If

        Dim newRow() As String = DataUtility.ExtractData.getAllValueFromRow(row)

        ' ReDim Preserve keeps the copied values and resizes the array to the SelectCalendar
        ' column count, so the indexes below exist.
        ReDim Preserve newRow(SelectCalendar.ColumnCount - 1)

        ' By header order, index 6 is CheckSector (default 15) and 5 is Credito (0). Indexes 7 to
        ' 10 are the reader ids and VCStart/VCStop, left empty here; getDataService later parses
        ' CheckSector, VCStart and VCStop.
        newRow(6) = CStr(15)
        newRow(7) = Nothing
        newRow(8) = Nothing
        newRow(5) = "0"
        newRow(9) = Nothing
        newRow(10) = Nothing

        SelectCalendar.addRow(newRow, False)
        SelectCalendar.Rows(SelectCalendar.Rows.Count - 1).DefaultCellStyle = style

    End Sub


    Private Sub RemoveCalendar_Click(sender As System.Object, e As System.EventArgs) Handles RemoveCalendar.Click
        Dim activeCell As Integer = SelectCalendar.CurrentCellAddress.Y
        If activeCell = -1 Then
            Exit Sub
        End If

        Dim row As DataGridViewRow = SelectCalendar.CurrentRow
        Dim style As DataGridViewCellStyle = row.Cells(0).Style
        ' Removal uses the current cell's row index; nothing happens when no cell is current.
        SelectCalendar.Rows.RemoveAt(activeCell)
    End Sub

    Private Sub SelectCalendar_DoubleClick(sender As Object, e As System.EventArgs) Handles SelectCalendar.DoubleClick
        If (SelectCalendar.CurrentRow Is Nothing) Then Return
        ' The ConfigService window receives the whole SelectCalendar grid.
        Dim config As ConfigService = ShareForms.ConfigService(False)
        config.configService = SelectCalendar
        config.Show()

    End Sub

#End Region


    ''' <summary>
    ''' Cycles the bar back to 0 at its maximum, so it shows activity rather than progress.
    ''' </summary>
    Private Sub TimerProgressBar_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerProgressBar.Tick
        If (jProgressStatus.Value = jProgressStatus.Maximum) Then
            jProgressStatus.Value = 0
        End If
        jProgressStatus.Value += 1
    End Sub

    ''' <summary>
    ''' States of the per-card write cycle run by TimerCheckState_Tick.
    ''' </summary>
    Private Enum OneDayState
        startWait
        stepFirstWrite
        checkFirstWrite
        stepSecondWrite
        checkSecondWrite
        errorCard
        WaitNoPresent
        WaitRead

    End Enum

    ''' <summary>
    ''' A polled state machine: each tick checks one reader result and moves at most one state, so
    ''' hardware replies are awaited without blocking the UI. The interval is 1 s while waiting for
    ''' a card and 200 ms during writes.
    ''' </summary>
    Private Sub TimerCheckState_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckState.Tick
        Select Case stateCard
            Case OneDayState.startWait

                ' On a newly read card, the code stores its id, downloads sectors 0 to 2, and
                ' writes the two text rows plus an empty third to sector 1 block 0. With replace
                ' on, a row such as Card %c becomes Card 0 for the first card and Card 1 for the
                ' second.
                If (ShareCommunicationDev.isReadCard) Then
                    IdCard.Text = ShareCommunicationDev.downloadIdKey()
                    sectors = ShareCommunicationDev.downloadSector(HidDataProtocol.RangeCardSectors.Sector_0, HidDataProtocol.RangeCardSectors.Sector_2)
                    currCard = New FormatCard0001(sectors.ElementAt(0), sectors.ElementAt(1))
                    Dim data() As String
                    If (replace) Then
                        data = {TxtRow1.Text.Replace("%c", count), TxtRow2.Text.Replace("%c", count), ""}
                    Else
                        data = {TxtRow1.Text, TxtRow2.Text, ""}
                    End If
                    ' Service records always start from the first SelectCalendar row.
                    serToWrite = SelectCalendar.Rows(0).Cells("IdServ").Value
                    posToWrite = 0
                    ShareCommunicationDev.writeSector(HidDataProtocol.RangeCardSectors.Sector_1, HidDataProtocol.RangeCardBlock.Block_0, data)

                    TimerCheckState.Interval = 200
                    stateCard = OneDayState.stepFirstWrite
                End If
            Case OneDayState.stepFirstWrite
                Dim result As HidDataProtocol.RemoteResultStatus
                result = ShareCommunicationDev.isWriteCard

                ' Any other result, including a write not yet finished, leaves the state
                ' unchanged, so the next tick polls again.
                If (result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_WRITE_OK) Then
                    ' Restarts ID reading so stepSecondWrite can confirm the same card is still
                    ' present.
                    ShareCommunicationDev.startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.notReset)
                    stateCard = OneDayState.stepSecondWrite
                ElseIf (result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_ERROR_AUTH) Then
                    stateCard = OneDayState.errorCard
                    ShareCommunicationDev.remoteMode("Card non", "valida")

                    '  visualizzo l'errore di autorizzazione
                    MessageBox.Show("Erorre autorizzazione card, la card non appartiene a questo impianto", "Errore autorizzazione card", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End If

            Case OneDayState.stepSecondWrite
                If (ShareCommunicationDev.isReadCard) Then
                    Dim id = ShareCommunicationDev.downloadIdKey
                    ' Each service write is preceded by an id check, so a card swapped mid-run
                    ' stops the run instead of receiving the rest of the data.
                    If id.Equals(IdCard.Text) Then
                        Dim data() As String = getDataService()
                        ' The target sector is IdServ + 2, so IdServ 3 is written to sector 5,
                        ' block 0.
                        ShareCommunicationDev.writeSector(serToWrite + 2, HidDataProtocol.RangeCardBlock.Block_0, data)
                        stateCard = OneDayState.checkSecondWrite
                    Else
                        stateCard = OneDayState.errorCard
                        ShareCommunicationDev.remoteMode("Card non", "valida")
                        MessageBox.Show("Erorre id card, prego controllare la card", "Errore id", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    End If
                End If
            Case OneDayState.checkSecondWrite
                ' A result other than OK is polled again on the next tick; this step never enters
                ' the error state.
                If (ShareCommunicationDev.isWriteCard = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_WRITE_OK) Then
                    ShareCommunicationDev.startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.notReset)
                    posToWrite += 1
                    ' After the last selected service the card is counted and a read of sectors 0
                    ' to 1 is requested; WaitRead downloads that data on the next tick.
                    If posToWrite = SelectCalendar.Rows.Count Then
                        stateCard = OneDayState.WaitRead
                        workInProgress.Text = CardDone
                        count += 1
                        NCardCount.Text = count

                        ShareCommunicationDev.readSector(HidDataProtocol.RangeCardSectors.Sector_0, HidDataProtocol.RangeCardSectors.Sector_1)

                    Else
                        stateCard = OneDayState.stepSecondWrite
                        serToWrite = SelectCalendar.Rows(posToWrite).Cells("IdServ").Value
                    End If
                End If
            Case OneDayState.WaitRead
                stateCard = OneDayState.WaitNoPresent
                sectors = ShareCommunicationDev.downloadSector(HidDataProtocol.RangeCardSectors.Sector_0, HidDataProtocol.RangeCardSectors.Sector_1)
                ShareCommunicationDev.startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.reset)
            Case OneDayState.WaitNoPresent

                If (Not ShareCommunicationDev.isCardPresent) Then

                    ' Waiting for removal keeps the same card from being written twice. When count
                    ' reaches NCard the run ends, and MsgDone is set after endWriteData so it
                    ' stays shown.
                    If (count >= NCard.Value) Then
                        endWriteData()
                        workInProgress.Text = MsgDone
                    Else
                        workInProgress.Text = WaitCard
                        stateCard = OneDayState.startWait
                        ShareCommunicationDev.startIdReadKey(HidDataProtocol.ClearTimerPresenceCard.notReset)
                        TimerCheckState.Interval = 1000
                    End If
                End If
            ' Error messages are shown when this state is entered; cleanup happens on the
            ' following tick.
            Case OneDayState.errorCard
                endWriteData()
        End Select
    End Sub


#End Region
End Class
