' Event handlers for a setup form with tabs for calendars, time ranges, readers, services and
' reader message texts. Each tab works the same way. A WorksProperty object moves the tab's
' controls between numbered states. A support array (calendarSupport, rangeTimeSupport,
' storeReaderData, storeServiceData, storeTxtMessage) carries field values between the controls
' and the Sql helper calls. A FormsState field records whether a New or Edit is pending, so Save
' knows whether to insert or update. Data is reloaded lazily: a statusData flag is set, and the
' matching set routine refills the lists when its tab is shown, then clears the flag. Successful
' saves post an Envelope through ShareData.PostMan, and incoming DataBaseChanged envelopes mark
' every tab for reload.
Imports GraficLogic
Imports ObjectGraphic
Imports GlobalEvents
Imports H680Protocol
Imports DataUtility
Imports Reports
Imports ManagementDbFile

Partial Public Class OnlySetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets the Handles clauses bind to these controls. Tab_Calendar is also compared
    ''' with the page passed to configTabCalendar to decide when calendar data is refreshed.
    ''' </summary>
    Public WithEvents Tab_Calendar As TabPage
    ''' <summary>
    ''' Column 0 of the ManDataRow returned by CurrentRow is the calendar id, used by removal and by
    ''' the double-click load.
    ''' </summary>
    Public WithEvents ClassListDV As ManagementDataGridView
    Protected WithEvents ServiceList As ComboBox


    ''' <summary>
    ''' Starts a new calendar: the time range picker is enabled, the calendar controls go to state 3
    ''' and the service choice is cleared, so a new calendar begins with no service. NewState makes
    ''' ClassListSave_Click insert.
    ''' </summary>
    Private Sub ClassListNew_Click(sender As Object, e As EventArgs) Handles ClassListNew.Click
        RTimeSelect.Enabled = True
        logisticsTabCalendar.loadDataLogic(0, 3)
        ServiceList.SelectedIndex = -1
        statusClassList = FormsState.NewState
    End Sub

    ''' <summary>
    ''' Same as New but with state 4 and EditState, so the save updates the calendar whose values
    ''' are in calendarSupport, filled by DGV_Summ_Class_DoubleClick.
    ''' </summary>
    Private Sub ClassListEdit_Click(sender As Object, e As EventArgs) Handles ClassListEdit.Click
        RTimeSelect.Enabled = True
        logisticsTabCalendar.loadDataLogic(0, 4)
        statusClassList = FormsState.EditState
    End Sub

    Private Sub ClassListRemove_Click(sender As Object, e As EventArgs) Handles ClassListRemove.Click
        Dim verifyData As DataTable
        Dim currentRowData As ManDataRow
        Dim targetId As String

        Dim messToShow As String
        Dim report As ReportTable = ShareForms.ReportTable(False)

        currentRowData = ClassListDV.CurrentRow
        ' DirectCast throws if the id value in the row is not already a String.
        targetId = DirectCast(currentRowData.ItemArray(0), String)
        verifyData = ShareSql.checkBetweenClassUser(targetId)

        ' A calendar still linked to users is not removed: when checkBetweenClassUser returns
        ' rows, the user may view them in a report, and the handler returns whatever the answer.
        If verifyData IsNot Nothing Then
            If verifyData.Rows.Count > 0 Then

                messToShow = String.Format("Sono presenti utenti associati al calendario{0}{1}", Chr(13), Chr(10))
                messToShow &= "si vuole visualizzare il report degli utenti ?"
                If MessageBox.Show(messToShow, "Controllo utenti", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                    report.dataSource = verifyData
                    report.headerReport = "Elenco utenti aggiornamento card"

                    ' The report opens as an MDI child of the main form, centered on screen.
                    report.MdiParent = ShareData.mainForm
                    report.StartPosition = FormStartPosition.CenterScreen
                    report.Show()
                End If

                Return

            End If
        End If
        messToShow = "Si e' sicuri di voler rimuovere il calendario selezionato ?"
        If MessageBox.Show(messToShow, "Conferma rimozione calendario", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

            ' Links go before the calendar row: first its time range associations, then its
            ' service relation, then the ClassList row itself.
            ShareSql.remove_AssociationRulesRangeTime(targetId)
            SqlServiceClassRelations.removeSerClassRelations(targetId)
            SqlTBClassList.remove_ClassList(targetId)
            ' Flagging the data makes configTabCalendar reload the grid, allCalendar and both
            ' lists at once, because Tab_Calendar is the page passed in.
            statusDataCalendar = BgEvents.UpdateData
            configTabCalendar(Tab_Calendar)
            ' A ClassList envelope naming this tab page is loaded into PostMan and then delivered,
            ' so other listeners learn of the removal.
            Dim bgi As New Envelope(Nothing, Me.GetType, ShareData.DataCommandMessage.ClassList, Nothing)
            bgi.loadObjectNames(New String() {Tab_Calendar.Name})
            ShareData.PostMan.loadEnvelope(bgi)
            ShareData.PostMan.deliveryLetters()
            messToShow = "Si richiede un aggiornamento immediato della configurazione dei lettori!"
            MessageBox.Show(messToShow, "Aggiornamento lettori!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


    End Sub

    Private Sub ClassListSave_Click(sender As Object, e As EventArgs) Handles ClassListSave.Click
        Dim res As DialogResult
        Dim messageShow As String

        ' State 5 is applied first, before the time range check and before calendarSupport is
        ' written to the database.
        logisticsTabCalendar.loadDataLogic(0, 5)

        ' A calendar needs at least one time range in RTimeAss. With none, the save stops and the
        ' form stays in its New or Edit state.
        If RTimeAss.RowCount = 0 Then
            messageShow = "Prima di procedere nel salvataggio aggiungere almeno una fascia oraria"
            Dim res1 As DialogResult
            res1 = MessageBox.Show(messageShow, "Selezione mancante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If statusClassList = FormsState.NewState Then
            Dim ok As Boolean
            Dim index As Integer
            Dim found As Boolean = False

            ' A service is optional for a new calendar; the user only has to confirm saving
            ' without one.
            If ServiceList.SelectedItem Is Nothing Then
                messageShow = "Non e' presente l'associazione con un servizio. Continuare con la procedura di salvataggio ?"
                res = MessageBox.Show(messageShow, "Selezione mancante", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If res = Windows.Forms.DialogResult.No Then
                    Return
                End If
            End If
            ' The new id is the first position whose row Id differs from the position, which is
            ' the lowest free number when allCalendar is ordered by Id. Example: Ids 0, 1, 3 stop
            ' at index 2, so the new id is "2". Ids 0, 1, 2 run off the end and give "3". An empty
            ' table gives "0".
            index = 0
            While (index < allCalendar.Rows.Count) And Not found
                If index.ToString <> allCalendar.Rows(index)("Id") Then
                    found = True

                Else
                    index += 1
                End If
            End While

            ' Slot 0 of calendarSupport is the id that addNewClassList stores and that the service
            ' relation below reuses.
            calendarSupport(0) = index.ToString

            ok = SqlTBClassList.addNewClassList(calendarSupport)
            If ok Then
                Dim ListRuleTime As New List(Of String)
                Dim newRW As DataGridViewRow
                Dim dp As ListComboBoxView
                Dim sidCl As String

                ' Cell 0 of each RTimeAss row is the time range id, following the idDesc column
                ' layout set in the constructor.
                For Each newRW In RTimeAss.Rows
                    ListRuleTime.Add(CStr(newRW.Cells(0).Value))
                Next
                sidCl = index.ToString
                ' Time ranges are linked only after addNewClassList succeeds, under the same id as
                ' the calendar row.
                ok = ShareSql.add_AssociationRulesRangeTime(sidCl, ListRuleTime.ToArray)
                dp = DirectCast(ServiceList.SelectedItem, ListComboBoxView)
                If dp IsNot Nothing Then
                    ' Column 0 of the service's DataRow is its id.
                    Dim idS As String = DirectCast(dp.getObject, DataRow)(0).ToString
                    ok = SqlServiceClassRelations.newSerClassRelations(calendarSupport(0), idS)
                End If

                ' Back to the start: picker disabled, controls in state 2, no pending New or Edit.
                ' The calendar data is flagged so setTabCalendar reloads it straight away.
                RTimeSelect.Enabled = False
                logisticsTabCalendar.loadDataLogic(0, 2)
                statusClassList = FormsState.StartState
                statusDataCalendar = BgEvents.UpdateData
                setTabCalendar()
                Dim bgi As New Envelope(Nothing, Me.GetType, ShareData.DataCommandMessage.ClassList, Nothing)
                bgi.loadObjectNames(New String() {Tab_Calendar.Name})
                ShareData.PostMan.loadEnvelope(bgi)
                ShareData.PostMan.deliveryLetters()
                ShareForms.TaskDone(True, Me)
            Else
                MessageBox.Show("Errore nei dati immessi", "Errore di inserimento", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        ElseIf statusClassList = FormsState.EditState Then
            Dim ok As Boolean
            Dim idlettore As String

            ' In edit mode the id is calendarSupport(0), filled when the calendar was opened from
            ' the summary grid.
            idlettore = calendarSupport(0)
            If ServiceList.SelectedItem Is Nothing Then
                messageShow = "Non e' presente l'associazione con un lettore. Continuare con la procedura di aggiornamento ?"
                res = MessageBox.Show(messageShow, "Selezione mancante", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If res = Windows.Forms.DialogResult.No Then
                    Return
                End If
            Else
                Dim spp As DataRow
                Dim idrsp As Integer
                spp = DirectCast(DirectCast(ServiceList.SelectedItem, ListComboBoxView).getObject, DataRow)
                idrsp = CInt(spp("Id"))
                ' The class's relations are replaced, so a calendar saved without a service gets one.
                SqlServiceClassRelations.removeSerClassRelations(idlettore)
                ok = SqlServiceClassRelations.newSerClassRelations(idlettore, idrsp.ToString)

            End If
            ' Only the result of updateClassList decides whether the links are rewritten; the
            ' value from newSerClassRelations above is overwritten.
            ok = SqlTBClassList.updateClassList(calendarSupport)
            If ok Then
                Dim ListRuleTime As New List(Of String)
                Dim newRW As DataGridViewRow

                ' The calendar's time ranges are replaced as a whole. Every existing link is
                ' removed, then one link is added per grid row, so rows dropped from the grid
                ' disappear from the database.
                ShareSql.remove_AssociationRulesRangeTime(calendarSupport(0))

                For Each newRW In RTimeAss.Rows
                    ListRuleTime.Add(CStr(newRW.Cells(0).Value))
                Next

                ok = ShareSql.add_AssociationRulesRangeTime(calendarSupport(0), ListRuleTime.ToArray)

                RTimeSelect.Enabled = False
                logisticsTabCalendar.loadDataLogic(0, 2)
                statusClassList = FormsState.StartState
                statusDataCalendar = BgEvents.UpdateData
                setTabCalendar()
                Dim bgi As New Envelope(Nothing, Me.GetType, ShareData.DataCommandMessage.ClassList, Nothing)
                bgi.loadObjectNames(New String() {Tab_Calendar.Name})
                ShareData.PostMan.loadEnvelope(bgi)
                ShareData.PostMan.deliveryLetters()
                ShareForms.TaskDone(True, Me)

            End If
        End If
    End Sub

    ''' <summary>
    ''' While editing, each change of the service choice is written at once: the calendar's relation
    ''' is removed and recreated for the chosen service, whose id is column 0 of its DataRow. This
    ''' also runs when code sets ServiceList.SelectedIndex. Outside EditState nothing is written.
    ''' </summary>
    Private Sub ReaderList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ServiceList.SelectedIndexChanged
        If statusClassList = FormsState.EditState Then
            Dim ok As Boolean
            Dim newL As ListComboBoxView
            newL = DirectCast(ServiceList.SelectedItem, ListComboBoxView)
            SqlServiceClassRelations.removeSerClassRelations(calendarSupport(0))
            ok = SqlServiceClassRelations.newSerClassRelations(calendarSupport(0), DirectCast(newL.getObject, DataRow)(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Cancels New or Edit without writing: the picker is disabled and the controls return to state
    ''' 2.
    ''' </summary>
    Private Sub ClassListTrash_Click(sender As Object, e As EventArgs) Handles ClassListTrash.Click
        RTimeSelect.Enabled = False
        logisticsTabCalendar.loadDataLogic(0, 2)
        statusClassList = FormsState.StartState
    End Sub

    Private Sub ClassListART_Click(sender As Object, e As EventArgs) Handles ClassListART.Click
        Dim newRW As DataGridViewRow
        Dim singleElement As ConfigDataTime
        ' At most 8 time ranges per calendar; the button refuses a ninth.
        If RTimeAss.Rows.Count = 8 Then
            MessageBox.Show("Raggiunto limite di fasce orarie associabili al singolo calendario.", "Massimo numero raggiunto", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Nothing selected in the picker means nothing to add.
        singleElement = RTimeSelect._getDataSelected
        If singleElement Is Nothing Then
            Return
        End If


        ' A time range is refused if any grid row already holds its id in cell 0.
        For Each newRW In RTimeAss.Rows
            If newRW.Cells(0).Value = singleElement._data(0) Then
                MessageBox.Show("Associazione gia' presente", "Errore associazione", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
        Next
        ' The selected range's _data values become one new grid row, in the column order set in
        ' the constructor.
        RTimeAss.addRow(singleElement._data, True)
    End Sub

    Private Sub ClassListRRT_Click(sender As Object, e As EventArgs) Handles ClassListRRT.Click
        ' CurrentCellAddress.Y is -1 when the grid has no current cell, so nothing is removed
        ' then. The removal affects only the grid until the calendar is saved.
        If RTimeAss.CurrentCellAddress.Y >= 0 Then
            RTimeAss.Rows.RemoveAt(RTimeAss.CurrentCellAddress.Y)
        End If
    End Sub

    Private Sub CLassListClose_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Opens the double-clicked calendar. Its row values are copied into calendarSupport and the
    ''' controls are shown in state 6. The linked service is selected in ServiceList, and its time
    ''' ranges are loaded into RTimeAss. The handler is attached in the constructor with AddHandler,
    ''' not with Handles.
    ''' </summary>
    Private Sub DGV_Summ_Class_DoubleClick(sender As Object, e As EventArgs)
        Dim dataTR As ManDataRow
        Dim element As String()
        Dim lastStatus As Boolean
        Dim indexSer As Integer
        Dim itmSer As ListComboBoxView
        Dim numItm As Integer
        Dim indexItm As Integer
        If ClassListDV.CurrentRow.ItemArray Is Nothing Then
            Return
        End If

        dataTR = ClassListDV.CurrentRow
        element = dataTR.ItemArray
        ' Array.Copy throws unless calendarSupport is at least as long as the row's value array.
        Array.Copy(element, calendarSupport, element.Length)
        logisticsTabCalendar.loadDataLogic(0, 6)

        ' indexSer is the id of the linked service, or -1 when the calendar has none.
        indexSer = ShareSql.exReaderData_Form_newRulesList(element(0))
        If indexSer <> -1 Then
            numItm = ServiceList.Items.Count()
            ' Finds the ServiceList item whose DataRow Id equals indexSer; setting indexItm to
            ' numItm ends the loop after the match. If no item matches, the previous selection
            ' stays. Setting SelectedIndex raises the SelectedIndexChanged handler, which writes a
            ' relation only in EditState.
            For indexItm = 0 To numItm - 1
                itmSer = DirectCast(ServiceList.Items(indexItm), ListComboBoxView)
                If DirectCast(itmSer.getObject, DataRow)("Id") = indexSer Then
                    ServiceList.SelectedIndex = indexItm
                    indexItm = numItm
                End If
            Next
        Else
            ServiceList.SelectedIndex = -1
        End If
        ' RTimeAss is enabled only while its DataSource is replaced, then set back to its previous
        ' Enabled value.
        lastStatus = RTimeAss.Enabled
        RTimeAss.Enabled = True
        RTimeAss.DataSource = ShareSql.extData_Form_newRulesList(element(0))
        RTimeAss.Enabled = lastStatus
    End Sub


    ''' <summary>
    ''' The tab defaults for id_UService and the two display rows go into slots 4 to 6 before state
    ''' 3, so a new reader starts with them. IdReaderTxt is editable only when
    ''' TabReaderDefault.getAutoInc is False.
    ''' </summary>
    Private Sub ReaderNew_Click(sender As Object, e As EventArgs) Handles ReaderNew.Click
        storeReaderData(4) = TabReaderDefault.getDataReaderTxt()
        storeReaderData(5) = TabReaderDefault.getDataTxtRow1
        storeReaderData(6) = TabReaderDefault.getDataTxtRow2
        logisticsTabReader.loadDataLogic(0, 3)
        statusReader = FormsState.NewState
        IdReaderTxt.Enabled = Not TabReaderDefault.getAutoInc
    End Sub


    Private Sub ReaderEdit_Click(sender As Object, e As EventArgs) Handles ReaderEdit.Click
        logisticsTabReader.loadDataLogic(0, 4)
        statusReader = FormsState.EditState
        IdReaderTxt.Enabled = Not TabReaderDefault.getAutoInc
    End Sub
    ''' <summary>
    ''' Removal asks for confirmation and reloads the reader list only when removeReaderList reports
    ''' executeNonQueryOk. On any other result the list is left as it is.
    ''' </summary>
    Private Sub ReaderRemove_Click(sender As Object, e As EventArgs) Handles ReaderRemove.Click
        Dim selItem As ListComboBoxView = DirectCast(ReaderListBox.SelectedItem, ListComboBoxView)

        If selItem Is Nothing Then
            MessBoxReader.readerNotSelected()
            Return
        End If

        Dim mss As String = "Il lettore con tutti i parametri di confiuguirazione saranno rimossi, si desidera continuare ?"
        If MessageBox.Show(mss, "Rimozione lettore", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            Dim exRes As DbSdf.ExecuteNonQueryMessage = SqlTBReaderList.removeReaderList(selItem.getDataFromColumn("Id"))

            If exRes = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                statusDataReader = BgEvents.ReloadData
                setTabReader()
            End If
        End If
    End Sub

    Private Sub ReaderSave_Click(sender As Object, e As EventArgs) Handles ReaderSave.Click
        ' Checks run in order: a service must be chosen, the display preview must be checked, and
        ' the reader number must be valid. The first failure shows its message and stops the save.
        If ComboServiceReader.SelectedIndex = -1 Then
            MessBoxReader.readerNoService()
            Return
        End If

        If Not ViewDisplayTxt.Checked() Then
            MessBoxReader.readerViewNotChecked()
            Return
        End If

        ' The reader number is later parsed as UInt16, so values above 65535 are refused here.
        ' Empty, non-numeric or out-of-range text is refused as well.
        Dim idReaderVal As Integer
        If Not Integer.TryParse(IdReaderTxt.Text, idReaderVal) OrElse idReaderVal > UInt16.MaxValue Then
            MessBoxReader.readerIdNotValid()
            Return
        End If

        ' State 5 runs only after validation. Slot 3 is then overwritten with the service id from
        ' the chosen item, replacing the combo position that ReaderListBox_MouseDoubleClick stored
        ' there.
        logisticsTabReader.loadDataLogic(0, 5)
        storeReaderData(3) = DirectCast(ComboServiceReader.SelectedItem, ListComboBoxView).getDataFromColumn("id")

        ' UInt16.Parse throws unless the service id is a number from 0 to 65535.
        Dim numSer As UInt16 = UInt16.Parse(storeReaderData(3))
        Dim nameSer As String = DirectCast(ComboServiceReader.SelectedItem, ListComboBoxView).getDataFromColumn("Name")

        If statusReader = FormsState.NewState Then
            Dim numReader As UInt16

            ' newReaderList returns the new reader's number, which keys every resource and
            ' relation write below.
            numReader = SqlTBReaderList.newReaderList(storeReaderData(1), storeReaderData(2)) 'storeReaderData((1) = Name Reader e (2)=Network Group

            ' Default resources are created for the new reader before four of them are
            ' overwritten: slot 3 goes to sect_block_work, 4 to id_UService, 5 to message_rdr_up
            ' and 6 to message_rdr_down.
            SqlTBResources.addResDefault(numReader)
            ShareSql.updateData_DeviceResources(numReader, SetupCommand.sect_block_work, storeReaderData(3))
            ShareSql.updateData_DeviceResources(numReader, SetupCommand.id_UService, storeReaderData(4))
            ShareSql.updateData_DeviceResources(numReader, SetupCommand.message_rdr_up, storeReaderData(5))
            ShareSql.updateData_DeviceResources(numReader, SetupCommand.message_rdr_down, storeReaderData(6))
            ' Inserimento servizio

            SqlServiceReaderRelations.updateReaderService(numSer, numReader) 'associare in una relations il lettore al servizio
            ' Runs only in the New branch; editing a reader leaves it untouched.
            TabReaderDefault.setAutoIncId()
        Else
            Dim selItem As ListComboBoxView = DirectCast(ReaderListBox.SelectedItem, ListComboBoxView)
            Dim selRow As DataRow = DirectCast(selItem.getObject(), DataRow)
            Dim numReader As UInt16
            ' In edit mode the reader number is slot 0, filled by the double click. The same four
            ' resources and the service relation are rewritten as for a new reader.
            numReader = UInt16.Parse(storeReaderData(0))
            SqlTBReaderList.editReaderList(storeReaderData(0), storeReaderData(1), storeReaderData(2))
            ShareSql.updateData_DeviceResources(numReader, SetupCommand.sect_block_work, storeReaderData(3))
            ShareSql.updateData_DeviceResources(numReader, SetupCommand.id_UService, storeReaderData(4))
            ShareSql.updateData_DeviceResources(numReader, SetupCommand.message_rdr_up, storeReaderData(5))
            ShareSql.updateData_DeviceResources(numReader, SetupCommand.message_rdr_down, storeReaderData(6))
            ' Inserimento servizio
            SqlServiceReaderRelations.updateReaderService(numSer, numReader) 'associare in una relations il lettore al servizio
        End If

        ' After either branch the reader lists are reloaded and a StoreDevices envelope naming
        ' TabReader is delivered.
        statusDataReader = BgEvents.ReloadData
        setTabReader()
        Dim bgi As New Envelope(Nothing, Me.GetType, ShareData.DataCommandMessage.StoreDevices, Nothing)
        bgi.loadObjectNames(New String() {TabReader.Name})
        ShareData.PostMan.loadEnvelope(bgi)
        ShareData.PostMan.deliveryLetters()

    End Sub


    Private Sub ReaderTrash_Click(sender As Object, e As EventArgs) Handles ReaderTrash.Click
        logisticsTabReader.loadDataLogic(0, 2)
        statusReader = FormsState.StartState
    End Sub

    Private Sub ReaderPrint_Click(sender As Object, e As EventArgs) Handles ReaderPrint.Click

    End Sub


    Private Sub ReaderClose_Click(sender As Object, e As EventArgs) Handles ReaderClose.Click
        Me.Close()
    End Sub

    Private Sub ReaderSearch_Click(sender As Object, e As EventArgs) Handles ReaderSearch.Click

    End Sub
    ''' <summary>
    ''' Keeps a copy of the two display rows. Unchecking stores the current texts in row1Tmp and
    ''' row2Tmp; checking puts them back, which can undo a placeholder replacement made in between.
    ''' It has no Handles clause and is reached through EditDisplayTxtCheckedChanged.
    ''' </summary>
    Private Sub EditDisplayTxt_CheckedChanged(sender As Object, e As EventArgs)
        If EditDisplayTxt.Checked Then
            TxtRow1.Text = row1Tmp
            TxtRow2.Text = row2Tmp

        Else
            row1Tmp = TxtRow1.Text
            row2Tmp = TxtRow2.Text
        End If

    End Sub


    ''' <summary>
    ''' Fills the placeholders of both display rows: %s becomes the chosen service's Name, %i the
    ''' reader number text and %l the reader name. Example: "Reader %i - %s" with number 7 and
    ''' service "Gym" becomes "Reader 7 - Gym". The text boxes themselves are edited, so the
    ''' placeholders are gone afterwards.
    ''' </summary>
    Private Sub ViewDisplayTxt_CheckedChanged(sender As Object, e As EventArgs)
        Dim sr1 As String
        Dim sr2 As String

        If TxtRow1.Text.Contains("%s") Then
            ' A %s with no service chosen stops the handler here; when it happens for row 1, row 2
            ' is left unchanged.
            If ComboServiceReader.SelectedIndex = -1 Then
                MessBoxReader.readerNoService()
                Return
            End If
            sr1 = DirectCast(ComboServiceReader.SelectedItem, ListComboBoxView).getDataFromColumn("Name")
            TxtRow1.Text = TxtRow1.Text.Replace("%s", sr1)
        End If
        TxtRow1.Text = TxtRow1.Text.Replace("%i", IdReaderTxt.Text)
        TxtRow1.Text = TxtRow1.Text.Replace("%l", NameReaderTxt.Text)

        If TxtRow2.Text.Contains("%s") Then
            If ComboServiceReader.SelectedIndex = -1 Then
                MessBoxReader.readerNoService()
                Return
            End If
            sr2 = DirectCast(ComboServiceReader.SelectedItem, ListComboBoxView).getDataFromColumn("Name")
            TxtRow2.Text = TxtRow2.Text.Replace("%s", sr2)
        End If

        TxtRow2.Text = TxtRow2.Text.Replace("%i", IdReaderTxt.Text)
        TxtRow2.Text = TxtRow2.Text.Replace("%l", NameReaderTxt.Text)

    End Sub


    ''' <summary>
    ''' Loads the double-clicked reader into storeReaderData, sets statusReader to ViewState and
    ''' shows it with state 6.
    ''' </summary>
    Private Sub ReaderListBox_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ReaderListBox.MouseDoubleClick
        Dim idr As String
        Dim item As ListComboBoxView
        Dim targetIdSer As Integer
        Dim selRow As DataRow
        Dim item2 As ListComboBoxView

        If ReaderListBox.SelectedItem Is Nothing Then
            Return
        End If

        item = DirectCast(ReaderListBox.SelectedItem, ListComboBoxView)
        selRow = DirectCast(item.getObject, DataRow)
        idr = selRow.ItemArray(0)

        ' Slots 0 to 2 take the first three columns of the reader row: number, then the two values
        ' that newReaderList and editReaderList take after it.
        storeReaderData(0) = selRow.ItemArray(0)
        storeReaderData(1) = selRow.ItemArray(1)
        storeReaderData(2) = selRow.ItemArray(2)
        ' getServiceByIdReader returns the linked service id or -1. Slot 3 then holds the matching
        ' position in ComboServiceReader, or "-1" without a service. If the id matches no item,
        ' slot 3 keeps its earlier value.
        targetIdSer = SqlTBReaderList.getServiceByIdReader(storeReaderData(0))

        If targetIdSer <> -1 Then
            Dim countIt As Integer
            Dim idx As Integer
            countIt = ComboServiceReader.Items.Count()
            For idx = 0 To countIt - 1 Step 1
                item2 = DirectCast(ComboServiceReader.Items(idx), ListComboBoxView)
                If DirectCast(item2.getObject, DataRow)("Id") = targetIdSer Then
                    storeReaderData(3) = idx.ToString
                    idx = countIt 'uscita ciclo dopo elemento trovato
                End If
            Next
        Else
            storeReaderData(3) = (-1).ToString

        End If
        ' Element 2 of each extracted resource row is used as its value for slots 4 to 6.
        storeReaderData(4) = SqlTBResources.extract_DeviceResource(storeReaderData(0), SetupCommand.id_UService)(2)
        storeReaderData(5) = SqlTBResources.extract_DeviceResource(storeReaderData(0), SetupCommand.message_rdr_up)(2)
        storeReaderData(6) = SqlTBResources.extract_DeviceResource(storeReaderData(0), SetupCommand.message_rdr_down)(2)

        statusReader = FormsState.ViewState
        logisticsTabReader.loadDataLogic(0, 6)

    End Sub


    Private Sub ServicesNew_Click(sender As Object, e As EventArgs) Handles ServicesNew.Click
        ' At most 14 services; the button refuses a fifteenth.
        If ListBoxServices.Items.Count = 14 Then
            MessBoxService.serviceFull()
            Return
        End If
        logisticsTabServices.loadDataLogic(0, 3)
        statusTabServices = FormsState.NewState
    End Sub

    Private Sub ServicesEdit_Click(sender As Object, e As EventArgs) Handles ServicesEdit.Click
        ' Edit uses the same state 3 as New; only statusTabServices differs, and at save it
        ' decides between insert and update.
        logisticsTabServices.loadDataLogic(0, 3)
        statusTabServices = FormsState.EditState
    End Sub

    ''' <summary>
    ''' A service is removed only when neither a calendar nor a reader is linked to it. Calendar
    ''' links are checked first. Either kind of link offers a report and leaves the service in
    ''' place.
    ''' </summary>
    Private Sub ServicesRemove_Click(sender As Object, e As EventArgs) Handles ServicesRemove.Click
        Dim service As ListComboBoxView = DirectCast(ListBoxServices.SelectedItem, ListComboBoxView)
        Dim row As DataRow
        Dim resClass As DataTable
        Dim resReader As DataTable
        Dim idSer As String
        Dim messShow As String
        Dim report As ReportTable


        If service Is Nothing Then
            MessBoxService.servicesNotSelected()
            Return
        End If

        row = DirectCast(service.getObject(), DataRow)
        ' Column 0 is the service id; column 1, its name, goes into the report header.
        idSer = row(0)

        resClass = SqlServiceClassRelations.checkBetweenServiceClass(idSer)
        If resClass IsNot Nothing Then
            messShow = "Il servizio e' associato ad alcuni calendari, si desidera visualizzare il report dei calendari ?"
            If MessageBox.Show(messShow, "Rimozione servizio", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                report = ShareForms.ReportTable(False)
                report.headerReport = "Calendari associati al servizio " & row(1)
                report.dataSource = resClass
                report.Show()
            Else

            End If
        Else
            resReader = SqlServiceReaderRelations.checkBetweenServiceReader(idSer)
            If resReader IsNot Nothing Then
                messShow = "Il servizio e' associato ad alcuni lettori, si desidera visualizzare il report dei lettori ?"
                If MessageBox.Show(messShow, "Rimozione servizio", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                    report = ShareForms.ReportTable(False)
                    report.headerReport = "Lettori associati al servizio " & row(1)
                    report.dataSource = resReader
                    report.Show()
                Else

                End If
            Else
                Dim exRes As DbSdf.ExecuteNonQueryMessage = SqlService.removeServiceList(idSer)
                If exRes = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                    ' LoadAllData makes setTabServices refill ListBoxServices and flag the
                    ' calendar and reader tabs for reload.
                    statusDataServices = BgEvents.LoadAllData
                    setTabServices()
                Else
                    MessageBox.Show("Errore durante la fase di rimozione del lettore.", "Errore Lettore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Il servizio scelto nell'elenco si mostra nei campi (stato 5), pronto per Modifica o Rimuovi.
    ''' </summary>
    Private Sub ListBoxServices_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxServices.SelectedIndexChanged
        ' Columns 0 to 2 of the service row go to storeServiceData in order. Slot 0 is the id used
        ' by editServiceList; slots 1 and 2 feed the two text boxes in state 5.
        Dim service As ListComboBoxView = DirectCast(ListBoxServices.SelectedItem, ListComboBoxView)
        If service Is Nothing Then
            Return
        End If
        For i As Integer = 0 To 2
            storeServiceData(i) = DirectCast(service.getObject(), DataRow)(i).ToString
        Next
        logisticsTabServices.loadDataLogic(0, 5)
        statusTabServices = FormsState.ViewState
    End Sub

    Private Sub ServicesSave_Click(sender As Object, e As EventArgs) Handles ServicesSave.Click
        ' State 4 reads the two text boxes into storeServiceData(1) and (2), the positions bound
        ' in initLogisticsObjectTabServices.
        logisticsTabServices.loadDataLogic(0, 4)
        If statusTabServices = FormsState.NewState Then
            ' newServiceList signals failure with -1; the message is shown and the form stays in
            ' NewState.
            If SqlService.newServiceList(storeServiceData(1), storeServiceData(2)) = -1 Then
                MessageBox.Show("Errore nei dati immessi", "Errore di inserimento", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
        Else
            SqlService.editServiceList(storeServiceData(0), storeServiceData(1), storeServiceData(2))
        End If
        logisticsTabServices.loadDataLogic(0, 1)
        statusTabServices = FormsState.StartState
        statusDataServices = BgEvents.ReloadData
        setTabServices()
        ' A StoreServices envelope naming TabServices is delivered after the lists are reloaded.
        Dim bgi As New Envelope(Nothing, Me.GetType, ShareData.DataCommandMessage.StoreServices, Nothing)
        bgi.loadObjectNames(New String() {TabServices.Name})
        ShareData.PostMan.loadEnvelope(bgi)
        ShareData.PostMan.deliveryLetters()
    End Sub

    Private Sub ServicesTrash_Click(sender As Object, e As EventArgs) Handles ServicesTrash.Click
        logisticsTabServices.loadDataLogic(0, 1)
        statusTabServices = FormsState.StartState
    End Sub

    Private Sub ServicesClose_Click(sender As Object, e As EventArgs) Handles ServicesClose.Click
        Me.Close()
    End Sub

#Region "Fasce orarie"
    ''' <summary>
    ''' Mostra la fascia oraria numero rangeTimeView (stato 6), se ce ne sono.
    ''' </summary>
    Private Sub showRangeTime()
        Dim rt As DataTable = ShareSql.extData_Form_rangeTime().Tables(0)
        ' With no time ranges, the fields, rangeTimeView and rangeTimeStatus stay as they were.
        If rt.Rows.Count = 0 Then
            Return
        End If
        ' Clamps rangeTimeView into 0 to Rows.Count - 1, so Previous and Next never go past either
        ' end. Example: with 5 ranges, 7 becomes 4 and -1 becomes 0.
        rangeTimeView = Math.Max(0, Math.Min(rangeTimeView, rt.Rows.Count - 1))
        ' Each column of the chosen row goes into the same slot of rangeTimeSupport, as text, up
        ' to that array's length.
        For i As Integer = 0 To rangeTimeSupport.Length - 1
            rangeTimeSupport(i) = rt.Rows(rangeTimeView)(i).ToString
        Next
        logisticsTabRangeTime.loadDataLogic(0, 6)
        rangeTimeStatus = FormsState.ViewState
    End Sub

    Private Sub RTimeNew_Click(sender As Object, e As EventArgs) Handles RTimeNew.Click
        logisticsTabRangeTime.loadDataLogic(0, 3)
        rangeTimeStatus = FormsState.NewState
    End Sub

    Private Sub RTimeEdit_Click(sender As Object, e As EventArgs) Handles RTimeEdit.Click
        logisticsTabRangeTime.loadDataLogic(0, 4)
        rangeTimeStatus = FormsState.EditState
    End Sub

    ''' <summary>
    ''' Stato 5 legge i campi in rangeTimeSupport, nell'ordine delle colonne di RangeTime.
    ''' </summary>
    Private Sub RTimeSave_Click(sender As Object, e As EventArgs) Handles RTimeSave.Click
        logisticsTabRangeTime.loadDataLogic(0, 5)
        Dim ok As Boolean
        If rangeTimeStatus = FormsState.NewState Then
            ok = ShareSql.addData_Form_RangeTime(rangeTimeSupport)
            ' For a new range, the id in slot 0 becomes rangeTimeView, which showRangeTime then
            ' clamps to a valid row position.
            rangeTimeView = Integer.Parse(rangeTimeSupport(0))
        Else
            ok = ShareSql.updateData_Form_RangeTime(rangeTimeSupport)
        End If
        If Not ok Then
            MessageBox.Show("Errore nei dati immessi", "Errore di inserimento", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Il calendario ricarica le fasce orarie da associare.
        statusDataCalendar = BgEvents.ReloadData
        showRangeTime()
    End Sub

    ''' <summary>
    ''' Rifiutata finche' la fascia e' associata a dei calendari, che vengono elencati.
    ''' </summary>
    Private Sub RTimeRemove_Click(sender As Object, e As EventArgs) Handles RTimeRemove.Click
        ' checkForRemove returns the names of linked calendars, or Nothing when there are none;
        ' only then is the range removed.
        Dim classes As String() = ShareSql.checkForRemove(rangeTimeSupport(0))
        If classes IsNot Nothing Then
            MessageBox.Show("Fascia oraria associata ai calendari: " & String.Join(", ", classes), "Rimozione fascia oraria", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ShareSql.removeData_Form_RangeTime(rangeTimeSupport(0))
        statusDataCalendar = BgEvents.ReloadData
        ' After removal the tab returns to state 2 and StartState, then shows the range at the
        ' clamped position.
        logisticsTabRangeTime.loadDataLogic(0, 2)
        rangeTimeStatus = FormsState.StartState
        showRangeTime()
    End Sub

    Private Sub RTimeTrash_Click(sender As Object, e As EventArgs) Handles RTimeTrash.Click
        ' Cancelling shows the current range again, putting its stored values back in the fields.
        logisticsTabRangeTime.loadDataLogic(0, 2)
        rangeTimeStatus = FormsState.StartState
        showRangeTime()
    End Sub

    Private Sub RTimeClose_Click(sender As Object, e As EventArgs) Handles RTimeClose.Click
        Me.Close()
    End Sub

    Private Sub PreviousButtonTabFO_Click(sender As Object, e As EventArgs) Handles PreviousButtonTabFO.Click
        ' No bounds check here; showRangeTime clamps the index.
        rangeTimeView -= 1
        showRangeTime()
    End Sub

    Private Sub NextButtonTabFO_Click(sender As Object, e As EventArgs) Handles NextButtonTabFO.Click
        rangeTimeView += 1
        showRangeTime()
    End Sub
#End Region

    ''' <summary>
    ''' Testo Messaggi: i messaggi del lettore scelto (le sue risorse cmdTxtMessage) nei campi.
    ''' </summary>
    Private Sub TabTxLstRdr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabTxLstRdr.SelectedIndexChanged
        Dim reader As ListComboBoxView = DirectCast(TabTxLstRdr.SelectedItem, ListComboBoxView)
        If reader Is Nothing Then
            Return
        End If
        ' Each of the 24 slots reads one resource of the chosen reader: storeTxtMessage(i) pairs
        ' with cmdTxtMessage(i), and element 2 of the extracted row is its stored value.
        For i As Integer = 0 To storeTxtMessage.Length - 1
            storeTxtMessage(i) = SqlTBResources.extract_DeviceResource(reader.getDataFromColumn("Id"), cmdTxtMessage(i))(2).ToString
        Next
        logisticsTabTxtMess.loadDataLogic(0, 6)
    End Sub

#Region "Caricamento dei tab"
    ''' <summary>
    ''' Prepara ogni tab: la logica degli oggetti (OnlySetup.RangeTimeLogic, .CalendarLogic,
    ''' .ReaderLogic, .MessageTextLogic e servizi), le colonne delle griglie e la posta. I dati di
    ''' ogni tab si caricano quando il tab viene mostrato.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Gli array devono esistere prima delle routine, che ne legano gli elementi ai controlli.
        ReDim storeReaderData(6)
        ' ReDim with upper bound 6 gives seven slots, 0 to 6; likewise three slots for services
        ' and 24 for messages.
        ReDim storeServiceData(2)
        ReDim storeTxtMessage(23)
        ' Le risorse del lettore nell'ordine in cui initLogicObjectTxtMess lega storeTxtMessage (le prime 24).
        cmdTxtMessage = SetupCommand.enable_messages.Concat(SetupCommand.text_messages).ToArray
        ' These two handlers have no Handles clause; they are reached through the two delegate
        ' fields assigned here.
        EditDisplayTxtCheckedChanged = AddressOf EditDisplayTxt_CheckedChanged
        ViewDisplayTxtCheckedChanged = AddressOf ViewDisplayTxt_CheckedChanged
        ' logisticsTabReader is created here, before initLogisticsObjectTabReader runs.
        logisticsTabReader = New WorksProperty
        initLogisticsObjectTabRangeTime()
        initLogisticsObjectCalendar()
        initLogisticsObjectTabReader()
        initLogicObjectTxtMess()
        initLogisticsObjectTabServices()

        ' Colonne nell'ordine della tabella ClassList.
        ClassListDV.dataGridViewTextBoxColumn(2, "", {Table_ClassList.id, Table_ClassList.description})
        ' The three column calls follow the table order: id and description, five flag columns,
        ' then credit and overbooking.
        ClassListDV.dataGridViewCheckBoxColumn(5, False, {Table_ClassList.enabled, Table_ClassList.enableStartCard, Table_ClassList.enableEndCard, Table_ClassList.enableOut1, Table_ClassList.enableOut2})
        ClassListDV.dataGridViewTextBoxColumn(2, "", {Table_ClassList.credit, Table_ClassList.overbooking})
        ClassListDV.dataGridViewTextBoxColumnHeaderText({"Id", "Calendario", "Costo", "Overbooking"})
        ClassListDV.dataGridViewCheckBoxColumnHeaderText({"Abilitato", "Data inizio", "Data fine", "Uscita 1", "Uscita 2"})
        ' Il riepilogo si legge soltanto: si modifica dai campi del calendario.
        ClassListDV.DataGridViewObject.ReadOnly = True
        ClassListDV.DataGridViewObject.AllowUserToAddRows = False

        ' Colonne nell'ordine della tabella RangeTime, come ConfigDataTime._data.
        idDesc = {GestioneDb.Table_RangeTime.id, GestioneDb.Table_RangeTime.description}
        ' idDesc, dataWeek and dataTime are also passed to extractConfigDataTimeFromDataset in
        ' setTabCalendar. The picker's _data and the grid therefore share one layout: id,
        ' description, seven day flags, then two start/end hour-minute pairs.
        dataWeek = {"mon", "tue", "wed", "thu", "fri", "sat", "sun"}
        dataTime = {"startH0", "startM0", "endH0", "endM0", "startH1", "startM1", "endH1", "endM1"}
        RTimeAss.configDefaultDataView()
        RTimeAss.dataGridViewTextBoxColumn(2, "", idDesc)
        RTimeAss.dataGridViewCheckBoxColumn(7, False, dataWeek)
        RTimeAss.dataGridViewTextBoxColumn(8, "", dataTime)
        RTimeAss.dataGridViewTextBoxColumnHeaderText({"Id", "Fascia oraria", "Inizio 1 h", "Inizio 1 m", "Fine 1 h", "Fine 1 m", "Inizio 2 h", "Inizio 2 m", "Fine 2 h", "Fine 2 m"})
        RTimeAss.dataGridViewCheckBoxColumnHeaderText({"Lun", "Mar", "Mer", "Gio", "Ven", "Sab", "Dom"})

        ' Every tab starts in its empty state, 1 for services and 2 for the others. Every data
        ' flag is LoadAllData, so each tab loads when first shown.
        logisticsTabRangeTime.loadDataLogic(0, 2)
        logisticsTabCalendar.loadDataLogic(0, 2)
        logisticsTabReader.loadDataLogic(0, 2)
        logisticsTabServices.loadDataLogic(0, 1)
        RTimeSelect.Enabled = False
        statusDataCalendar = BgEvents.LoadAllData
        statusDataReader = BgEvents.LoadAllData
        statusDataServices = BgEvents.LoadAllData

        ' The double-click handler is attached to the inner grid object rather than to ClassListDV
        ' itself.
        AddHandler ClassListDV.DataGridViewObject.DoubleClick, AddressOf DGV_Summ_Class_DoubleClick

        '---- inizializzo la posta-------
        PutMailBox = AddressOf MailBox
        ' PostMan raises PutIntoMailbox for envelopes. PutIntoMailbox keeps only DataBaseChanged
        ' ones and runs MailBox, reached through PutMailBox, on the form's thread.
        AddHandler ShareData.PostMan.PutIntoMailbox, AddressOf PutIntoMailbox
    End Sub

    ''' <summary>
    ''' Servizi: New, Edit, Remove, Save e Annulla con la logica standard della barra (stati 1-5);
    ''' i campi sono vuoti e spenti in 1, attivi in 3, letti in 4 e mostrati in 5.
    ''' </summary>
    Private Sub initLogisticsObjectTabServices()
        ' Six state names, "0" to "5"; the strip menu holds the five service buttons.
        StripFormState = {"0", "1", "2", "3", "4", "5"}
        stripMenuServices = {ServicesNew, ServicesEdit, ServicesRemove, ServicesSave, ServicesTrash}
        logisticsTabServices = New WorksProperty
        logisticsTabServices.addRangeState(StripFormState)
        logisticsTabServices.addDefaultStripMenu(StripFormState, New List(Of Object)(stripMenuServices).ToArray)
        ' pos binds NameServicesTxt to storeServiceData(1) and DescServicesTxt to
        ' storeServiceData(2); slot 0, the id, has no control.
        Dim pos As Byte = 1
        For Each txt As TextBox In {NameServicesTxt, DescServicesTxt}
            Dim startP As New Properties
            startP.addSetProperty(Properties.ManProperties.EnabledProperty, False)
            startP.addSetProperty(Properties.ManProperties.TextProperty, "")
            Dim editP As New Properties
            editP.addSetProperty(Properties.ManProperties.EnabledProperty, True)
            Dim getP As New Properties
            getP.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, pos, storeServiceData)
            Dim viewP As New Properties
            viewP.addSetProperty(Properties.ManProperties.EnabledProperty, False)
            viewP.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, pos, storeServiceData)
            logisticsTabServices.addDataLogic(0, txt, 0, True)
            logisticsTabServices.updateDataLogic(1, startP)
            logisticsTabServices.updateDataLogic(3, editP)
            logisticsTabServices.updateDataLogic(4, getP)
            logisticsTabServices.updateDataLogic(5, viewP)
            pos += 1
        Next
    End Sub

    ''' <summary>
    ''' Runs on every tab change and also with Nothing arguments from VisibleChanged and MailBox; it
    ''' reads only Tab_Main.SelectedTab. The range tab is refreshed only when no New or Edit is
    ''' pending, so typed values are not overwritten. The message tab rebuilds its reader list every
    ''' time.
    ''' </summary>
    Private Sub Tab_Main_Selected(sender As Object, e As TabControlEventArgs) Handles Tab_Main.Selected
        configTabCalendar(Tab_Main.SelectedTab)
        If Tab_Main.SelectedTab.Equals(Tab_RangeTime) And Not (rangeTimeStatus = FormsState.NewState Or rangeTimeStatus = FormsState.EditState) Then showRangeTime()
        If Tab_Main.SelectedTab.Equals(TabReader) Then setTabReader()
        If Tab_Main.SelectedTab.Equals(TabServices) Then setTabServices()
        If Tab_Main.SelectedTab.Equals(Tab_Message) Then
            TabTxLstRdr.Items.Clear()
            TabTxLstRdr.Items.AddRange(SqlTBReaderList.loadComboReaderList())
        End If
    End Sub

    ''' <summary>
    ''' Each time the hidden form is shown again, the current tab is refreshed as if just selected.
    ''' </summary>
    Private Sub OnlySetup_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Tab_Main_Selected(Nothing, Nothing)
        End If
    End Sub

    Private Sub OnlySetup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Chiudere nasconde soltanto: ShareForms riusa la stessa istanza.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub PutIntoMailbox(ByRef message As Envelope)
        If message.isMessageForMe(ShareData.DataCommandMessage.DataBaseChanged) Then
            ' Control.Invoke runs MailBox on the thread that owns the form, which is needed to
            ' touch its controls, and waits for it to finish.
            Me.Invoke(PutMailBox, message)
        End If
    End Sub

    ''' <summary>
    ''' Un altro file di lavoro: ogni tab ricarica i suoi dati.
    ''' </summary>
    Private Sub MailBox(ByRef message As Envelope)
        ' All three flags are set, but only the visible tab reloads now; the others reload when
        ' next selected. The range tab has no flag and reads the database whenever it is shown.
        statusDataCalendar = BgEvents.ReloadData
        statusDataReader = BgEvents.ReloadData
        statusDataServices = BgEvents.ReloadData
        Tab_Main_Selected(Nothing, Nothing)
    End Sub

    Private Sub configTabCalendar(ByVal tabPage As TabPage)
        If tabPage.Equals(Tab_Calendar) Then
            setTabCalendar()
        End If
    End Sub

    ''' <summary>
    ''' I calendari (select_ALL_Calendar) in ClassListDV e allCalendar, le fasce orarie in
    ''' RTimeSelect e i servizi in ServiceList, ricaricati una volta per evento.
    ''' </summary>
    Private Sub setTabCalendar()
        ' Reloads only when something flagged it. The flag is cleared either way, so repeated tab
        ' switches do not query the database again.
        If statusDataCalendar <> BgEvents.NoEvents Then
            Dim ds As DataSet = SqlTBClassList.select_ALL_Calendar()
            ClassListDV.setDataSet = ds
            ' allCalendar keeps the calendar table for the free id search in ClassListSave_Click.
            allCalendar = ds.Tables(0)
            Dim rt As List(Of ConfigDataTime) = ConfigDataTime.extractConfigDataTimeFromDataset(ShareSql.extData_Form_rangeTime(), 0, idDesc, dataWeek, dataTime)
            ' When no time ranges are extracted, RTimeSelect keeps its previous list.
            If rt IsNot Nothing Then RTimeSelect._setDataList = rt.ToArray
            ServiceList.Items.Clear()
            ServiceList.Items.AddRange(SqlService.loadComboServicesList())
        End If
        statusDataCalendar = BgEvents.NoEvents
    End Sub

    ''' <summary>
    ''' I lettori (loadComboReaderList) in ReaderListBox e i servizi in ComboServiceReader,
    ''' ricaricati una volta per evento.
    ''' </summary>
    Private Sub setTabReader()
        ' Both lists are rebuilt together, so a change to services also reaches
        ' ComboServiceReader.
        If statusDataReader <> BgEvents.NoEvents Then
            ReaderListBox.Items.Clear()
            ReaderListBox.Items.AddRange(SqlTBReaderList.loadComboReaderList())
            ComboServiceReader.Items.Clear()
            ComboServiceReader.Items.AddRange(SqlService.loadComboServicesList())
        End If
        statusDataReader = BgEvents.NoEvents
    End Sub

    ''' <summary>
    ''' I servizi (loadComboServicesList) in ListBoxServices, ricaricati una volta per evento.
    ''' </summary>
    Private Sub setTabServices()
        If statusDataServices <> BgEvents.NoEvents Then
            ListBoxServices.Items.Clear()
            ListBoxServices.Items.AddRange(SqlService.loadComboServicesList())
            ' Anche gli elenchi dei servizi di calendari e lettori vanno ricaricati.
            statusDataCalendar = BgEvents.ReloadData
            statusDataReader = BgEvents.ReloadData
        End If
        statusDataServices = BgEvents.NoEvents
    End Sub
#End Region

End Class
