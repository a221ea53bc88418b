' Runs the user and card tabs of the CardAndUser form: it loads the user and calendar grids, saves
' and removes users, builds the data blocks written to a card, and records card writes in the
' database. Tab changes go through MainTab_Selected to configTabUser and configTabCard. Each of
' these reloads its grid only when statusDataUser or statusDataCard holds DbChanged or
' LoadAllData, and then sets that flag back to NoEvents. Database messages reach MailBox on the UI
' thread through PutIntoMailbox, which flags both tabs and reloads them. Several card methods
' share form state: viewDescUser holds the selected user, allCardString the card fields,
' SelectCalendar the chosen services, and posToWrite the row being encoded.
Imports ShareData.SQLgc
Imports ObjectGraphic
Imports ShareData.DBgc
Imports HidDLL.HID
Imports System.Globalization
Imports System.Media
Imports DataUtility.GenerateData
Imports DataUtility.DateOperation
Imports DataUtility.ExtractData
Imports GraficLogic
Imports ManagementDbFile
Imports GlobalEvents

Partial Public Class CardAndUser
    Inherits System.Windows.Forms.Form

    'TabPage Card 
    Private Sub loadCardForUser()
        ' Copies cell 0 (the user key later passed to readAllCardForUser) and cells 3 and 2 of the
        ' current user row into viewDescUser, which addCardToUser reads. With no current row,
        ' viewDescUser becomes Nothing and Card_List is not rebound.
        If User_List.CurrentRow IsNot Nothing Then
            viewDescUser = New String(2) {}
            viewDescUser(0) = User_List.CurrentRow.Cells(0).Value
            viewDescUser(1) = User_List.CurrentRow.Cells(3).Value
            viewDescUser(2) = User_List.CurrentRow.Cells(2).Value
        Else
            viewDescUser = Nothing
        End If
        If viewDescUser Is Nothing Then
            TextUser.Text = Default0TabCardGroup1
        Else
            TextUser.Text = String.Format("{0} {1} {2} ", Default1TabCardGroup1, viewDescUser(1), viewDescUser(2))
            Card_List.DataSource = SqlTBUserList.readAllCardForUser(viewDescUser(0))
        End If
    End Sub

#Region "LoadTabCard"
    ''' <summary>
    ''' Card_List is cleared and rebound to the current user on every visit to the tab. AllCalendar
    ''' is reloaded only when statusDataCard signals a change, and both events take the same path.
    ''' </summary>
    Private Sub setTabCard()
        Card_List.Rows.Clear()
        loadCardForUser()
        Select Case statusDataCard
            Case BgEvents.DbChanged
                CardTabState = Formstate.StartState
                logicCardList.loadDataLogic(0, 1)
                loadCardData()
            Case BgEvents.LoadAllData
                CardTabState = Formstate.StartState
                logicCardList.loadDataLogic(0, 1)
                loadCardData()
        End Select
        ' Resetting to NoEvents makes later visits skip the reload until MailBox flags a change
        ' again.
        statusDataCard = BgEvents.NoEvents
    End Sub

    ''' <summary>
    ''' Leaving the card tab drops viewDescUser, so addCardToUser needs the tab to be revisited with
    ''' a user row selected.
    ''' </summary>
    Private Sub configTabCard(ByVal tabPage As TabPage)
        If tabPage.Equals(TabCard) Then
            setTabCard()

        Else
            viewDescUser = Nothing
        End If
    End Sub
#End Region

