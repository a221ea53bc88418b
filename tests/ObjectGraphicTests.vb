Imports Xunit
Imports ObjectGraphic
Imports MDGV = ObjectGraphic.ManagementDataGridView

Public Class ObjectGraphicTests
    ''' <summary>
    ''' Statuses raised by EventOperationAddRow, kept in the order they arrive.
    ''' </summary>
    Private addStatus As New List(Of MDGV.StatusOperation)
    ''' <summary>
    ''' Stays at -1 unless EventCheckTypeNotValid fires. It then holds the position of the value
    ''' with the wrong type.
    ''' </summary>
    Private badTypeAt As Integer = -1
    Private sqlSeen As New List(Of String)

    ''' <summary>
    ''' The signature, ByRef row included, has to match the grid's event so AddHandler accepts it.
    ''' Only the status is kept.
    ''' </summary>
    Private Sub OnAdd(ByRef row As DataGridViewRow, ByVal rowPos As Integer, ByVal data As MDGV.StatusOperation)
        addStatus.Add(data)
    End Sub

    Private Sub OnBadType(ByVal pos As Integer)
        badTypeAt = pos
    End Sub

    Private Sub OnSql(ByVal data As MDGV.OperationSql, ByRef row As DataGridViewRow, ByVal sql As String, ByRef noErrors As Boolean)
        sqlSeen.Add(sql)
        noErrors = True
    End Sub

    ' grid with user columns Id, Nome (text) and Attivo (check)
    Private Shared Function NewGrid() As MDGV
        ' AllowUserToAddRows is off so the grid's blank new-row line is not counted in Rows.Count.
        ' The columns are Id and Nome (text, default "") followed by Attivo (check box, default
        ' False), the same order UserTable and the info table use.
        Dim g As New MDGV
        g.DataGridViewObject.AllowUserToAddRows = False
        g.dataGridViewTextBoxColumn(2, "", New String() {"Id", "Nome"})
        g.dataGridViewCheckBoxColumn(1, False, New String() {"Attivo"})
        Return g
    End Function

    Private Shared Function UserTable(ParamArray rows As Object()()) As DataTable
        Dim t As New DataTable
        ' Attivo is typed Boolean so rows loaded into the check-box column keep real Boolean
        ' values.
        t.Columns.Add("Id") : t.Columns.Add("Nome") : t.Columns.Add("Attivo", GetType(Boolean))
        For Each r In rows
            t.Rows.Add(r)
        Next
        Return t
    End Function

    <Fact>
    Public Sub GridAddsRowsAndTracksTheirState()
        Dim g As MDGV = NewGrid()
        AddHandler g.EventOperationAddRow, AddressOf OnAdd
        AddHandler g.EventCheckTypeNotValid, AddressOf OnBadType
        ' Chooses that addRow reports its outcome through EventOperationAddRow instead of building
        ' SQL.
        Dim ev = MDGV.EventManualManagement.EventOperationAddRow
        ' Nothing means no SQL-info errors to report, and the new row starts in state Added.
        Assert.Null(g.addRow(New Object() {"1", "Anna", True}, False, ev))
        Assert.Equal(MDGV.RowState.Added, g.getStateRow(0))
        Assert.Null(g.removeRow(0, 0)) ' only a Saved row can be removed
        ' addRowDone turns an Added row into Saved only once; the second call returns False
        ' because the row is no longer Added.
        Assert.True(g.addRowDone(0))
        Assert.False(g.addRowDone(0))
        Assert.Equal(MDGV.RowState.Saved, g.getStateRow(0))
        ' An index past the last row gives notValid rather than throwing.
        Assert.Equal(MDGV.RowState.notValid, g.getStateRow(4))
        Assert.Equal(New Object() {"1", "Anna", True}, g.getDataTable.Rows(0).ItemArray)
        Assert.Equal(New Object() {"1", "Anna", True}, g.toStringArray(g.DataGridViewObject.Rows(0)))

        Assert.Null(g.addRow(New Object() {"2", "Bob"}, False, ev))
        Assert.Null(g.addRow(New Object() {"2", Nothing, "yes"}, False, ev))
        Assert.Equal(New MDGV.StatusOperation() {MDGV.StatusOperation.DataNotValid, MDGV.StatusOperation.DataTypeNotValid}, addStatus.ToArray)
        Assert.Equal(2, badTypeAt)
        Assert.Equal(1, g.DataGridViewObject.Rows.Count)
        ' A further column definition on a grid that is already built throws.
        Assert.Throws(Of Exception)(Function() g.dataGridViewTextBoxColumn(2, "", New String() {"x"}))
    End Sub

    <Fact>
    Public Sub GridLoadsRowsFromATable()
        Dim g As MDGV = NewGrid()
        ' The table's column count matches the grid's, so both rows are loaded and marked Saved.
        g.setDataTable = UserTable({"1", "Anna", True}, {"2", "Bob", False})
        Assert.Equal(2, g.DataGridViewObject.Rows.Count)
        Assert.Equal(MDGV.RowState.Saved, g.getStateRow(1))
        Assert.Single(g.searchRows("Nome", "Bob"))
        ' An unknown column name throws rather than returning no rows.
        Assert.Throws(Of Exception)(Function() g.searchRows("None", "Bob"))
        Dim narrow As New DataTable
        narrow.Columns.Add("Id")
        g.setDataTable = narrow ' column count differs: rows stay
        Assert.Equal(2, g.DataGridViewObject.Rows.Count)
        g.dataMaxRows = 3 ' a fixed row count: the rows past the table stay as defaults
        g.setDataTable = UserTable({"1", "Anna", True})
        ' With dataMaxRows at 3 and one table row, row 0 is Saved and rows 1 and 2 are defaults
        ' left as Added.
        Assert.Equal(3, g.DataGridViewObject.Rows.Count)
        Assert.Equal(MDGV.RowState.Saved, g.getStateRow(0))
        Assert.Equal(MDGV.RowState.Added, g.getStateRow(2))
    End Sub

    <Fact>
    Public Sub GridBuildsSqlFromItsTableInfo()
        Dim g As MDGV = NewGrid()
        ' Asking for SQL before any table info exists returns dataTableInfoNotPresent, but the row
        ' is still added, so removeRowBruteForce clears it whatever its state.
        Dim missing As ArrayList = g.addRow(New Object() {"5", "X", True}, False, MDGV.EventManualManagement.EventCreateSqlCommand)
        Assert.Equal(New Object() {MDGV.EventErrorCreateSqlCommandMessage.dataTableInfoNotPresent}, missing.ToArray)
        g.removeRowBruteForce(0)

        ' The DataTable name, Utenti, becomes the table name in the SQL. Each row describes one
        ' grid column: its name, a key marker and a size.
        Dim info As New DataTable("Utenti")
        info.Columns.Add("Col") : info.Columns.Add("Key") : info.Columns.Add("Dim", GetType(Integer))
        info.Rows.Add("Id", "PRIMARY KEY", DBNull.Value)
        info.Rows.Add("Nome", DBNull.Value, 50)
        info.Rows.Add("Attivo", DBNull.Value, DBNull.Value)
        g.setTablesInfo = New DataTable() {info} ' refused: metadata names not set yet
        ' The overload without values still adds a row and still reports the missing info, so that
        ' row is removed too.
        Assert.Equal(New Object() {MDGV.EventErrorCreateSqlCommandMessage.dataTableInfoNotPresent}, g.addRow(False, 0).ToArray)
        g.removeRowBruteForce(0)
        ' These name which info columns hold the key marker, the column name and the size. They
        ' are set before setTablesInfo, which is then accepted.
        g.setPrimaryKeyColumnNameValue = "Key"
        g.setColumnNameValue = "Col"
        g.setColumnDimensionValue = "Dim"
        g.setTablesInfo = New DataTable() {info}

        g.setDataTable = UserTable({"7", "O'Hara", True})
        ' The key is left out of the SET list and the WHERE uses the old key 7, so the new Id 9 is
        ' ignored. False becomes 0, text is quoted and the numeric key is not.
        Dim upd As ArrayList = g.updateDataIntoRow(0, New Object() {"9", "Bob", False}, 0)
        Assert.Equal(New Object() {"update Utenti set Nome = 'Bob',Attivo = 0 where Id = 7;"}, upd.ToArray)
        Assert.Equal("7", g.DataGridViewObject.Rows(0).Cells("Id").Value) ' keys are not rewritten
        ' removeRow only marks the row Removed and returns its delete; removeRowDone takes the row
        ' out of the grid.
        Assert.Equal(New Object() {"delete from Utenti where Id = 7;"}, g.removeRow(0, 0).ToArray)
        Assert.Equal(MDGV.RowState.Removed, g.getStateRow(0))
        Assert.True(g.removeRowDone(0))
        Assert.Equal(0, g.DataGridViewObject.Rows.Count)

        AddHandler g.EventCreateSqlCommand, AddressOf OnSql
        ' With a handler attached, each statement goes to OnSql, and because the handler reports
        ' no errors the returned list is empty. Column names are bracketed, the apostrophe in
        ' D'Eve is doubled, and True becomes 1.
        Assert.Empty(g.addRow(New Object() {"3", "D'Eve", True}, False, MDGV.EventManualManagement.EventCreateSqlCommand))
        Assert.Equal(New String() {"Insert into Utenti ([Id],[Nome],[Attivo]) VALUES(3,'D''Eve',1);"}, sqlSeen.ToArray)
    End Sub

    <Fact>
    Public Sub ColorLogicPaintsOldAndNewRows()
        Dim g As MDGV = NewGrid()
        g.addRow(New Object() {"1", "on", True}, False, 0)
        Dim colors As New Dictionary(Of String, Color) From {{"on", Color.Green}, {"off", Color.Red}}
        ' Colouring by a column the grid lacks throws.
        Assert.Throws(Of Exception)(Sub() g.dataGridViewRowsColor(New ColorDGVRows("Stato", colors)))
        ' Colours are chosen by the value in Nome: the row already present and the rows added
        ' later are both painted. A value with no entry, such as "other", leaves BackColor as
        ' Color.Empty.
        g.dataGridViewRowsColor(New ColorDGVRows("Nome", colors))
        g.addRow(New Object() {"2", "off", True}, False, 0)
        g.addRow(New Object() {"3", "other", True}, False, 0)
        Dim rows = g.DataGridViewObject.Rows
        Assert.Equal(Color.Green, rows(0).DefaultCellStyle.BackColor)
        Assert.Equal(Color.Red, rows(1).DefaultCellStyle.BackColor)
        Assert.True(rows(2).DefaultCellStyle.BackColor.IsEmpty)
    End Sub

    <Fact>
    Public Sub DataViewAddsSearchesAndBindsRows()
        Dim dv As New ObjectGraphic.DataView
        dv.configDefaultDataView()
        dv.dataGridViewTextBoxColumn(2, "-", New String() {"IdServ", "Nome"})
        ' Header texts are assigned by position to the columns just created.
        dv.dataGridViewTextBoxColumnHeaderText(New String() {"Servizio", "Nome"})
        Assert.Equal("Servizio", dv.Columns(0).HeaderText)
        dv.addRow(New Object() {"1", "Palestra"}, True)
        dv.addRow(New Object() {"2", "Piscina"}, False)
        ' A value count that differs from the column count throws.
        Assert.Throws(Of Exception)(Sub() dv.addRow(New Object() {"3"}, False))
        Assert.Equal("Piscina", dv.searchRows("IdServ", "2")(0).Cells(1).Value)
        ' Searching by an unknown column name throws.
        Assert.Throws(Of Exception)(Function() dv.searchRows("Id", "2"))

        Dim t As New DataTable
        ' With auto_column on, the grid builds its columns from the table and takes each header
        ' text from the DataColumn's Namespace.
        t.Columns.Add("a", GetType(Integer)).Namespace = "Colonna A"
        t.Rows.Add(5)
        dv.DataSource = t ' column count differs and auto_column is off: the grid empties
        Assert.Equal(0, dv.Rows.Count)
        dv.auto_column = True
        dv.DataSource = t
        Assert.Equal(1, dv.Columns.Count)
        Assert.Equal("Colonna A", dv.Columns(0).HeaderText)
        Assert.Equal(5, dv.Rows(0).Cells(0).Value)
        ' A data source that is not a DataTable throws.
        Assert.Throws(Of Exception)(Sub() dv.DataSource = "text")
    End Sub

    <Fact>
    Public Sub FasciaOrariaOffersHoursMinutesAndDays()
        Dim fo As New FasciaOraria
        fo.CreateControl()
        Assert.Equal(24, fo.startH.Items.Count)
        ' The hour lists hold 24 two-digit entries ("00" to "23") and the minute lists hold 60.
        Assert.Equal("07", fo.startH.Items(7))
        Assert.Equal(60, fo.endM.Items.Count)
        ' Boxes d1 to d7 map to indexes 0 to 6 of checkBoxData_, so d2 and d7 set indexes 1 and 6.
        CType(fo.Controls.Find("d2", True)(0), CheckBox).Checked = True
        CType(fo.Controls.Find("d7", True)(0), CheckBox).Checked = True
        Assert.Equal(New Boolean() {False, True, False, False, False, False, True}, fo.checkBoxData_)
        Dim below As New FasciaOraria
        fo.Location = New Point(10, 20)
        ' setDown_ places the control directly under fo, at the same X and at Y = 20 + fo.Height.
        below.setDown_ = fo
        Assert.Equal(New Point(10, 20 + fo.Height), below.Location)
    End Sub

    <Fact>
    Public Sub TimeRangesLoadFromDataSetIntoTheSelector()
        ' Row layout: Id, description, seven day flags, then eight time strings, 17 fields in all,
        ' matching _data.Length.
        Dim t As New DataTable
        t.Columns.Add("Id") : t.Columns.Add("Desc")
        Dim days As String() = {"L", "Ma", "Me", "G", "V", "S", "D"}
        Dim times As String() = {"h1", "m1", "h2", "m2", "h3", "m3", "h4", "m4"}
        For Each d In days : t.Columns.Add(d, GetType(Boolean)) : Next
        For Each h In times : t.Columns.Add(h) : Next
        t.Rows.Add("1", "Mattina", True, True, True, True, True, False, False, "08", "00", "12", "30", "00", "00", "00", "00")
        t.Rows.Add("2", "Festivi", False, False, False, False, False, True, True, "10", "15", "18", "45", "00", "00", "00", "00")
        Dim ds As New DataSet
        ds.Tables.Add(t)
        ' Table index 1 does not exist in a DataSet holding one table, so the result is Nothing.
        Assert.Null(ConfigDataTime.extractConfigDataTimeFromDataset(ds, 1, {"Id", "Desc"}, days, times))
        Dim list = ConfigDataTime.extractConfigDataTimeFromDataset(ds, 0, {"Id", "Desc"}, days, times)
        Assert.Equal(2, list.Count)
        Assert.Equal(17, list(1)._data.Length)
        Assert.Equal(New Object() {"2", "Festivi", False, False, False, False, False, True, True, "10"}, list(1)._data.Take(10).ToArray)

        Dim sel As New FasciaOrariaOnlyReadSelect
        Dim find = Function(name As String) sel.Controls.Find(name, True)(0)
        ' Setting the list selects its first entry and fills the fields. endH1 shows that entry's
        ' third time value ("12") and endM1 its fourth.
        sel._setDataList = list.ToArray
        Assert.Same(list(0), sel._getDataSelected)
        Assert.Equal("12", find("endH1").Text)
        Assert.True(CType(find("d1"), CheckBox).Checked)
        ' Changing the combo selection reloads the fields from entry 1: "45" is its m2 and its day
        ' flags start with False and end with True.
        CType(find("ComboBoxListDataTime"), ComboBox).SelectedIndex = 1
        Assert.Equal("45", find("endM1").Text)
        Assert.False(CType(find("d1"), CheckBox).Checked)
        Assert.True(CType(find("d7"), CheckBox).Checked)
        ' A list containing Nothing is rejected whole, so entry 1 stays selected.
        sel._setDataList = New ConfigDataTime() {list(0), Nothing} ' ignored as a whole
        Assert.Same(list(1), sel._getDataSelected)
    End Sub
End Class
