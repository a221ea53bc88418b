' Handles the user-and-card form's events: a customer report, age display, city and name lookups,
' the user photo, and creating, editing or removing cards. Card writing is a timer-driven state
' machine. SaveCard_Click sets WStateCard, posToWrite and serToWrite and starts timeRfid, and each
' timeRfid_Tick then advances one step, polling ShareCommunicationDev for card reads and write
' results. User data goes to sector 1, each selected service to sector IdServ + 2, and the
' services in remListServ are blanked. The card id is re-read before the database is updated.
' NewCard_Click or EditCard_Click sets CardTabState and empties remListServ before a save.
Imports System.Data
Imports H680Protocol.HidDataProtocol
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing
Imports DataUtility
Imports DataUtility.GenerateData

Imports ManagementDbFile



Imports ObjectGraphic
Imports ObjectGraphic.DataView
Imports ObjectGraphic.CalendarControl
Imports ObjectGraphic.UserInterface
Imports ObjectGraphic.Utility
Imports ObjectGraphic.Utility.UseControl
Imports GraficLogic

Imports ManagementDbFile.TableCard
Imports ManagementDbFile.TableClCalendar
Imports ManagementDbFile.TableClCl
Imports ManagementDbFile.TableDefaultCalendar
Imports ManagementDbFile.TableExceptCalendar
Imports ManagementDbFile.TableWeekCalendar
Imports ManagementDbFile.TableLogger
Imports ManagementDbFile.TableServicesGroup
Imports ManagementDbFile.TableUserCard
Imports ManagementDbFile.TableUsers
Imports ManagementDbFile.TableImages
Imports ManagementDbFile.TableCountry