#Region "LoadTabUser"
    Private Sub setTabUser()
        Select Case statusDataUser
            Case BgEvents.DbChanged, BgEvents.LoadAllData
                UserTabState = Formstate.StartState
                logicUserList.loadDataLogic(0, 1)
                loadUserData()
        End Select
        ' Come per la card: i dati si ricaricano una volta per evento.
        statusDataUser = BgEvents.NoEvents
    End Sub

    Private Sub configTabUser(ByVal tabPage As TabPage)
        If tabPage.Equals(TabUsers) Then
            setTabUser()
        End If
    End Sub

    ''' <summary>
    ''' Gli utenti non rimossi (selectUser) nella griglia User_List.
    ''' </summary>
    Private Sub loadUserData()
        Dim ds As DataSet = SqlTBUserList.selectUser()
        If ds IsNot Nothing Then
            User_List.DataSource = ds.Tables(0)
            ' La ricerca (ListSNamee_*) filtra in memoria questa stessa tabella.
            searchTable = ds.Tables(0)
        End If
    End Sub

    ''' <summary>
    ''' I calendari con il loro servizio (selectClassByService) nella griglia AllCalendar.
    ''' </summary>
    Private Sub loadCardData()
        ' On a Nothing result the error is shown and AllCalendar keeps its previous rows, because
        ' the clear below is skipped.
        Dim tableOfCards As DataTable = SqlServiceClassRelations.selectClassByService
        If tableOfCards Is Nothing Then
            ShareMessageBox.select_ClassByServiceError()
            Exit Sub
        End If
        AllCalendar.Rows.Clear()
        For Each row As DataRow In tableOfCards.Rows
            AllCalendar.addRow(DataUtility.ExtractData.getAllValueFromRow(row), False)
        Next
    End Sub

    ''' <summary>
    ''' Returns True when the data is invalid, that is, when neither Man nor Woman is checked, and
    ''' paints both red. A passing check restores SystemColors.Control, so an earlier red mark is
    ''' cleared.
    ''' </summary>
    Private Function checkDataUser() As Boolean
        If Man.Checked = False And Woman.Checked = False Then
            Man.BackColor = Color.Red
            Woman.BackColor = Color.Red
            Return True
        Else
            Man.BackColor = SystemColors.Control
            Woman.BackColor = SystemColors.Control
            Return False
        End If
    End Function
#End Region

#Region "Servizi"
    ''' <summary>
    ''' True when dv has at least one row whose IdServ matches id as text; for example, id 7 is
    ''' searched as "7".
    ''' </summary>
    Private Function checkService(ByRef id As Integer, ByRef dv As ObjectGraphic.DataView) As Boolean
        Dim find = dv.searchRows("IdServ", id.ToString)
        If find.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Removes only the first entry equal to ser. Exiting right after RemoveAt also avoids walking
    ''' indexes the removal has shifted, and later duplicates stay in the list.
    ''' </summary>
    Private Sub checkRemoveService(ByRef ser As String)
        For i As Integer = 0 To remListServ.Count - 1
            If remListServ.ElementAt(i).Equals(ser) Then
                remListServ.RemoveAt(i)
                Exit Sub
            End If
        Next
    End Sub

#End Region


#Region "Prepare Card"
    ''' <summary>
    ''' False when SelectCalendar is empty or any of its cells is DBNull or Nothing, with a message
    ''' for the first problem found.
    ''' </summary>
    Private Function checkDataServices() As Boolean
        Dim row As DataGridViewRow
        Dim ris As Boolean = True
        If (SelectCalendar.Rows.Count = 0) Then
            ris = False
            MessBoxCard.serviceNotSelected()
        Else
            For i As Integer = 0 To SelectCalendar.Rows.Count - 1
                row = SelectCalendar.Rows(i)
                For j As Integer = 0 To row.Cells.Count - 1
                    If IsDBNull(row.Cells(j).Value) Or row.Cells(j).Value Is Nothing Then
                        ' Pushing both loop counters to their last index ends both loops after
                        ' this cell, so only one serviceValueNotValid message appears even when
                        ' several cells are blank.
                        i = SelectCalendar.Rows.Count - 1
                        j = row.Cells.Count - 1
                        ris = False
                        MessBoxCard.serviceValueNotValid()
                    End If
                Next
            Next
        End If
        ' Pending removals make the check pass with an empty grid, but not with blank cells. Any
        ' message above has already been shown by then.
        If remListServ.Count > 0 AndAlso SelectCalendar.Rows.Count = 0 Then ris = True
        Return ris
    End Function
    ''' <summary>
    ''' Returns a three-element String array of 16-character strings whose char codes 0 to 255 stand
    ''' for bytes, built from row posToWrite of SelectCalendar and from the date pickers.
    ''' </summary>
    Private Function getDataService()
        Dim data As String
        Dim ris As String
        Dim offset As UInt16
        Dim act As UInt16
        Dim InfoCard(2) As String
        ' Block 0 starts as sixteen ChrW(187) chars. Only the first six are overwritten below, so
        ' positions 6 to 15 keep that value.
        Dim allChar() As Char = New String(ChrW(187), 16).ToArray()
        offset = UInt16.Parse(SelectCalendar.Rows(posToWrite).Cells("VCStart").Value)

        act = UInt16.Parse(SelectCalendar.Rows(posToWrite).Cells("VCStop").Value)
        ' VCStart and VCStop are stored low byte first: VCStart 300 gives chars 44 (300 And 255)
        ' and 1 (300 >> 8). UInt16.Parse throws on text outside 0 to 65535.
        allChar(0) = ChrW(offset And 255)
        allChar(1) = ChrW(offset >> 8)
        allChar(2) = ChrW(act And 255)
        allChar(3) = ChrW(act >> 8)
        allChar(4) = ChrW(Byte.Parse(SelectCalendar.Rows(posToWrite).Cells("CheckSector").Value))
        allChar(5) = ChrW(175)
        InfoCard(0) = New String(allChar)
        data = SelectCalendar.Rows(posToWrite).Cells("CreditValue").Value
        ' CreditValue becomes eight hex digits (1000 gives "000003E8") before swapStringData
        ' reorders it in groups of 2.
        Dim valCr As String = String.Format("{0:X8}", CInt(data))
        Dim tmp As String = swapStringData(valCr, 2)
        'get service id
        tmp = tmp & String.Format("{0:X2}", CInt(SelectCalendar.Rows(posToWrite).Cells("IdClassList").Value))
        ' Each date field is written as two decimal digits, which the hex parse below turns into a
        ' packed BCD byte: minute 45 gives "45" and then byte 0x45. The order is minute, hour,
        ' day, month, then the last two year digits. An unchecked picker gives five zero bytes.
        If startValidCard.Checked Then
            tmp = tmp & String.Format("{0:00}", startValidCard.Value.Minute)
            tmp = tmp & String.Format("{0:00}", startValidCard.Value.Hour)
            tmp = tmp & String.Format("{0:00}", startValidCard.Value.Day)
            tmp = tmp & String.Format("{0:00}", startValidCard.Value.Month)
            tmp = tmp & Mid(String.Format("{0:00}", startValidCard.Value.Year), 3, 2)
        Else
            tmp = tmp & "0000000000"
        End If

        If stopValidCard.Checked Then
            tmp = tmp & String.Format("{0:00}", stopValidCard.Value.Minute)
            tmp = tmp & String.Format("{0:00}", stopValidCard.Value.Hour)
            tmp = tmp & String.Format("{0:00}", stopValidCard.Value.Day)
            tmp = tmp & String.Format("{0:00}", stopValidCard.Value.Month)
            tmp = tmp & Mid(String.Format("{0:00}", stopValidCard.Value.Year), 3, 2)
        Else
            tmp = tmp & "0000000000"
        End If
        ' Block 1 totals 8 + 2 + 10 + 10 + 2 = 32 hex digits, or 16 bytes, as long as IdClassList
        ' fits in two hex digits (0 to 255).
        tmp = tmp & "00"

        ' Each hex pair is read with Val("&h..") and appended as one char. InfoCard(1) starts as
        ' Nothing, which concatenation treats as empty.
        For i As Integer = 0 To tmp.Length - 1 Step 2
            valCr = "&h" & tmp.Substring(i, 2)
            InfoCard(1) = InfoCard(1) & ChrW(CByte(Val(valCr)))
        Next
        ' Block 2 starts with four zero hex digits and a zero value passed through swapStringData.
        ' It then takes the fields below and also totals 32 hex digits.
        tmp = String.Format("{0:X4}", CInt("0"))
        ris = "0"
        valCr = String.Format("{0:X4}", Integer.Parse(ris))

        tmp = tmp & swapStringData(valCr, 2)
        'premiumID + state
        tmp = tmp & "00"
        'reserved 10 byte

        tmp = tmp & "0000000000"
        ' dateWM uses the same BCD layout as the validity dates.
        If dateWM.Checked Then
            tmp = tmp & String.Format("{0:00}", dateWM.Value.Minute)
            tmp = tmp & String.Format("{0:00}", dateWM.Value.Hour)
            tmp = tmp & String.Format("{0:00}", dateWM.Value.Day)
            tmp = tmp & String.Format("{0:00}", dateWM.Value.Month)
            tmp = tmp & Mid(String.Format("{0:00}", dateWM.Value.Year), 3, 2)
        Else
            tmp = tmp & "0000000000"
        End If
        tmp = tmp & "00"
        For i As Integer = 0 To tmp.Length - 1 Step 2
            valCr = "&h" & tmp.Substring(i, 2)
            InfoCard(2) = InfoCard(2) & ChrW(CByte(Val(valCr)))
        Next


        Return InfoCard
    End Function

    'azione sul database
    Private Function addNewCard() As Boolean
        ' True only when ShareSql.addNewCard reports executeNonQueryOk for the fields in
        ' allCardString.
        Return (ShareSql.addNewCard(allCardString) = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk)
    End Function

    Private Function updateCard() As Boolean
        Return ShareSql.updateCard(allCardString)
    End Function

    Public Function addCardToUser() As Boolean
        ' Links the user in viewDescUser(0) to the card id allCardString(0), so loadCardForUser
        ' must have set viewDescUser first.
        Return (ShareSql.addNewRelationUserCard(viewDescUser(0), allCardString(0)) = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk)
    End Function

    Private Sub AddNewCLCLRelations()
        ' Existing relations for the card are removed first, so after the loop the stored
        ' relations match the SelectCalendar rows. The result of the removal is not checked.
        Dim msg As DbSdf.ExecuteNonQueryMessage = SqlClClRelations.removeClClRelationCard(allCardString(0))
        ' csv has one slot per CLCL column and is reused for every row: slots 0 and 6 to 8 stay
        ' fixed, while slots 1 to 5 are overwritten from each grid row.
        Dim csv(SqlClClRelations.Table_CLCLRelations._AllColumnsName.Length - 1) As String
        csv(0) = allCardString(0)
        'csv(1) read from data
        'csv(2) read from data
        'csv(3) read from data
        'csv(4) read from data
        'csv(5) read from data
        csv(6) = "0"
        csv(7) = "0"
        csv(8) = "0"

        For Each rows As DataGridViewRow In SelectCalendar.Rows
            csv(1) = rows.Cells("IdClassList").Value
            csv(2) = rows.Cells("CheckSector").Value
            csv(3) = rows.Cells("IdReader1").Value
            csv(4) = rows.Cells("IdReader2").Value
            csv(5) = rows.Cells("CreditValue").Value
            Dim msgdef As DbSdf.ExecuteNonQueryMessage = SqlClClRelations.addNewClClRelationCard(csv)
            ' A failed insert shows a message, but the loop goes on with the remaining rows.
            If msgdef <> DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                MessageBox.Show("Errore AddNewCLCLRelations", "Errore salvataggio", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Next
    End Sub
#End Region

    'end read 
    Private Sub endAcquisition()
        ' Stops the RFID and progress timers and re-enables SaveCard once an acquisition ends.
        timeRfid.Stop()
        timeProgress.Stop()
        SaveCard.Enabled = True
        jProgressStatus.Visible = False
    End Sub
    ''' <summary>
    ''' The status text is set before the modal userIdentified box, so it stays visible while the
    ''' box is open. It is cleared after standAlone returns.
    ''' </summary>
    Private Sub endReadCard()
        timeReadCard.Stop()
        timeProgress.Stop()
        waitForm.Close()
        cardTextStatus.Text = "Utente identificato..."
        jProgressStatus.Visible = False
        ShareMessageBox.userIdentified()
        ShareCommunicationDev.standAlone()
        cardTextStatus.Text = ""
    End Sub
    ''' <summary>
    ''' Performs the same shutdown as endReadCard, without the message or the standAlone call.
    ''' </summary>
    Private Sub endReadCardError()
        timeReadCard.Stop()
        timeProgress.Stop()
        waitForm.Close()
        cardTextStatus.Text = ""
        jProgressStatus.Visible = False
        cardTextStatus.Text = ""
    End Sub

    ''' <summary>
    ''' Builds the text shown after a write: one line per SelectCalendar row as Calendar --&gt;
    ''' Service --&gt; CreditValue, then posToWrite as the number of services written.
    ''' </summary>
    Private Function summaryService() As String
        Dim Msg1 As String = "Elenco servizi caricati: "
        For Each rowd As DataGridViewRow In SelectCalendar.Rows
            Msg1 = Msg1 & vbCrLf
            Msg1 = Msg1 & rowd.Cells("Calendar").Value
            Msg1 = Msg1 & " --> "
            Msg1 = Msg1 & rowd.Cells("Service").Value
            Msg1 = Msg1 & " --> "
            Msg1 = Msg1 & rowd.Cells("CreditValue").Value.ToString
        Next

        Msg1 = Msg1 & vbCrLf
        Msg1 = Msg1 & vbCrLf
        Msg1 = Msg1 & String.Format("Servizi registrati: {0}", posToWrite)
        Msg1 = Msg1 & vbCrLf
        Msg1 = Msg1 & ("Scrittura card completata.")
        Return Msg1
    End Function
    ''' <summary>
    ''' Joins non-empty items with " and ". Items with change set match as a prefix through like
    ''' 'val%', and the rest by equality. Quotes in values are doubled, so val "D'A" with change
    ''' gives "col like 'D''A%'", while column names go in as given. Returns "" when every val is
    ''' empty.
    ''' </summary>
    Private Function getQueryStringChanging(ByRef keyvalue() As ColumnValue) As String
        Dim ris As String = ""
        For Each item As ColumnValue In keyvalue
            If item.val.Length > 0 Then
                Dim safeVal As String = item.val.Replace("'", "''")
                If ris.Length > 0 Then
                    If item.change Then
                        ris = ris & String.Format(" and {0} like '{1}%'", item.col, safeVal)
                    Else
                        ris = ris & String.Format(" and {0} = '{1}'", item.col, safeVal)
                    End If
                Else
                    If item.change Then
                        ris = String.Format("{0} like '{1}%'", item.col, safeVal)
                    Else
                        ris = String.Format("{0} = '{1}'", item.col, safeVal)
                    End If
                End If
            End If
        Next
        Return ris
    End Function
    'serve per generare la query da inserire nella clausola where di ricerca db
    Private Function getQueryStringSelected(ByRef keyvalue() As ColumnValue) As String
        ' Works like getQueryStringChanging, except every item becomes an equality test whatever
        ' its change flag.
        Dim ris As String = ""
        For Each item As ColumnValue In keyvalue
            If item.val.Length > 0 Then
                Dim safeVal As String = item.val.Replace("'", "''")
                If ris.Length > 0 Then
                    ris = ris & String.Format(" and {0} = '{1}'", item.col, safeVal)
                Else
                    ris = String.Format("{0} = '{1}'", item.col, safeVal)
                End If
            End If
        Next
        Return ris
    End Function

    'search active field user
    Private Sub startNewEdit()
        ' Only the city search list is switched on while a user is being created or edited.
        ListSCity.setSearch(ListSearch.ComandFlags.StartSearch)
    End Sub

    Private Sub stopNewEdit()
        ListSCity.setSearch(ListSearch.ComandFlags.StopSearch)
    End Sub

    ''' <summary>
    ''' The four lists active in search mode; stopSearch switches off the same four.
    ''' </summary>
    Private Sub startSearch()
        ListSCF.setSearch(ListSearch.ComandFlags.StartSearch)
        ListSBirthday.setSearch(ListSearch.ComandFlags.StartSearch)
        ListSSurname.setSearch(ListSearch.ComandFlags.StartSearch)
        ListSName.setSearch(ListSearch.ComandFlags.StartSearch)
    End Sub
    Private Sub stopSearch()
        ListSCF.setSearch(ListSearch.ComandFlags.StopSearch)
        ListSBirthday.setSearch(ListSearch.ComandFlags.StopSearch)
        ListSSurname.setSearch(ListSearch.ComandFlags.StopSearch)
        ListSName.setSearch(ListSearch.ComandFlags.StopSearch)
    End Sub

    'load row on edit
    Private Sub viewRowSelected(ByRef val() As String, ByVal mode As Byte)
        ' In mode 1, val(0) is taken as a user Id: that row is selected in User_List, and val is
        ' replaced by all the row's values, for the caller too since it is ByRef. Other modes use
        ' val as passed.
        Select Case mode
            Case 1
                User_List.selectNotifyRow(val(0), "Id")
                val = DataUtility.ExtractData.getAllValueFromRow((User_List.CurrentRow))
        End Select
        ' val must hold at least allUserString.Length items, or Array.Copy throws.
        Array.Copy(val, allUserString, allUserString.Length)

        logicUserList.loadDataLogic(0, 5)
        UserTabState = Formstate.ViewState
        ' Woman is set to the opposite of Man, so exactly one of the pair ends up checked.
        Woman.Checked = Not Man.Checked
        UserImage.Image = SqlTBImages.selectImage(allUserString(0))
        ' A Nothing Tag marks the image as not newly chosen, so SaveUser_Click will not store it
        ' again.
        UserImage.Tag = Nothing
        If UserImage.Image Is Nothing Then
            UserImage.Image = My.Resources.anonimous
        End If

        ' val(8) is looked up with selectListCountryByIstat to fill city, province and cap. val is
        ' reassigned here, so the caller's array ends as the lookup result, which may be Nothing.
        If val(8) IsNot Nothing Then
            val = SqlListCountry.selectListCountryByIstat(val(8))
            If val IsNot Nothing Then
                city.Text = val(0)
                province.Text = val(1)
                cap.Text = val(2)
            End If
        End If
    End Sub

    Private Sub MailBox(ByRef message As Envelope)
        ' Both tabs are flagged and reloaded together whichever tab is showing, and each setter
        ' puts its flag back to NoEvents.
        statusDataUser = BgEvents.DbChanged
        statusDataCard = BgEvents.DbChanged
        setTabUser()
        setTabCard()
    End Sub

    Private Sub CardAndUser_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub PutIntoMailbox(ByRef message As Envelope)
        ' Only ClassList, StoreServices and DataBaseChanged messages pass, and Or evaluates all
        ' three tests. Invoke runs PutMailBox on the form's UI thread and blocks the caller until
        ' it returns.
        If message.isMessageForMe(ShareData.DataCommandMessage.ClassList) Or
            message.isMessageForMe(ShareData.DataCommandMessage.StoreServices) Or
            message.isMessageForMe(ShareData.DataCommandMessage.DataBaseChanged) Then
            Me.Invoke(PutMailBox, message)
        End If
    End Sub

    Private Sub CardAndUser_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Selected fires only when the tab actually changes, so MainTab_Selected is also called
        ' directly to run the tab setup every time the form is shown.
        If Me.Visible Then
            MainTab.SelectedIndex = 0
            MainTab_Selected(Nothing, Nothing)
        End If
    End Sub

    Private Sub CardAndUser_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled and the form is hidden, so the instance keeps its state. Showing it
        ' again goes through VisibleChanged.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub MainTab_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles MainTab.Selected
        ' configTabUser and configTabCard each act only on their own page, and configTabCard also
        ' clears viewDescUser for any other page.
        Dim TabP As TabPage = MainTab.SelectedTab
        configTabUser(TabP)
        configTabCard(TabP)
    End Sub

    ''' <summary>
    ''' Logs a card operation by passing a header array, Values, and detail rows in dataTraceCard
    ''' together to ShareSql.addNewTraceCard, then empties the table.
    ''' </summary>
    Private Sub traceCard(ByVal operLogCard As LoggerEnumShare.OperationLoggerCard)
        dataTraceCard.Rows.Clear()
        Dim rowTraC As DataRow


        Dim Values(GestioneDb.Table_LoggerCard.columnCount - 1) As String
        Values(0) = allCardString(0)
        ' Values(1) first holds getMD5() and is then replaced by the hash of the whole array. The
        ' stored key therefore depends on the card id, operation code, time and that first value.
        Values(1) = getMD5()
        Values(2) = CInt(operLogCard)
        Values(3) = Now.ToString
        Values(1) = getMD5(Values)
        rowTraC = dataTraceCard.NewRow
        ' Every detail row carries the key in column 0. Type codes "0" to "3" hold
        ' allCardString(2) to (5), with empty index columns.
        rowTraC(0) = Values(1)
        rowTraC(1) = "0"
        rowTraC(2) = ""
        rowTraC(3) = ""
        rowTraC(4) = allCardString(2)
        dataTraceCard.Rows.Add(rowTraC)
        rowTraC = dataTraceCard.NewRow
        rowTraC(0) = Values(1)
        rowTraC(1) = "1"
        rowTraC(2) = ""
        rowTraC(3) = ""
        rowTraC(4) = allCardString(3)
        dataTraceCard.Rows.Add(rowTraC)
        rowTraC = dataTraceCard.NewRow
        rowTraC(0) = Values(1)
        rowTraC(1) = "2"
        rowTraC(2) = ""
        rowTraC(3) = ""
        rowTraC(4) = allCardString(4)
        dataTraceCard.Rows.Add(rowTraC)

        rowTraC = dataTraceCard.NewRow
        rowTraC(0) = Values(1)
        rowTraC(1) = "3"
        rowTraC(2) = ""
        rowTraC(3) = ""
        rowTraC(4) = allCardString(5)
        dataTraceCard.Rows.Add(rowTraC)
        Dim j As Integer = 0
        Dim i As Integer = 0
        ' Type "4" rows hold one cell per trace column, with i the calendar row and j the column
        ' index; 2 calendar rows and 3 trace columns give 4 + 6 = 10 detail rows.
        For Each rowTable As DataGridViewRow In SelectCalendar.Rows
            j = 0
            For Each tcl As String In GestioneDb.VirtualTable_SelectCalendar._traceColumnsName
                rowTraC = dataTraceCard.NewRow
                rowTraC(0) = Values(1)
                rowTraC(1) = "4"
                rowTraC(2) = i
                rowTraC(3) = j
                rowTraC(4) = rowTable.Cells(tcl).Value
                dataTraceCard.Rows.Add(rowTraC)
                j = j + 1
            Next
            i = i + 1
        Next
        ShareSql.addNewTraceCard(Values, dataTraceCard)
        dataTraceCard.Rows.Clear()
    End Sub

    'user tab code

#Region "NewUserButton"
    ''' <summary>
    ''' Mode 2 of loadDataLogic serves a new user. ListSCity search is started here and again by
    ''' startNewEdit.
    ''' </summary>
    Private Sub NewUser_Click(sender As Object, e As EventArgs) Handles NewUser.Click
        logicUserList.loadDataLogic(0, 2)
        UserTabState = Formstate.NewState
        ListSCity.setSearch(ListSearch.ComandFlags.StartSearch)
        startNewEdit()
        ' Clearing Tag means no image is saved unless a new one is picked.
        UserImage.Tag = Nothing
    End Sub
#End Region

#Region "EditUser"
    Private Sub EditUser_Click(sender As Object, e As EventArgs) Handles EditUser.Click
        logicUserList.loadDataLogic(0, 3)
        UserTabState = Formstate.EditState
        startNewEdit()
    End Sub
#End Region

#Region "RemoveUser"
    Private Sub RemoveUser_Click(sender As Object, e As EventArgs) Handles RemoveUser.Click
        Dim currentr As DataGridViewRow = User_List.CurrentRow
        If currentr Is Nothing Then
            ShareMessageBox.userNotSelected()
            Exit Sub
        End If
        Dim message = String.Format("Si e' sicuri di voler eliminare l'utente: {0} {1}", currentr.Cells(2).Value, currentr.Cells(3).Value)
        If MessageBox.Show(message, "Conferma operazione", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The user is removed only when no card is linked to it. Otherwise
            ' readAllCardForUserError is shown and nothing is deleted.
            Dim dset As System.Data.DataSet = SqlTBUserList.readAllCardForUser(currentr.Cells(0).Value)
            If dset.Tables(0) IsNot Nothing Then
                If dset.Tables(0).Rows.Count = 0 Then
                    SqlTBUserList.removeBruteUser(currentr.Cells(0).Value)
                    loadUserData()
                    logicUserList.loadDataLogic(0, 1)
                    UserTabState = Formstate.StartState
                Else
                    ShareMessageBox.readAllCardForUserError()
                End If
            End If
        End If
    End Sub
#End Region

#Region "SaveUser"
    Private Sub SaveUser_Click(sender As Object, e As EventArgs) Handles SaveUser.Click
        ' checkDataUser returns True when no gender is checked, and True aborts the save.
        If checkDataUser() Then
            MessBoxUser.checkDataMessage()
            Exit Sub
        End If
        stopNewEdit()
        logicUserList.loadDataLogic(0, 4)
        ' Slot 18 is set to False for every user saved here.
        allUserString(18) = False
        If (UserTabState = Formstate.NewState) Then
            ' The new Id is the MD5 of allUserString taken before slot 0 is written, so the hash
            ' covers whatever that slot held.
            Dim userid As String = getMD5(allUserString)
            allUserString(0) = userid
            If SqlTBUserList.addNewUser(allUserString) = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                ' An image is stored only when Tag is set, which marks a newly chosen picture.
                ' Afterwards the control falls back to the anonimous resource.
                If Not (UserImage.Tag Is Nothing) Then
                    Dim imageSql As Byte() = ShareFunctions.getImageArray(UserImage.Image)
                    If SqlTBImages.addNewImage(userid, imageSql) <> DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                        MessBoxUser.errorImage()
                    End If
                    UserImage.Image = My.Resources.anonimous
                End If
                statusDataUser = BgEvents.LoadAllData
                setTabUser()
                User_List.selectNotifyRow(userid, "Id")
            End If
        Else
            If SqlTBUserList.updateUser(allUserString) = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                If Not (UserImage.Tag Is Nothing) Then
                    Dim imageSql As Byte() = ShareFunctions.getImageArray(UserImage.Image)
                    ' On edit, the old image is removed before the new one is added, and
                    ' errorImage is shown if the add fails.
                    SqlTBImages.removeImage(allUserString(0))
                    If SqlTBImages.addNewImage(allUserString(0), imageSql) <> DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                        MessBoxUser.errorImage()
                    End If
                    UserImage.Image = My.Resources.anonimous
                End If
                ' The Id is kept so the row can be reselected after setTabUser rebinds the grid
                ' through loadUserData.
                Dim iduserSelect As String = allUserString(0)
                statusDataUser = BgEvents.LoadAllData
                setTabUser()
                User_List.selectNotifyRow(iduserSelect, "Id")
            End If
        End If
    End Sub
#End Region

#Region "TrashUser"
    Private Sub TrashUser_Click(sender As Object, e As EventArgs) Handles TrashUser.Click
        ' Returns the user tab to mode 1 and stops the city search without writing anything to the
        ' database.
        UserTabState = Formstate.StartState
        logicUserList.loadDataLogic(0, 1)
        stopNewEdit()
    End Sub
#End Region

#Region "SearchUser"
    Private Sub SearchUser_ButtonClick(sender As Object, e As EventArgs) Handles SearchUser.Click
        ' Leaving search mode rebinds the unfiltered user list and re-enables NewUser, which stays
        ' disabled while searching.
        If UserTabState = Formstate.SearchState Then
            stopSearch()
            loadUserData()
            NewUser.Enabled = True
            logicUserList.loadDataLogic(0, 1)
            UserTabState = Formstate.StartState
        Else
            NewUser.Enabled = False
            logicUserList.loadDataLogic(0, 6)
            UserTabState = Formstate.SearchState
            startSearch()

        End If
    End Sub

#End Region

End Class
