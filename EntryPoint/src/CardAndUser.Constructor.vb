' Runs the form that manages users and their cards. The constructor prepares the per-state arrays,
' the grid columns, the chained user searches and the mailbox subscription. Reading a card is a
' polling cycle: ReadCard_Click puts the reader in remote mode and starts an id read, then
' timeReadCard_Tick waits for a card, checks its state in the database and, for an accepted card,
' shows its owner. The service grids work as a pair: AddCalendar_Click copies a row from
' AllCalendar into SelectCalendar with default values, and RemoveCalendar_Click records each
' removed service id in remListServ. ColumnValue pairs a column name with a value and a change
' flag.
Option Explicit On
Imports ManagementDbFile

Imports HidDll
Imports ObjectGraphic
Imports GlobalEvents
Imports CommunicationProtocol
Imports DataGrid
Imports Crypto
Imports H680Protocol
Imports GraficLogic
Imports DataUtility
Imports System.Data.SqlServerCe
Partial Public Class CardAndUser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values are passed as integers to loadDataLogic, as the first argument of TrashCard_Click and
    ''' dgvCard_Click. LoadAllData is the starting status for both user and card data.
    ''' </summary>
    Private Enum BgEvents
        NoEvents
        DbChanged
        DbChangedNoView
        UpdateData
        LoadAllData
    End Enum

    Private Delegate Sub ChangeData(ByRef message As Envelope)

    ''' <summary>
    ''' Numbers 1 to 6 match the strings "1" to "6" in AllFormState, where "0" is the control
    ''' column. They are also passed to loadDataLogic as integers.
    ''' </summary>
    Private Enum Formstate
        OnlyObject = 0
        StartState = 1
        NewState = 2
        EditState = 3
        SaveState = 4
        ViewState = 5
        SearchState = 6
    End Enum

    ''' <summary>
    ''' Every step has an explicit number, so a step is known by its value and not by where it is
    ''' declared.
    ''' </summary>
    Private Enum WriteCardState
        readId_step1 = 0
        writeUserData = 1
        readId_step2 = 2

        writeCardData = 3
        readId3 = 4

        readId_step3 = 5

        cleanData = 6
        PreCleanData = 7

        StartCleanData = 8

        [stop] = 9
    End Enum

    ''' <summary>
    ''' timeReadCard_Tick handles only ReadId, so a tick in ReadSector0 does nothing.
    ''' </summary>
    Private Enum ReadCardState

        ReadId = 0

        ReadSector0 = 1

    End Enum

#Region "Costruttore"
    ''' <summary>
    ''' Order matters here: descColumn must be filled before configGrids reads it. ListSName must
    ''' exist before ListSSurname is built, because each search list is handed the one built before
    ''' it.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' La colonna "0" della logica tiene il controllo, le altre sono i Formstate da 1 a 6.
        AllFormState = New String() {"0", "1", "2", "3", "4", "5", "6"}
        StripFormState = New String() {"0", "1", "2", "3", "4", "5"}
        stripMenuUser = New Object() {NewUser, EditUser, RemoveUser, SaveUser, TrashUser}
        stipMenuCard = New Object() {NewCard, EditCard, RemoveCard, SaveCard, TrashCard}
        ' Both arrays get one slot per table column, so dgvCard_Click can copy a grid row into
        ' allCardString one value per column.
        allUserString = New String(SqlTBUserList.Table_UserList._AllColumnsName.Length - 1) {}
        allCardString = New String(SqlTBCardList.Table_CardList._AllColumnsName.Length - 1) {}
        descColumn = New String() {"Id", "Codice fiscale", "Cognome", "Nome", "Sesso", "Luogo di nascita", "Data di nascita", "Indirizzo", "Istat", "Titolo di studio",
                                   "Professione", "Stato civile", "Privacy", "Mailing", "PP", "Telefono", "Cellulare", "E-mail", "Rimosso"}
        descColumnReport = New String() {"Cognome", "Nome", "Telefono", "Cellulare", "E-mail"}
        remListServ = New List(Of String)
        ' dataTraceCard starts with one column per operation-card table column and no rows.
        dataTraceCard = New DataTable
        For Each col As String In GestioneDb.Table_OperationCard._AllColumnsName
            dataTraceCard.Columns.Add(col)
        Next
        ' A single wait form is fetched here and reused by ReadCard_Click every time a read
        ' starts.
        waitForm = ShareForms.WaitForm(False)
        configGrids()
        logic_UserList()
        logic_CardList()
        ' Ricerca utenti: ogni lista passa la sua colonna alla successiva, l'ultima (ListSName) solleva gli eventi.
        ListSName = New ListSearch(namee, SqlTBUserList.Table_UserList.name)
        ListSSurname = New ListSearch(surname, ListSName, SqlTBUserList.Table_UserList.surname)
        ListSBirthday = New ListSearch(birthday, ListSSurname, SqlTBUserList.Table_UserList.birthday)
        ListSCF = New ListSearch(cf, ListSBirthday, SqlTBUserList.Table_UserList.cf)
        ' The city search is not part of the user chain: it searches municipalities and starts
        ' only after two characters are typed.
        ListSCity = New ListSearch(city, SqlListCountry.Table_ListCountry.Municipality)
        ListSCity.numCharsForStartSearch = 2
        statusDataUser = BgEvents.LoadAllData
        statusDataCard = BgEvents.LoadAllData
        '---- inizializzo la posta-------
        PutMailBox = AddressOf MailBox
        AddHandler ShareData.PostMan.PutIntoMailbox, AddressOf PutIntoMailbox
    End Sub

    ''' <summary>
    ''' Colonne delle griglie, con i nomi che il codice legge (Id, IdCls, IdServ, CreditValue, ...).
    ''' </summary>
    Private Sub configGrids()
        Dim ct() As DataGridViewTextBoxColumn
        ' Each call returns the columns it created, so single columns can then be hidden by index;
        ' column 0 of the user grid is the Id.
        ct = User_List.dataGridViewTextBoxColumn(SqlTBUserList.Table_UserList._AllColumnsName.Length, "", SqlTBUserList.Table_UserList._AllColumnsName)
        User_List.dataGridViewTextBoxColumnHeaderText(descColumn)
        ct(0).Visible = False
        ct = Card_List.dataGridViewTextBoxColumn(SqlTBCardList.Table_CardList._AllColumnsName.Length, "", SqlTBCardList.Table_CardList._AllColumnsName)
        Card_List.dataGridViewTextBoxColumnHeaderText(New String() {"Id card", "Stato", "Inizio validita'", "Fine validita'", "Messaggio", "Data messaggio"})
        ' AllCalendar hides its columns 0, 1 and 5.
        ct = AllCalendar.dataGridViewTextBoxColumn(ObjectForCard.columnsForCardCount, "", ObjectForCard.columnsForCard)
        ct(0).Visible = False
        ct(1).Visible = False
        ct(5).Visible = False
        ' Columns 0 and 1 of SelectCalendar are IdServ and IdClassList, which are hidden just
        ' below.
        ct = SelectCalendar.dataGridViewTextBoxColumn(GestioneDb.VirtualTable_SelectCalendar._ColumnCount, "", GestioneDb.VirtualTable_SelectCalendar._AllColumnsName)
        SelectCalendar.dataGridViewTextBoxColumnHeaderText(New String() {"IdServ", "IdClassList", "Calendario", "Servizio", "D.Servizio", "Credito",
                                                                          "CheckSector", "IdReader1", "IdReader2", "VCStart", "VCStop"})
        ct(0).Visible = False
        ct(1).Visible = False
        ' The same default setup, hidden row headers and shared fonts are applied to all four
        ' grids.
        For Each grid As ObjectGraphic.DataView In New ObjectGraphic.DataView() {User_List, Card_List, AllCalendar, SelectCalendar}
            grid.configDefaultDataView()
            grid.RowHeadersVisible = False
            grid.ColumnHeadersDefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.ColumnHeadersDefaultCellStyle
            grid.DefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.DefaultCellStyle
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Runs on each timer tick. Until the reader reports a card, nothing changes and the timer
    ''' keeps polling. Once a card is read, its id is checked: an unknown id becomes NoCard,
    ''' otherwise column 1 of the found row gives the state.
    ''' </summary>
    Private Sub timeReadCard_Tick(sender As System.Object, e As System.EventArgs) Handles timeReadCard.Tick
        Dim cardId As String
        Dim RowCard As DataRow
        Dim state As LoggerEnumShare.StateCard
        Select Case RStateCard
            Case ReadCardState.ReadId
                If (ShareCommunicationDev.isReadCard) Then
                    cardId = ShareCommunicationDev.downloadIdKey()
                    RowCard = ShareSql.checkCardId(cardId)
                    If (RowCard Is Nothing) Then
                        state = LoggerEnumShare.StateCard.NoCard
                    Else
                        state = CType(RowCard(1), LoggerEnumShare.StateCard)
                    End If

                    Select Case state
                        Case LoggerEnumShare.StateCard.freeCard
                            ' The read is closed before the modal message is shown, and the reader
                            ' is put back in stand-alone after the message is closed.
                            Call endReadCardError()
                            MessageBox.Show("Errore id card, La card risulta registrata ma non associata ad un utente!", "Errore id", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            ShareCommunicationDev.standAlone()
                            Exit Sub
                        Case LoggerEnumShare.StateCard.BlockCard
                            Call endReadCardError()
                            MessageBox.Show("CARD BLOCCATA!!!, La card risulta BLOCCATA!!!", "Errore id", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            ShareCommunicationDev.standAlone()
                            Exit Sub
                        Case LoggerEnumShare.StateCard.NoCard
                            Call endReadCardError()
                            MessageBox.Show("CARD NON PRESENTE!, La card non e' registrata nel sistema!", "Errore card", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            ShareCommunicationDev.standAlone()
                            Exit Sub
                    End Select
                    ' Any state other than the three rejected ones gets here. The read ends
                    ' whether or not a user is linked to the card, and the user tab is shown only
                    ' when one is found.
                    IdCard.Text = cardId
                    Dim idUser As String = ShareSql.getUserByCard(cardId)
                    If (idUser IsNot Nothing) Then
                        Me.MainTab.SelectedIndex = 0
                        Me.viewRowSelected(New String() {idUser}, 1)
                    End If
                    Call Me.endReadCard()
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Drops card changes: the card tab goes back to StartState, the card logic reloads with
    ''' DbChanged, and the user toolbar is enabled again.
    ''' </summary>
    Private Sub TrashCard_Click(sender As System.Object, e As System.EventArgs) Handles TrashCard.Click
        CardTabState = Formstate.StartState
        Me.logicCardList.loadDataLogic(CType(BgEvents.NoEvents, Integer), CType(BgEvents.DbChanged, Integer))
        Me.ToolStripUser.Enabled = True
    End Sub


    Private Sub OneDayCard_Click(sender As System.Object, e As System.EventArgs) Handles OneDayCard.Click
        Dim form As OnlyOneDay = ShareForms.OnlyOneDay(True)
    End Sub

    Private Sub LogCard_Click(sender As System.Object, e As System.EventArgs) Handles LogCard.Click
        ' A card must be selected, because cell 0 of the current row gives the card id for the log
        ' form.
        If (Me.Card_List.CurrentRow Is Nothing) Then
            ShareMessageBox.cardNotSelected()
            Exit Sub
        End If
        Dim form As LogOperationCard = ShareForms.LoggerOperationCard(False)
        form._iDCard = Me.Card_List.CurrentRow.Cells(0).Value
        form.Show()
    End Sub


    Private Sub InitCard_Click(sender As System.Object, e As System.EventArgs) Handles InitCard.Click
        ShareForms._ConfigureKey.Show()
    End Sub

    ''' <summary>
    ''' The read starts only if the reader accepts remote mode and then starts the id read, with the
    ''' presence timer reset. RStateCard is set to ReadId before the timers start, so the first tick
    ''' takes the ReadId branch.
    ''' </summary>
    Private Sub ReadCard_Click(sender As System.Object, e As System.EventArgs) Handles ReadCard.Click
        Dim ris As Boolean
        ris = ShareCommunicationDev.remoteMode("Attesa lettura", "  card")
        If (ris) Then
            Dim setTimerErase As H680Protocol.HidDataProtocol.ClearTimerPresenceCard
            setTimerErase = H680Protocol.HidDataProtocol.ClearTimerPresenceCard.reset

            If (ShareCommunicationDev.startIdReadKey(setTimerErase)) Then
                RStateCard = ReadCardState.ReadId
                waitForm.textData = "Attesa lettura card per ricerca utente ..."
                waitForm.Show()
                cardTextStatus.Text = "Attesa lettura card ..."

                jProgressStatus.Visible = True
                jProgressStatus.Value = 0
                timeReadCard.Start()
                timeProgress.Start()
            End If
        End If

    End Sub

    Private Sub StopCard_Click(sender As System.Object, e As System.EventArgs) Handles StopCard.Click
        ' Ferma la scrittura o la lettura che aspetta una card e rimette il lettore in stand-alone.
        endAcquisition()
        endReadCardError()
        ShareCommunicationDev.standAlone()
    End Sub

    Private Sub AddCalendar_Click(sender As System.Object, e As System.EventArgs) Handles AddCalendar.Click
        ' Y is -1 when the grid has no current cell.
        Dim indRow As Integer = (Me.AllCalendar.CurrentCellAddress.Y)
        If (indRow = -1) Then
            Exit Sub
        End If
        Dim rowSel As DataGridViewRow = Me.AllCalendar.CurrentRow
        Dim cellStyle As DataGridViewCellStyle = rowSel.Cells(0).Style
        ' Cell 0 holds the service id, and the same service cannot be added twice.
        If (checkService(rowSel.Cells(0).Value, Me.SelectCalendar)) Then
            MessBoxCard.ServiceAlreadySelected()
            Exit Sub
        End If
        Dim tabClRestr As DataTable
        ' Checks the overbooking limit for the row's class. If the returned table has rows, the
        ' date in column 1 of the first row is shown to the user.
        tabClRestr = SqlClClRelations.overBookingCardClassList(CStr(rowSel.Cells("IdCls").Value), Integer.Parse(CStr(rowSel.Cells("Overbooking").Value)))
        If (tabClRestr IsNot Nothing) Then
            If (tabClRestr.Rows.Count > 0) Then
                Dim dataEnd As String
                Dim overRow As DataRow = tabClRestr.Rows(0)
                dataEnd = overRow(1)
                MessBoxCard.viewDataOverbooking(dataEnd)
                overRow(1) = dataEnd
            End If
        End If
        checkRemoveService(rowSel.Cells(0).Value.ToString)
        Dim fields() As String
        ' The copied values are resized to SelectCalendar's column count: a shorter row is padded
        ' with Nothing and a longer one is cut. Then, by the header order, credit (5) is set to
        ' "0", CheckSector (6) to 15, and both readers (7, 8) and VCStart/VCStop (9, 10) are
        ' cleared.
        fields = ExtractData.getAllValueFromRow(rowSel)
        ReDim Preserve fields(Me.SelectCalendar.ColumnCount - 1)
        fields(6) = 15
        fields(7) = Nothing
        fields(8) = Nothing
        fields(5) = "0"
        fields(9) = Nothing
        fields(10) = Nothing
        Me.SelectCalendar.addRow(fields, False)
        ' The new row takes the style of the source row's first cell, so it keeps the same look.
        Me.SelectCalendar.Rows(Me.SelectCalendar.Rows.Count - 1).DefaultCellStyle = cellStyle
    End Sub

    Private Sub AddWizard_Click(sender As System.Object, e As System.EventArgs) Handles AddWizard.Click
        ' Replaces the selection with the default services. The end of validity is now plus
        ' getEndValidCard days: "30" gives thirty days from now. A non-numeric value makes
        ' Double.Parse throw.
        Me.SelectCalendar.dataSource = TabCardDefault.getSelectCalendar(Me.SelectCalendar.Columns)
        Me.CardWMessageTxt.Text = TabCardDefault.getWarningMessage
        Me.stopValidCard.Value = Now.AddDays(Double.Parse(TabCardDefault.getEndValidCard))
    End Sub

    Private Sub RemoveCalendar_Click(sender As System.Object, e As System.EventArgs) Handles RemoveCalendar.Click

        Dim indRow As Integer = (Me.SelectCalendar.CurrentCellAddress.Y)
        If (indRow = -1) Then
            Exit Sub
        End If
        ' The service id is saved before RemoveAt, because the cell is gone once the row is
        ' removed.
        remListServ.Add(Me.SelectCalendar.Rows(indRow).Cells("IdServ").Value.ToString)
        Me.SelectCalendar.Rows.RemoveAt(indRow)

    End Sub

    Private Sub dgvCard_Click(sender As System.Object, e As System.EventArgs) Handles Card_List.Click
        If (Me.Card_List.CurrentRow Is Nothing) Then
            Exit Sub
        End If
        Dim cardId As String
        ' Loads the services and credits of the clicked card. Only the first allCardString.Length
        ' values of the row are copied, and Array.Copy throws if the row has fewer values.
        cardId = Me.Card_List.CurrentRow.Cells(0).Value
        Me.SelectCalendar.dataSource = ShareSql.selectListServicesAndCreditByIdCard(cardId)
        Dim rowCard() As String
        rowCard = ExtractData.getAllValueFromRow(Me.Card_List.CurrentRow)
        Array.Copy(rowCard, allCardString, allCardString.Length)
        CardTabState = Formstate.ViewState
        logicCardList.loadDataLogic(CType(BgEvents.NoEvents, Integer), CType(Formstate.ViewState, Integer))

    End Sub

    Private Sub dgvService_Click(sender As System.Object, e As System.EventArgs) Handles SelectCalendar.Click
        If (Me.SelectCalendar.CurrentRow Is Nothing) Then
            Exit Sub
        End If
        Dim formSel As ConfigService
        formSel = ShareForms.ConfigService(False)
        ' The form gets the SelectCalendar grid itself, not a copy of the selected row.
        formSel.configService = Me.SelectCalendar
        formSel.Show()
    End Sub
End Class

''' <summary>
''' Holds one column name and its value. A new instance always starts with change set to True.
''' </summary>
Public Class ColumnValue

    Public col As String
    Public val As String
    Public change As Boolean

    Public Sub New(column As String, val As String)
        Me.col = column
        Me.val = val
        Me.change = True
    End Sub
End Class