Partial Public Class CardAndUser
    Inherits Form




    ''' <summary>
    ''' Declared WithEvents so the TextChanging and TextSelected handlers below follow whatever
    ''' ListSearch instance is assigned to this field.
    ''' </summary>
    Private WithEvents ListSCity As ListSearch

    ''' <summary>
    ''' Builds the customer list report from the first table of SqlTBUserList.selectUser. The detail
    ''' columns are dropped, then each remaining column is renamed by position from
    ''' descColumnReport, so descColumnReport must list the kept columns in the order they remain.
    ''' </summary>
    Private Sub ReportUser_Click(sender As Object, e As EventArgs) Handles ReportUser.Click
        Dim i As UShort
        Dim j As UShort
        Dim repP As Reports.ReportTable
        Dim source As DataTable
        repP = ShareForms.ReportTable(False)
        source = SqlTBUserList.selectUser.Tables(0)
        ' DataColumnCollection.Remove throws if a named column is absent, so these fourteen names
        ' must match the columns selectUser returns.
        source.Columns.Remove("Id")
        source.Columns.Remove("CF")
        source.Columns.Remove("Sex")
        source.Columns.Remove("BirthPlace")
        source.Columns.Remove("Birthday")
        source.Columns.Remove("Residence")
        source.Columns.Remove("IdCountry")
        source.Columns.Remove("Qualification")
        source.Columns.Remove("Occupation")
        source.Columns.Remove("MaritalStatus")
        source.Columns.Remove("Privacy")
        source.Columns.Remove("Mailing")
        source.Columns.Remove("PP")
        source.Columns.Remove("Removed")
        j = 0
        ' The count is taken after the removals. For example, a query with 18 columns leaves 4
        ' here, renamed from descColumnReport(0) to descColumnReport(3).
        i = source.Columns.Count
        Do While (j < i)
            source.Columns(j).ColumnName = descColumnReport(j)
            j += 1
        Loop
        repP.dataSource = source
        repP.headerReport = "Lista elenco clienti"
        ' The report opens as a child window of the main form, centred on screen.
        repP.MdiParent = ShareData.mainForm
        repP.StartPosition = FormStartPosition.CenterScreen
        repP.Show()

    End Sub
    Private Sub NewCardUser_Click(sender As Object, e As EventArgs) Handles NewCardUser.Click
        MainTab.SelectedTab = TabCard
    End Sub

    ''' <summary>
    ''' Shows the age in whole years once birthday holds a full ten-character text with no blanks;
    ''' shorter text or text with a space clears the age field instead.
    ''' </summary>
    Private Sub birthday_TextChanged(sender As System.Object, e As System.EventArgs) Handles birthday.TextChanged
        ' qui calcolo l'eta e lo stampo
        Dim txt As String
        If ((birthday.Text.Length = 10) And (Not birthday.Text.Contains(" "))) Then
            txt = birthday.Text
            Try
                ' Elapsed days are divided by 365 with integer division, so 9,500 days gives 26.
                oldText.Text = (Now.Subtract(Date.Parse(txt)).Days) \ 365
            Catch ex As Exception
                ' A ten-character text that Date.Parse rejects ends up here: the user is warned
                ' and the age field is cleared.
                MessageBox.Show("Valore non valido", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                oldText.Clear()
            End Try

        Else
            oldText.Clear()
        End If
    End Sub

    '=================================== RICERCA CITTA ==========================
    Private Sub ListSCity_TextChanging(ByRef keyValue() As ColumnValue) Handles ListSCity.TextChanging
        ' As the user types a city, refreshes the suggestions from municipalities matching the
        ' typed key. No municipality is chosen yet, so it clears the stored code in
        ' allUserString(8) together with province and cap.
        Dim tableData As DataTable
        If (UserTabState = Formstate.StartState) Then
            Exit Sub
        End If


        ' A search starts only once the text reaches ListSCity.numCharsForStartSearch characters;
        ' shorter text leaves suggestions and fields unchanged.
        If (city.Text.Length >= ListSCity.numCharsForStartSearch) Then
            ' The second argument is True here and False in TextSelected, the only difference
            ' between the two queries.
            tableData = SqlListCountry.selectListCountryByMunicipality(keyValue(0).val, True)
            If (tableData Is Nothing) Then
                Exit Sub
            End If
            ListSCity.loadSubSearchData(tableData)
            allUserString(8) = Nothing

            province.Clear()
            cap.Clear()
        End If
    End Sub
    ''' <summary>
    ''' When a city is chosen, queries with False and copies the first returned row's Istat,
    ''' Provincia and Cap into allUserString(8), province and cap.
    ''' </summary>
    Private Sub ListSCity_TextSelected(ByRef keyValue() As ColumnValue) Handles ListSCity.TextSelected
        Dim tableData As DataTable
        If (UserTabState = Formstate.StartState) Then
            Exit Sub
        End If

        If (city.Text.Length >= ListSCity.numCharsForStartSearch) Then
            tableData = SqlListCountry.selectListCountryByMunicipality(keyValue(0).val, False)
            If (tableData Is Nothing) Then
                Exit Sub
            End If
            ListSCity.loadSubSearchData(tableData)
            ' This is the slot the TextChanging handler clears, so a city that is typed but never
            ' selected leaves it Nothing.
            allUserString(8) = tableData.Rows(0)("Istat")

            province.Text = tableData.Rows(0)("Provincia")
            cap.Text = tableData.Rows(0)("Cap")
        End If
    End Sub

    '========================================= FINE ======================================
    Private Sub ListSNamee_TextChanging(ByRef keyValue() As ColumnValue) Handles ListSName.TextChanging
        ' Filters searchTable by the typed key, only while the user tab is in SearchState. An
        ' empty filter reloads the full user list, and exactly one match ends the search and loads
        ' that user. Zero or several matches fill the suggestions and the grid with the matching
        ' rows.
        Dim stringS As String
        Dim resRow() As DataRow
        Dim dr As DataRow
        Dim descSearch() As String

        If (UserTabState <> Formstate.SearchState) Then
            Exit Sub
        End If

        stringS = getQueryStringChanging(keyValue)
        ' With an empty filter string the grid is rebound to the full selectUser result instead of
        ' a filtered subset.
        If (stringS.Length = 0) Then
            User_List.Rows.Clear()
            User_List.DataSource = SqlTBUserList.selectUser
            Exit Sub
        End If

        ' DataTable.Select treats stringS as a filter expression, so a string that is not valid
        ' filter syntax makes Select throw.
        resRow = searchTable.Select(stringS)
        If (resRow.Length = 1) Then
            ' stopSearch runs before the row is shown and loaded. selectNotifyRow then highlights
            ' the same user in the grid by its Id.
            stopSearch()
            descSearch = ExtractData.getAllValueFromRow(resRow(0))
            viewRowSelected(descSearch, 0)
            loadUserData()
            User_List.selectNotifyRow(resRow(0).Item("Id"), "Id")
            Exit Sub
        Else
            ' qui visualizzo i dati
            ListSCF.loadSubSearchData(resRow)
            ' Matches go to ListSCF's suggestion list, not ListSName's. The grid is cleared and
            ' rebuilt row by row from the matches.
            User_List.Rows.Clear()
            For Each dr In resRow
                User_List.addRow(ExtractData.getAllValueFromRow(dr), False)
            Next
        End If
    End Sub

    '=========================================== RICERCA PER COGNOME ================================
    Private Sub ListSNamee_TextSelected(ByRef keyValue() As ColumnValue) Handles ListSName.TextSelected
        ' Same flow as ListSNamee_TextChanging, but the filter comes from getQueryStringSelected
        ' for the entry the user picked.
        Dim stringS As String
        Dim resRow() As DataRow
        Dim dr As DataRow
        Dim descSearch() As String
        If (UserTabState <> Formstate.SearchState) Then
            Exit Sub
        End If

        stringS = getQueryStringSelected(keyValue)
        If (stringS.Length = 0) Then
            User_List.Rows.Clear()
            User_List.DataSource = SqlTBUserList.selectUser
            Exit Sub
        End If

        resRow = searchTable.Select(stringS)
        If (resRow.Length = 1) Then
            stopSearch()
            descSearch = ExtractData.getAllValueFromRow(resRow(0))
            viewRowSelected(descSearch, 0)
            loadUserData()
            User_List.selectNotifyRow(resRow(0).Item("Id"), "Id")
            Exit Sub
        Else
            ' qui visualizzo i dati
            ListSCF.loadSubSearchData(resRow)
            User_List.Rows.Clear()
            For Each dr In resRow
                User_List.addRow(ExtractData.getAllValueFromRow(dr), False)
            Next
        End If
    End Sub

    '=============================================== SELEZIONE RIGA USER LIST =================================
    Private Sub dgvUser_Click(sender As Object, e As EventArgs) Handles User_List.Click
        ' Shows the clicked grid row in the detail fields. Clicks are ignored in SearchState,
        ' where the search handlers choose the row.
        Dim rowG As DataGridViewRow
        Dim descSearch() As String
        If (UserTabState = Formstate.SearchState) Then
            Exit Sub
        End If
        rowG = User_List.CurrentRow
        ' CurrentRow is Nothing when the grid has no current row, for example when it is empty.
        If (rowG Is Nothing) Then
            Exit Sub
        End If
        If (rowG.Cells Is Nothing) Then
            Exit Sub
        End If
        descSearch = ExtractData.getAllValueFromRow(rowG)
        ' Unlike the search handlers, a click only displays the row and does not call
        ' loadUserData.
        viewRowSelected(descSearch, 0)


    End Sub
    '=============================================== FINE SELEZIONE LISTA UTENTE =======================


    '======================================= UPLOAD IMAGE ============================================

    Private Sub UploadImage_Click(sender As Object, e As EventArgs) Handles UploadImage.Click
        ' Loads a picture from the chosen file, re-encodes it as JPEG in memory and shows the
        ' image decoded from those bytes. The picture box therefore holds the JPEG version rather
        ' than the file's own format.
        Dim pi As Drawing.Image
        Dim ms As MemoryStream
        Dim bytesupload() As Byte
        Dim bytesTmp() As Byte
        If FileDialogImage.ShowDialog = Windows.Forms.DialogResult.OK Then
            pi = Bitmap.FromFile(FileDialogImage.FileName)
            ms = New MemoryStream
            bytesupload = Nothing
            pi.Save(ms, ImageFormat.Jpeg)
            ' GetBuffer returns the stream's whole internal array, which can be longer than the
            ' bytes written.
            bytesTmp = ms.GetBuffer
            ms = New MemoryStream(bytesTmp)
            ' An Image created from a stream needs that stream to stay open for the image's
            ' lifetime, so ms must not be closed while the picture is shown.
            pi = Drawing.Image.FromStream(ms)
            UserImage.Image = pi
            ' Tag "image" marks that a real photo is present; RemoveImage_Click resets it to
            ' Nothing.
            UserImage.Tag = "image"
        End If
    End Sub

    ''' <summary>
    ''' Puts back the placeholder picture and deletes the stored image keyed by allUserString(0). On
    ''' a database failure an error is shown, but the picture box has already been reset.
    ''' </summary>
    Private Sub RemoveImage_Click(sender As Object, e As EventArgs) Handles RemoveImage.Click
        UserImage.Image = My.Resources.anonimous
        UserImage.Tag = Nothing
        If (SqlTBImages.removeImage(allUserString(0)) <> ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk) Then
            MessBoxUser.errorImage()
        End If
    End Sub


    '=========================================== GESTIONE CARD ============================
    Private Sub NewCard_Click(sender As Object, e As EventArgs) Handles NewCard.Click
        ' Starts a new card for the selected user and requires viewDescUser to be set. It locks
        ' the user toolbar, which SaveCard_Click re-enables, and empties remListServ so no earlier
        ' removals get cleared from the new card.
        If (viewDescUser Is Nothing) Then
            ShareMessageBox.userNotSelected()
            Exit Sub
        End If
        ToolStripUser.Enabled = False
        remListServ.Clear()
        CardTabState = Formstate.NewState
        logicCardList.loadDataLogic(0, 2)
    End Sub
    ''' <summary>
    ''' Same preparation as NewCard_Click for the current card. EditState makes timeRfid_Tick
    ''' require every read id to equal IdCard.Text.
    ''' </summary>
    Private Sub EditCard_Click(sender As Object, e As EventArgs) Handles EditCard.Click
        ToolStripUser.Enabled = False
        remListServ.Clear()
        CardTabState = Formstate.EditState
        logicCardList.loadDataLogic(0, 3)
    End Sub
    Private Sub RemoveCard_Click(sender As Object, e As EventArgs) Handles RemoveCard.Click

        ' Deletes the current card after confirmation. The user relation, ClCl relations and
        ' logger rows go before the card row itself, and then the list is reloaded.
        Dim resp As DialogResult
        Dim numCard As String
        Dim msg As String
        Dim dbResp As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        If (Card_List.CurrentRow Is Nothing) Then
            ShareMessageBox.cardNotSelected()
            Exit Sub
        End If


        ' Cell 0 of the card grid holds the card number used as the key for every delete below.
        numCard = Card_List.CurrentRow.Cells(0).Value
        msg = String.Format("La card : {0} verrà rimossa.{1}{2}", numCard, Chr(13), Chr(10))
        msg = msg & "Si vuole procedere con l'operazione di rimozione ?"
        resp = MessageBox.Show(msg, "Conferma", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If (resp = Windows.Forms.DialogResult.Yes) Then

            ' dbResp is reassigned on each call, so only the removeCard result decides whether the
            ' error message appears.
            dbResp = ShareSql.removeRelationUserCard(numCard)
            dbResp = SqlClClRelations.removeClClRelationCard(numCard)
            dbResp = ShareSql.removeLoggerCard(numCard)
            dbResp = ShareSql.removeCard(numCard)
            If (dbResp <> ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk) Then
                MessageBox.Show("Errore nella fase di rimozione")
            End If
            ' The card list is reloaded and the state reset whether or not the delete succeeded.
            loadCardForUser()
            CardTabState = Formstate.StartState

            logicCardList.loadDataLogic(0, 1)
        End If

    End Sub
    '============================ SALVA DATI CARD =================
    'qui gestisco il salvataggio delle carte
    Private Sub SaveCard_Click(sender As Object, e As EventArgs) Handles SaveCard.Click
        ' Prepares the timer-driven write once checkDataServices passes and remoteMode returns
        ' True. It chooses the first state, starts a card-id read and starts timeRfid and
        ' timeProgress. The actual writing happens in timeRfid_Tick.
        Dim res As Boolean
        Dim mess As String
        If (Not checkDataServices()) Then
            Exit Sub

        End If

        mess = "Scrivi dati"
        res = ShareCommunicationDev.remoteMode(mess, "scheda")
        If (res) Then
            posToWrite = 0


            ' With services selected, writing starts by reading the card id, and serToWrite holds
            ' the first service id; IdServ 3, for example, is later written to sector 5. With none
            ' selected, the run goes straight to clearing the services in remListServ.
            If (SelectCalendar.Rows.Count > 0) Then
                WStateCard = WriteCardState.readId_step1
                serToWrite = CInt(SelectCalendar.Rows(0).Cells("IdServ").Value)
            Else
                WStateCard = WriteCardState.StartCleanData
            End If

            ' The timers start only if the id read could be started. Otherwise SaveCard stays
            ' enabled and no state advances.
            If (ShareCommunicationDev.startIdReadKey(ClearTimerPresenceCard.reset)) Then
                If (CardTabState = Formstate.NewState) Then
                    waitForm.textData = "Generazione nuova card. Attesa lettura card ..."
                    waitForm.Show()
                ElseIf (CardTabState = Formstate.EditState) Then
                    waitForm.textData = "Variazione dati card. Attesa lettura card ..."
                    waitForm.Show()
                End If
                cardTextStatus.Text = "Scrivi dati scheda"
                jProgressStatus.Visible = True
                SaveCard.Enabled = False
                timeRfid.Start()
                timeProgress.Start()
            End If

        End If
        ' The user toolbar is re-enabled here even while the write continues on the timer.
        ToolStripUser.Enabled = True
    End Sub
    Private Sub timeProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timeProgress.Tick
        ' Advances the bar by 2 per tick and wraps to 0 on reaching Maximum, so with Maximum 100 a
        ' cycle takes 50 ticks.
        jProgressStatus.Value += 2
        If (jProgressStatus.Value = jProgressStatus.Maximum) Then
            jProgressStatus.Value = 0
        End If
    End Sub
    Private Sub timeRfid_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timeRfid.Tick

        Dim i As UInteger
        Dim rowStCard As DataRow
        Dim wresp As RemoteResultStatus
        Dim idCardLaser As String
        Dim idKey As String
        ' Runs one step of the card write per tick. Read states wait for isReadCard and check the
        ' id. Write states poll isWriteCard and stay put until it reports OK or an error. The
        ' order is: step1, then user data, then step2 and writeCardData for each selected service,
        ' then StartCleanData, PreCleanData and cleanData for each removed service, and finally
        ' step3, which updates the database.
        Select Case WStateCard

            Case WriteCardState.readId_step1
                If (ShareCommunicationDev.isReadCard()) Then
                    ' When editing, the card on the reader must be the one in IdCard.Text; a
                    ' different card aborts the run.
                    If (CardTabState = Formstate.EditState) Then
                        idKey = ShareCommunicationDev.downloadIdKey
                        If (IdCard.Text.Equals(idKey)) Then
                            ' Fields 1 and 2 of the selected user plus the card message make the
                            ' three entries written to sector 1, block 0.
                            dataTmp = New String() {viewDescUser(1), viewDescUser(2), CardWMessageTxt.Text}
                            ' The loop stops at Length - 2, so only the two user fields are padded
                            ' to 16 characters; the message is written as typed.
                            For i = 0 To CUInt(dataTmp.Length - 2)
                                dataTmp(i) = alignmentDataString(dataTmp(i), 16, AlignmentString.Left)
                            Next
                            ShareCommunicationDev.writeSector(RangeCardSectors.Sector_1, RangeCardBlock.Block_0, dataTmp)
                            WStateCard = WriteCardState.writeUserData
                            waitForm.textData = "Scrittura dati utente"
                        Else
                            endAcquisition()
                            MessageBox.Show("Errore id card, prego controllare la card", "Errore id", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If

                    Else

                        ' For a new card the read id becomes IdCard.Text, which every later read
                        ' must match.
                        IdCard.Text = ShareCommunicationDev.downloadIdKey
                        rowStCard = ShareSql.checkCardId(IdCard.Text)
                        ' An id with no card row in the database is treated as NoCard.
                        If (rowStCard Is Nothing) Then
                            stCard = LoggerEnumShare.StateCard.NoCard
                        Else
                            stCard = CType(rowStCard.Item(1), LoggerEnumShare.StateCard)
                        End If

                        ' Only busy and blocked cards stop here. NoCard, freeCard and any other
                        ' state go on to the write and are told apart in readId_step3.
                        Select Case stCard

                            Case LoggerEnumShare.StateCard.busyCard
                                endAcquisition()
                                waitForm.Close()
                                MessageBox.Show("Errore id card, La card risulta già associata ad un utente del sistema", "Errore id", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub

                            Case LoggerEnumShare.StateCard.BlockCard
                                endAcquisition()
                                waitForm.Close()
                                MessageBox.Show("CARD BLOCCATA!!!, La card risulta BLOCCATA!!!", "Errore id", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub

                        End Select
                        ' qui inserisco i dati veri e propri della scheda
                        dataTmp = New String() {viewDescUser(1), viewDescUser(2), CardWMessageTxt.Text}
                        For i = 0 To CUInt(dataTmp.Length - 2)
                            dataTmp(i) = alignmentDataString(dataTmp(i), 16, AlignmentString.Left)
                        Next

                        ShareCommunicationDev.writeSector(RangeCardSectors.Sector_1, RangeCardBlock.Block_0, dataTmp)
                        WStateCard = WriteCardState.writeUserData
                        waitForm.textData = "Scrittura dati utente"
                    End If
                End If

            Case WriteCardState.writeUserData
                wresp = ShareCommunicationDev.isWriteCard()
                ' A result that is neither OK nor error leaves the state unchanged, so the next
                ' tick polls again.
                If (wresp = RemoteResultStatus.REMOTE_RESULT_WRITE_OK) Then
                    ' A fresh id read is started so that readId_step2 confirms the same card is
                    ' still present before each service write.
                    ShareCommunicationDev.startIdReadKey(ClearTimerPresenceCard.reset)
                    WStateCard = WriteCardState.readId_step2
                    waitForm.textData = "Scrittura dati utente completata"
                ElseIf (wresp = RemoteResultStatus.REMOTE_RESULT_WRITE_ERROR) Then
                    endAcquisition()
                    waitForm.Close()
                    ShareCommunicationDev.remoteMode("Card non", "valida")
                    MessageBox.Show("Erorre autorizzazione card, la card non appartiene a questo impianto", "Errore autorizzazione card", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Case WriteCardState.readId_step2
                If (ShareCommunicationDev.isReadCard()) Then
                    idCardLaser = ShareCommunicationDev.downloadIdKey()
                    If (idCardLaser.Equals(IdCard.Text)) Then
                        dataTmp = getDataService()
                        ' Service data goes to sector serToWrite + 2, block 0; service 1, for
                        ' example, goes to sector 3.
                        ShareCommunicationDev.writeSector((serToWrite + 2), RangeCardBlock.Block_0, dataTmp)
                        WStateCard = WriteCardState.writeCardData
                        waitForm.textData = "Scrittura servizio: " & SelectCalendar.Rows(posToWrite).Cells("Calendar").Value
                    Else
                        waitForm.Close()
                        endAcquisition()
                        ShareCommunicationDev.remoteMode("Card non", "valida")
                        MessageBox.Show("Erorre id card, prego controllare la card", "Errore id", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                End If
            Case WriteCardState.writeCardData
                wresp = ShareCommunicationDev.isWriteCard()
                If (wresp = RemoteResultStatus.REMOTE_RESULT_WRITE_OK) Then
                    ' posToWrite indexes SelectCalendar rows. After the last row the run either
                    ' goes to the final id check or, if services were removed, moves on to
                    ' clearing them.
                    posToWrite += 1
                    If (posToWrite = SelectCalendar.Rows.Count) Then
                        If (remListServ.Count = 0) Then
                            ShareCommunicationDev.startIdReadKey(ClearTimerPresenceCard.reset)
                            WStateCard = WriteCardState.readId_step3
                        Else
                            WStateCard = WriteCardState.StartCleanData

                        End If
                    Else
                        WStateCard = WriteCardState.readId_step2
                        ShareCommunicationDev.startIdReadKey(ClearTimerPresenceCard.reset)
                        ' The next service's id, read from the "IdServ" column like the first one.
                        serToWrite = CInt(SelectCalendar.Rows(posToWrite).Cells("IdServ").Value)
                    End If
                End If

            Case WriteCardState.StartCleanData
                ' posToWrite is reused here to index remListServ. The three entries become
                ' 16-character strings of ChrW(0), which overwrite each removed service's sector.
                posToWrite = 0
                idKey = New String(ChrW(0), 16)
                dataTmp = New String() {idKey, idKey, idKey}
                WStateCard = WriteCardState.PreCleanData
                waitForm.textData = "Rimozione calendari..."
            Case WriteCardState.PreCleanData
                ' remListServ holds service ids as strings, and Integer.Parse throws if one is not
                ' numeric. The sector is the same id + 2 used when writing.
                serToWrite = Integer.Parse(remListServ.ElementAt(posToWrite))
                ShareCommunicationDev.writeSector((serToWrite + 2), RangeCardBlock.Block_0, dataTmp)
                WStateCard = WriteCardState.cleanData
            Case WriteCardState.cleanData ' aspetto la fine della scrittura
                wresp = ShareCommunicationDev.isWriteCard()
                If (wresp = RemoteResultStatus.REMOTE_RESULT_WRITE_OK) Then
                    posToWrite += 1
                    ' After the last removed service, a clear-only run with no selected services
                    ' finishes here without a final id check or a trace; otherwise readId_step3
                    ' follows.
                    If (posToWrite = remListServ.Count) Then
                        If (SelectCalendar.Rows.Count = 0) Then
                            WStateCard = WriteCardState.stop
                            waitForm.Close()
                            endAcquisition()
                            MessageBox.Show("Rimozione calendari completata", "Operazione completata", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            MessageBox.Show("Rimuovere la card dal lettore prima di procedere", "Operazione completata", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ShareCommunicationDev.standAlone()
                            logicCardList.loadDataLogic(0, 4)
                            ' allCardString(1) is reset before the updateCard and relation calls
                            ' that follow.
                            allCardString(1) = 0

                            updateCard()
                            AddNewCLCLRelations()
                            CardTabState = Formstate.StartState

                            logicCardList.loadDataLogic(0, 1)
                            loadCardForUser()
                        Else
                            ShareCommunicationDev.startIdReadKey(ClearTimerPresenceCard.reset)
                            WStateCard = WriteCardState.readId_step3
                        End If

                    Else
                        WStateCard = WriteCardState.PreCleanData
                    End If
                End If

            Case WriteCardState.readId_step3
                ' Final check: the card must still carry IdCard.Text before the database is
                ' changed. What gets saved depends on CardTabState and on stCard from the first
                ' read.
                If (ShareCommunicationDev.isReadCard()) Then
                    idKey = ShareCommunicationDev.downloadIdKey()

                    If (idKey = IdCard.Text) Then


                        If (CardTabState = Formstate.NewState) Then

                            ' stCard was set at the first read. A freeCard already has a card row,
                            ' so that row is updated and the operation is traced as a mapping. Any
                            ' other state adds the card row. Both link the card to the user and
                            ' store the service relations.
                            If (stCard = LoggerEnumShare.StateCard.freeCard) Then
                                waitForm.Close()
                                endAcquisition()
                                ShareCommunicationDev.remoteMode("Card associata", "correttamente")
                                cardTextStatus.Text = "Card associata correttamente"
                                MessageBox.Show("Card associata correttamente", "Card creata", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                MessageBox.Show("Rimuovere la card dal lettore prima di procedere", "Operazione completata", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ShareCommunicationDev.standAlone()
                                logicCardList.loadDataLogic(0, 4)
                                allCardString(1) = 0

                                updateCard()
                                addCardToUser()
                                AddNewCLCLRelations()

                                traceCard(LoggerEnumShare.OperationLoggerCard.MapCard)
                                CardTabState = Formstate.StartState

                                logicCardList.loadDataLogic(0, 1)
                                loadCardForUser()
                            Else
                                waitForm.Close()
                                endAcquisition()
                                ShareCommunicationDev.remoteMode("Card programmata", "correttamente")
                                cardTextStatus.Text = "Card programmata correttamente."
                                MessageBox.Show(summaryService, "Card creata", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                MessageBox.Show("Rimuovere la card dal lettore prima di procedere", "Operazione completata", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ShareCommunicationDev.standAlone()
                                logicCardList.loadDataLogic(0, 4)
                                allCardString(1) = 0

                                addNewCard()
                                addCardToUser()
                                AddNewCLCLRelations()

                                traceCard(LoggerEnumShare.OperationLoggerCard.newCard)
                                CardTabState = Formstate.StartState

                                logicCardList.loadDataLogic(0, 1)
                                loadCardForUser()
                            End If

                        ElseIf (CardTabState = Formstate.EditState) Then

                            waitForm.Close()
                            endAcquisition()
                            ShareCommunicationDev.remoteMode("Card aggiornata", "correttamente")
                            cardTextStatus.Text = "Card aggiornata correttamente."
                            MessageBox.Show(summaryService, "Card aggiornata", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            MessageBox.Show("Rimuovere la card dal lettore prima di procedere", "Operazione completata", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ShareCommunicationDev.standAlone()
                            logicCardList.loadDataLogic(0, 4)
                            allCardString(1) = 0

                            ' Editing keeps the existing user link, so addCardToUser is not
                            ' called, and the operation is logged as an update.
                            updateCard()
                            AddNewCLCLRelations()

                            traceCard(LoggerEnumShare.OperationLoggerCard.updateCard)
                            CardTabState = Formstate.StartState

                            logicCardList.loadDataLogic(0, 1)
                            loadCardForUser()

                        End If
                    Else
                        ' A different card at this point aborts with nothing saved to the
                        ' database, even though the sectors were already written to the card read
                        ' earlier.
                        waitForm.Close()
                        endAcquisition()
                        ShareCommunicationDev.remoteMode("Card non", "valida")
                        MessageBox.Show("Erorre id card, prego controllare la card", "Errore id", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If

        End Select

    End Sub

End Class
