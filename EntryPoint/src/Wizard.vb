''' <summary>
''' Tool window whose tabs let the user edit stored defaults for a reader and for a card, loading
''' them on demand and saving them back through the shared message system. Each tab has a state
''' field that starts as DbChanged. Selecting the tab (or showing the form, for the reader tab) runs
''' that tab's set routine, which fills the controls from TabReaderDefault or TabCardDefault and the
''' class-by-service query, then sets the state to NoEvents so later visits keep the user's edits.
''' The card tab copies service rows from the AllCalendar grid into the SelectCalendar grid and
''' refuses duplicates. Save handlers write the controls back, report the task done and post a
''' StoreFormAndComponent envelope naming the tab page, while closing the form hides it so the same
''' instance is reused.
''' </summary>
Public Class Wizard

    Private Enum BgEvents As Integer

        NoEvents = 0
        DbChanged
        UpdateData

    End Enum

    Private rangeTimeState As BgEvents = BgEvents.DbChanged
    Private classState As BgEvents = BgEvents.DbChanged
    ''' <summary>
    ''' Read by setTabReader: DbChanged makes the next visit to the reader tab load its data, after
    ''' which it becomes NoEvents.
    ''' </summary>
    Private readerState As BgEvents = BgEvents.DbChanged
    Private txtMessState As BgEvents = BgEvents.DbChanged
    Private outstate As BgEvents = BgEvents.DbChanged
    ''' <summary>
    ''' Same role as readerState but for the card tab, and it is also read inside loadDataCard to
    ''' decide whether a query failure is reported.
    ''' </summary>
    Private cardState As BgEvents = BgEvents.DbChanged

    'effettuiamo la visualizzazione in modalita non modale
    'il tool è instanziabile solo a priori e gestiamo la modalita di chiusura
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        'Inizio codice dell'utente.
        'Aggiunta di eventuali inizializzazioni successive alla chiamata a InitializeComponent().
        'istruzioni eseguite la prima volta
        initObjectRangeTime()
        initLogisticsRangeTime()
        initObjectReader()
        initLogisticsReader()
        ' The card grids get their columns and styling once here; their rows are filled only when
        ' the card tab is first selected, through cardState.
        initObjectCard()
        initLogisticsCard()

    End Sub
    'inizializza l'oggetto LogisticsRangeTime
    Private Sub initLogisticsRangeTime()

    End Sub

    Private Sub initObjectRangeTime()
    End Sub
    'inizializza la gestione dell'oggetto dati lettore
    Private Sub initObjectReader()

    End Sub
    Private Sub initLogisticsReader()

    End Sub
    Private Sub loadDataRangeTime()

    End Sub
    Private Sub loadDataReader()

        Dim txt As String
        ' A Nothing result leaves the tab title and its edit box as set at design time; otherwise
        ' the stored title goes into both.
        txt = TabReaderDefault.getTxtForm
        If txt IsNot Nothing Then
            TabReader.Text = txt
            TxtTabReader.Text = txt
        End If
        ' The auto-increment flag is stored as text (SaveReader_Click writes Checked.ToString()),
        ' so this getter must hand back something assignable to a Boolean.
        IncReaderCk.Checked = TabReaderDefault.getAutoInc()
        IdReaderTxt.Text = TabReaderDefault.getDataReaderTxt()

        TxtRow1.Text = TabReaderDefault.getDataTxtRow1
        TxtRow2.Text = TabReaderDefault.getDataTxtRow2

    End Sub
    Private Sub configTabRangeTime(ByRef tabPage As TabPage)

    End Sub
    Private Sub setTabReader()
        ' UpdateData performs no action here; in every case the state ends as NoEvents, so the
        ' reader data is loaded from the defaults only on the first call and later calls leave the
        ' controls untouched.
        Select Case readerState
            Case BgEvents.DbChanged
                loadDataReader()
            Case BgEvents.UpdateData
        End Select
        readerState = BgEvents.NoEvents
    End Sub
    Private Sub configTabReader(ByRef tabPage As TabPage)

        'eseguo la modifica dello stato solo se necessario
        If tabPage.Equals(TabReader) Then
            setTabReader()
        End If

    End Sub
    Private Sub initObjectCard()

        ' Builds the AllCalendar columns from the ObjectForCard column count and names; the first
        ' two are hidden but still hold values that later code reads, such as the service id in
        ' column 0 used by AddCalendar_Click.
        Dim columnsDV() As System.Windows.Forms.DataGridViewTextBoxColumn = AllCalendar.dataGridViewTextBoxColumn _
                             (ObjectForCard.columnsForCardCount, "", ObjectForCard.columnsForCard)
        columnsDV(0).Visible = False
        columnsDV(1).Visible = False
        'configurazione dataGrid card
        AllCalendar.dataGridViewTextBoxColumnHeaderText(ObjectForCard.columnsForCard)

        AllCalendar.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        AllCalendar.AllowUserToAddRows = False
        AllCalendar.AllowUserToDeleteRows = False
        AllCalendar.AllowUserToOrderColumns = False
        AllCalendar.AllowUserToResizeColumns = True
        AllCalendar.AllowUserToResizeRows = False
        AllCalendar.ReadOnly = True
        AllCalendar.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        AllCalendar.ColumnHeadersVisible = True
        AllCalendar.RowHeadersVisible = False

        AllCalendar.ColumnHeadersDefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.ColumnHeadersDefaultCellStyle
        AllCalendar.RowHeadersDefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.RowHeadersDefaultCellStyle
        AllCalendar.DefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.DefaultCellStyle

        ' SelectCalendar gets its own columns from the virtual table definition; the header list
        ' below supplies seven names, and index 5 (Credito) and index 6 (CheckSector) are the
        ' slots AddCalendar_Click overwrites.
        columnsDV = SelectCalendar.dataGridViewTextBoxColumn(GestioneDb.VirtualTable_SelectCalendar._ColumnCount - 4, _
                                                             "", _
                                                             GestioneDb.VirtualTable_SelectCalendar._AllColumnsName)
        columnsDV(0).Visible = False ' id scrittura servizio
        columnsDV(1).Visible = False ' id scrittura classe

        ' Cells are made read-only column by column; editing of selected services goes through the
        ' ConfigService dialog opened on double-click.
        For n As Integer = 0 To columnsDV.Length - 1
            columnsDV(n).ReadOnly = True
        Next

        SelectCalendar.dataGridViewTextBoxColumnHeaderText(New String() {"Id", _
                                                                         "IdCls", _
                                                                         "Calendario", _
                                                                         "Servizio", _
                                                                         "D.Servizio", _
                                                                         "Credito", _
                                                                         "CheckSector"})

        SelectCalendar.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        SelectCalendar.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        SelectCalendar.AllowUserToAddRows = False
        SelectCalendar.AllowUserToDeleteRows = False
        SelectCalendar.AllowUserToOrderColumns = False
        SelectCalendar.AllowUserToResizeColumns = True
        SelectCalendar.AllowUserToResizeRows = False

        SelectCalendar.ColumnHeadersVisible = True
        SelectCalendar.RowHeadersVisible = False

        SelectCalendar.ColumnHeadersDefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.ColumnHeadersDefaultCellStyle
        SelectCalendar.RowHeadersDefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.RowHeadersDefaultCellStyle
        SelectCalendar.DefaultCellStyle.Font = ShareData.Fonts.FontsDataGridView.DefaultCellStyle


    End Sub
    Private Sub initLogisticsCard()

    End Sub

    Private Sub loadDataCard()

        Dim txt As String
        Dim substr() As String
        txt = TabCardDefault.getTxtForm
        If txt IsNot Nothing Then
            TabDataCard.Text = txt
            TxtTabCard.Text = txt
        End If

        cardWMessageTxt.Text = TabCardDefault.getWarningMessage()
        stopValidCard.Text = TabCardDefault.getEndValidCard()
        ' The stored selection is bound as the grid's DataSource, built against the grid's
        ' existing columns so the layout from initObjectCard is kept.
        SelectCalendar.DataSource = TabCardDefault.getSelectCalendar(SelectCalendar.Columns)

        Dim dT As DataTable = SqlServiceClassRelations.selectClassByService

        ' cardState is reset only after this method returns, so it still holds the value that
        ' caused the load; when the query returns Nothing the error box is shown and AllCalendar
        ' stays unfilled.
        If dT Is Nothing Then
            If cardState = BgEvents.DbChanged Then
                ShareMessageBox.select_ClassByServiceError()
            End If
            Return
        End If

        ' Rows are coloured by runs of equal class id in column 0: each time the id differs from
        ' the previous row the colour index advances. For class ids 3,3,7,7,2 the rows get
        ' allColorsCard(0),(0),(1),(1),(2).
        Dim classId As Integer = dT.Rows(0)(0)
        Dim currentClassId As Integer = 0
        Dim cell As New DataGridViewCellStyle
        cell.BackColor = ShareData.allColorsCard(0)

        ' Clearing first makes the grid row index equal to the loop index i, so Rows(i) below is
        ' the row just added.
        AllCalendar.Rows.Clear()

        Dim vRow As DataRow
        For i As UInt32 = 0 To dT.Rows.Count - 1
            vRow = dT.Rows(i)
            If vRow(0) = classId Then
                substr = DataUtility.ExtractData.getAllValueFromRow(vRow)
                AllCalendar.addRow(substr, False)
                AllCalendar.Rows(i).DefaultCellStyle = cell
            Else
                currentClassId = currentClassId + 1
                ' A fresh style object is needed per colour; reusing the old one would recolour
                ' every earlier row that shares it.
                cell = New DataGridViewCellStyle
                cell.BackColor = ShareData.allColorsCard(currentClassId)
                classId = dT.Rows(i)(0)
                AllCalendar.addRow(DataUtility.ExtractData.getAllValueFromRow(vRow), False)
                AllCalendar.Rows(i).DefaultCellStyle = cell
            End If
        Next

    End Sub
    Private Sub setTabCard()
        Select Case cardState
            Case BgEvents.DbChanged
                loadDataCard()
            Case BgEvents.UpdateData
        End Select
        ' Resetting to NoEvents keeps rows the user added or removed in SelectCalendar when the
        ' card tab is revisited.
        cardState = BgEvents.NoEvents
    End Sub
    Private Sub configTabCard(ByRef tabPage As TabPage)

        'eseguo la modifica dello stato solo se necessario
        If tabPage.Equals(TabDataCard) Then
            setTabCard()
        End If

    End Sub

    Private Sub addEventHandler()

    End Sub
    Private Sub removeEventHandler()

    End Sub


    Private Sub MailBox(ByRef message As GlobalEvents.Envelope)

    End Sub

    Private Sub Tools_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancelling the close and hiding instead keeps the instance and its loaded data; the
        ' Close buttons on each tab go through here too, so they only hide the window.
        e.Cancel = True
        Me.Visible = False

    End Sub
    Private Sub Tools_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Owner-draw mode is what makes ToolMainTab_DrawItem run for each tab header; the pages
        ' get the same BurlyWood as the selected header so they blend.
        ToolMainTab.DrawMode = TabDrawMode.OwnerDrawFixed

        Dim temp As TabPage
        For Each temp In ToolMainTab.TabPages
            temp.BackColor = Color.BurlyWood
        Next

    End Sub
    Private Sub ToolMainTab_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ToolMainTab.DrawItem

        Dim g As Graphics = e.Graphics

        Dim currentTab As TabPage = ToolMainTab.TabPages(e.Index)
        Dim currentBrush As Brush
        Dim style As New StringFormat

        ' The text rectangle starts 2 pixels lower and is 2 pixels shorter, so the bottom edge
        ' stays at the header's bottom while the text moves down.
        Dim drawRecF As New RectangleF(e.Bounds.X, _
                                       e.Bounds.Y + 2, _
                                       e.Bounds.Width, _
                                       e.Bounds.Height - 2)

        style.Alignment = StringAlignment.Center
        Dim txt As String
        txt = currentTab.Text

        ' The selected tab is painted as a BurlyWood ellipse, the others as Wheat rectangles; text
        ' is black and centred in both cases.
        If ToolMainTab.SelectedIndex = e.Index Then ' tab attivo
            currentBrush = New SolidBrush(Color.BurlyWood)
            g.FillEllipse(currentBrush, e.Bounds)
            currentBrush.Dispose()
            currentBrush = New SolidBrush(Color.Black)
            g.DrawString(txt, ToolMainTab.Font, currentBrush, drawRecF, style)
        Else
            currentBrush = New SolidBrush(Color.Wheat)
            g.FillRectangle(currentBrush, e.Bounds)
            currentBrush.Dispose()
            currentBrush = New SolidBrush(Color.Black)
            g.DrawString(txt, ToolMainTab.Font, currentBrush, drawRecF, style)
        End If
        ' Each branch disposes the fill brush before creating the text brush, so this releases the
        ' second brush; the StringFormat is disposed as well.
        currentBrush.Dispose()
        style.Dispose()

    End Sub

    Private Sub Tools_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' Runs whenever the hidden form is shown again; because readerState is NoEvents after the
        ' first load, only the first showing actually reads the defaults.
        If Me.Visible Then
            'forzo caricamento dei dati se visibile
            setTabReader()
        End If

    End Sub
    Private Sub ToolMainTab_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles ToolMainTab.Selected

        Dim selectTab As TabPage = ToolMainTab.SelectedTab

        ' Each config routine compares the selected page with its own tab, so at most one of them
        ' acts for a given selection.
        configTabRangeTime(selectTab)
        configTabReader(selectTab)
        configTabCard(selectTab)

    End Sub


    'azioni effettuati su controllo attivazione  esterno gestor
    Private Sub SaveRangeTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveRangeTime.Click

    End Sub
    'azioni effettuati su controllo attivazione  esterno gestor
    Private Sub CloseRangeTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseRangeTime.Click

        Me.Close()

    End Sub


    'azione effuate su attivazione componenti interni gestor
    Private Sub SaveCalendario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    'azione effuate su attivazione componenti interni gestor
    Private Sub ChiudiCalendario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    'azioni effettuati su controllo attivazione  esterno gestor
    Private Sub SaveReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveReader.Click

        Dim env As GlobalEvents.Envelope

        ' The tab title is updated immediately; during editing the typed title only appears in
        ' TabTxtReader via TxtTabReader_TextChanged.
        TabReaderDefault.setTxtForm(TxtTabReader.Text)
        TabReader.Text = TxtTabReader.Text
        TabReaderDefault.setAutoInc(IncReaderCk.Checked.ToString())
        TabReaderDefault.setDataReaderTxt(IdReaderTxt.Text)
        TabReaderDefault.setDataTxtRow1(TxtRow1.Text)
        TabReaderDefault.setDataTxtRow2(TxtRow2.Text)

        ShareForms.TaskDone(True, Me)

        ' The envelope is addressed by the tab page name and also lists it as the object to store;
        ' it is queued first and then deliveryLetters sends the queue.
        env = New GlobalEvents.Envelope(TabReader.Name, Nothing, ShareData.DataCommandMessage.StoreFormAndComponent, Nothing)
        env.loadObjectNames(New String() {TabReader.Name})
        ShareData.PostMan.loadEnvelope(env)
        ShareData.PostMan.deliveryLetters()

    End Sub
    'azioni effettuati su controllo attivazione  esterno gestor
    Private Sub CloseReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseReader.Click

        Me.Close()

    End Sub

    Private Sub TxtTabReader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTabReader.TextChanged

        ' Mirrors the edited title live into a separate label, so the real tab caption changes
        ' only on save.
        TabTxtReader.Text = TxtTabReader.Text

    End Sub


    'verifico la presenza di un servizio
    Private Function checkService(ByRef id As Integer, ByRef dv As ObjectGraphic.DataView) As Boolean

        ' Looks up the id as text in the IdServ column; any match means the service is already
        ' selected.
        Return dv.searchRows("IdServ", id.ToString).Length > 0

    End Function
    Private Sub SelectCalendar_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectCalendar.DoubleClick

        ' With no current row there is nothing to configure; otherwise the whole SelectCalendar
        ' grid is handed to the non-modal ConfigService dialog.
        If SelectCalendar.CurrentRow Is Nothing Then Return
        Dim dlg As ConfigService = ShareForms.ConfigService(False)
        dlg.configService = SelectCalendar
        dlg.Show()

    End Sub

    'aggiungo un servizio della risorsa 
    Private Sub AddCalendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCalendar.Click

        Dim rowIndex As Integer = AllCalendar.CurrentCellAddress.Y
        Dim rowCopy As DataGridViewRow
        Dim cell As DataGridViewCellStyle

        ' A Y of -1 means no current cell, so nothing is copied.
        If rowIndex = -1 Then
            Return
        Else
            rowCopy = AllCalendar.CurrentRow
            ' The source row's style is cloned so the copied row keeps its class colour without
            ' sharing the style object with AllCalendar.
            cell = rowCopy.DefaultCellStyle.Clone()
            ' verifica presenza elemento nella tabella
            If checkService(rowCopy.Cells(0).Value, SelectCalendar) Then
                MessageBox.Show("Servizio gia' utilizzato. Aiutati tramite i colori utilizzati per l'identificazione dei servizi", "Errore di associazione", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ' copiatura valori in tabella 
            Dim vls() As String = DataUtility.ExtractData.getAllValueFromRow(rowCopy)
            ' The copied values are resized to SelectCalendar's column count, padding with Nothing
            ' or dropping extra values, so that indexes 5 and 6 exist before they are set.
            ReDim Preserve vls(SelectCalendar.ColumnCount - 1)

            vls(6) = 15
            ' A newly added service starts with a credit of "0".
            vls(5) = "0" ' credito

            SelectCalendar.addRow(vls, False)
            ' cambiamento colore
            SelectCalendar.Rows(SelectCalendar.Rows.Count - 1).DefaultCellStyle = cell
        End If

    End Sub
    'rimuovo un servizio
    Private Sub RemoveCalendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveCalendar.Click

        Dim rowIndex As Integer = SelectCalendar.CurrentCellAddress.Y
        ' Without a current cell the index is -1 and nothing is removed.
        If rowIndex = -1 Then Return
        SelectCalendar.Rows.RemoveAt(rowIndex)

    End Sub


    'azioni effettuati su controllo attivazione  esterno gestor
    Private Sub SaveCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCard.Click

        Dim env As GlobalEvents.Envelope
        TabCardDefault.setTxtForm(TxtTabCard.Text)
        TabDataCard.Text = TxtTabCard.Text

        TabCardDefault.setWarningMessage(cardWMessageTxt.Text)
        TabCardDefault.setEndValidCard(stopValidCard.Text)
        ' The grid itself is passed, so the stored selection is taken from its current rows,
        ' including added and removed ones.
        TabCardDefault.setSelectCalendar(SelectCalendar)

        ShareForms.TaskDone(True, Me)

        ' Same store-and-deliver sequence as SaveReader_Click, addressed to the card tab page.
        env = New GlobalEvents.Envelope(TabDataCard.Name, Nothing, ShareData.DataCommandMessage.StoreFormAndComponent, Nothing)
        env.loadObjectNames(New String() {TabDataCard.Name})
        ShareData.PostMan.loadEnvelope(env)
        ShareData.PostMan.deliveryLetters()

    End Sub
    'azioni effettuati su controllo attivazione  esterno gestor
    Private Sub CloseCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseCard.Click

        Me.Close()

    End Sub
    Private Sub TxtTabCard_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTabCard.TextChanged
        ' Live preview of the card tab title; TabDataCard's caption changes only in
        ' SaveCard_Click.
        TabTxtCard.Text = TxtTabCard.Text
    End Sub

End Class
