' A report viewer control that runs the report's SQL through a ComReport, shows the result in a
' grid, and lets the user filter rows and reformat columns. Dragging a grid cell onto
' OperationList registers a column conversion in listOperation. Dragging it onto SelColumn picks
' the column for comparison filters, which the date pickers or ValueData plus OpSelect store in
' listSelect. Every change reruns LoadFilter, which queries again, applies the filters and then
' the conversions. The report and sqlReport properties must be set before the control becomes
' visible, because showing it calls loadDataLog, which reads them.
Imports ObjectGraphic
Imports DataUtility
Public Class AdvReport

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        initObjectForm()

    End Sub
    ''' <summary>
    ''' Sets up the grid and the operator combo, and creates the two lists that every drag and
    ''' filter handler uses, so it must run before any of them.
    ''' </summary>
    Private Sub initObjectForm()
        ListDataView.ReadOnly = True
        ListDataView.auto_column = True
        ListDataView.AllowUserToAddRows = False
        ListDataView.AllowUserToDeleteRows = False

        Dim arrOp() As String = {"Maggiore", "Minore", "Uguale", "Sottoricerca"}
        Dim arrObjType(arrOp.Length - 1) As ObjectBox

        ' The first argument matches the Operation values MajorData to LikeData, which
        ' ValueData_TextChanged compares against. The third is the operator text placed between
        ' the bracketed column name and the value.
        arrObjType(0) = New ObjectBox(2, arrOp(0), " >= ")
        arrObjType(1) = New ObjectBox(3, arrOp(1), " <= ")
        arrObjType(2) = New ObjectBox(4, arrOp(2), " = ")
        arrObjType(3) = New ObjectBox(5, arrOp(3), " like ")

        OpSelect.Items.Clear()
        OpSelect.Items.AddRange(arrObjType)

        ListDataView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

        listOperation = New List(Of ObjectBox)
        listSelect = New List(Of ObjectBox)
    End Sub
    Private Sub initLogisticsObjectTabLogCard()
    End Sub

#Region "variabili"
    Private manReport As ComReport
    Private sqlData As String
    Private idRep As String
    Private name_Report As String
    Private table As DataTable
    Private listOperation As List(Of ObjectBox)
    Private listSelect As List(Of ObjectBox)
    Private selObj As ObjectBox

    ''' <summary>
    ''' Values 0 and 1 are the first ObjectBox argument used by the start and stop date filters.
    ''' Values 2 to 5 are used by the operator items.
    ''' </summary>
    Private Enum Operation
        TimeStart = 0
        TimeStop = 1
        MajorData = 2
        MinorData = 3
        EqualData = 4
        LikeData = 5
    End Enum
#End Region

#Region "FUNZIONI & SUBS"
    ''' <summary>
    ''' Column names come from Me.table, the last loaded result, not from the parameter, so
    ''' loadDataLog must have run and both tables must have the same column count. Every column is
    ''' String, so LoadFunction can put text into any cell.
    ''' </summary>
    Private Function cloneTable(ByRef table As DataTable) As DataTable
        Dim newTable As New DataTable
        For Each col As DataColumn In Me.table.Columns
            newTable.Columns.Add(col.ColumnName, Type.GetType("System.String"))
        Next
        For Each row As DataRow In table.Rows
            newTable.Rows.Add(row.ItemArray)
        Next
        Return newTable
    End Function

    ''' <summary>
    ''' Rebuilds the grid contents as an all-String table with one column per grid column, hidden
    ''' ones included. The cell values come from ExtractData.getAllValueFromRow.
    ''' </summary>
    Private Function getDataReport() As DataTable
        Dim tb As New DataTable
        Dim cols As Byte = 0
        Dim countCol As Byte = ListDataView.Columns.Count

        For Each col As DataGridViewColumn In ListDataView.Columns
            tb.Columns.Add(col.Name, Type.GetType("System.String"))
        Next
        For Each row As DataGridViewRow In ListDataView.Rows
            tb.Rows.Add(ExtractData.getAllValueFromRow(row))
        Next
        Return tb
    End Function


    ''' <summary>
    ''' Adds one checked item per result column, in column order, so ColumnList index i is grid
    ''' column i, as ColumnList_ItemCheck assumes.
    ''' </summary>
    Private Sub loadListColumns()
        ColumnList.Items.Clear()
        If table.Columns IsNot Nothing Then
            For Each col As DataColumn In table.Columns
                ColumnList.Items.Add(col.ColumnName, True)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Full reset: clears the grid, queries again, rebinds, and drops all filters, conversions and
    ''' the selected column. Without a ComReport the grid stays empty.
    ''' </summary>
    Private Sub loadDataLog()
        ListDataView.cleanAllData()
        ListDataView.Columns.Clear()
        If manReport IsNot Nothing Then

            table = manReport.executeQuery(sqlData)
            ListDataView.DataSource = table
            CountElement.Text = table.Rows.Count
            loadListColumns()

            ' Going back to value mode hides the date pickers. selObj is cleared again below
            ' because the event does not fire when the index is already 0.
            ComboMode.SelectedIndex = 0
            listOperation.Clear()
            listSelect.Clear()
            selObj = Nothing

        End If
    End Sub

    Private Sub loadReaderParDefault()
    End Sub

    Private Sub setTabLogCard()
        loadDataLog()
    End Sub
    ''' <summary>
    ''' The query runs again on each call, so the grid shows current data even when only a filter
    ''' changed.
    ''' </summary>
    Private Sub LoadFilter(ByRef loadAbort As Boolean)
        Dim tb As DataTable = manReport.executeQuery(sqlData)
        tb = cloneTable(tb)

        ' With False (RemFilter) the stored filters are skipped for this display but kept, so the
        ' next filter change applies them all again.
        If loadAbort Then
            Dim j As String = ""
            For i As Integer = 0 To listSelect.Count - 1
                If i > 0 Then
                    j += " and "
                End If
                ' Joins the stored expressions, for example "[Data] >= 45000.5 and [Nome] like
                ' '*ab*'".
                j += listSelect(i).selectData
            Next
            If j.Length > 0 Then
                ' Selects from Me.table, which keeps the original column types, so numeric and
                ' date comparisons are not done on strings. The matching rows then replace the
                ' fresh rows.
                Dim dr() As DataRow = table.Select(j)
                tb.Clear()
                For Each row As DataRow In dr
                    tb.Rows.Add(row.ItemArray)
                Next
            End If
        End If

        ' Conversions run after filtering, so filter expressions always compare raw values, in the
        ' order the conversions were dropped.
        For Each obj As ObjectBox In listOperation
            LoadFunction(obj.indFunction, obj.indColumn, tb)
        Next

        ListDataView.cleanAllData()
        ListDataView.DataSource = tb
        CountElement.Text = tb.Rows.Count
    End Sub
    ''' <summary>
    ''' indFunc is the OperationList index stored at drop time. Only 0 and 1 do anything. A cell
    ''' that fails to convert is left as it was.
    ''' </summary>
    Private Sub LoadFunction(ByVal indFunc As Integer, ByVal indColumn As Integer, ByRef tb As DataTable)
        Select Case indFunc
            Case 0
                Dim countRow As UInteger = tb.Rows.Count
                For i As Long = 0 To countRow - 1
                    Try
                        ' For example "45000.5" becomes "45000,5" before CDbl. The result is read
                        ' as an OLE Automation date, and the Date is stored back as text in the
                        ' String column.
                        Dim str As String = CStr(tb.Rows(i)(indColumn)).Replace(".", ",")
                        tb.Rows(i)(indColumn) = Date.FromOADate(CDbl(str))
                    Catch ex As Exception

                    End Try
                Next
            Case 1
                Dim countRow As UInteger = tb.Rows.Count
                For i As Long = 0 To countRow - 1
                    Try
                        ' A value that CBool reads as True, such as "True", becomes "Consentito".
                        ' Anything else that converts becomes "Negato".
                        If CBool(tb.Rows(i)(indColumn)) Then
                            tb.Rows(i)(indColumn) = "Consentito"
                        Else
                            tb.Rows(i)(indColumn) = "Negato"
                        End If
                    Catch ex As Exception

                    End Try
                Next
        End Select
    End Sub
#End Region

#Region "EVENTI"

    Private Sub LogCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Each time the control is shown, data is reloaded and all filters and conversions are
    ''' cleared.
    ''' </summary>
    Private Sub LogCard_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            setTabLogCard()
        End If
    End Sub
#Region "PULSANTIERA"
    Private Sub ReloadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadData.Click
        loadDataLog()
    End Sub

    Private Sub TrashReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrashReport.Click
        manReport.removeReport(idRep, Me)
    End Sub

    ''' <summary>
    ''' Exports what the grid shows, with hidden columns dropped, under the report name as header.
    ''' </summary>
    Private Sub ReportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportData.Click
        Dim tb As DataTable = Me.getDataReport()
        For Each col As DataGridViewColumn In ListDataView.Columns
            If col.Visible = False Then
                tb.Columns.Remove(col.Name)
            End If
        Next
        Dim rep As New ReportTable
        rep.dataSource = tb
        rep.headerReport = name_Report
        rep.Show()
    End Sub
    Private Sub RemFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemFilter.Click
        LoadFilter(False)
    End Sub
#End Region

    Private Sub ListDataView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListDataView.MouseDown
        ' The drag carries the cell under the mouse, a Point whose X is the column index: under
        ' Mono CurrentCellAddress has not moved to it yet. Both drop targets accept only a Point.
        Dim hit As DataGridView.HitTestInfo = ListDataView.HitTest(e.X, e.Y)
        ' HitTest gives -1 indexes when the click misses a cell. SelColumn_DragDrop ignores a
        ' negative column.
        ListDataView.DoDragDrop(New Point(hit.ColumnIndex, hit.RowIndex), DragDropEffects.Copy)
    End Sub

    Private Sub OperationList_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles OperationList.DragEnter
        If e.Data.GetDataPresent(GetType(Point)) Then
            e.Effect = DragDropEffects.Copy
        Else : e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' An entry pairs the selected operation with the dropped column index. A repeated drop only
    ''' refreshes the grid instead of adding a duplicate.
    ''' </summary>
    Private Sub OperationList_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles OperationList.DragDrop
        Dim index As Point = CType(e.Data.GetData(GetType(Point)), Point)
        Dim indexLStart As New ObjectBox(OperationList.SelectedIndex, index.X)
        For Each obj As ObjectBox In listOperation
            If obj.Equals(indexLStart) Then
                LoadFilter(True)
                Return
            End If
        Next
        listOperation.Add(New ObjectBox(OperationList.SelectedIndex, index.X))
        LoadFilter(True)
    End Sub

    Private Sub SelColumn_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SelColumn.DragEnter
        If e.Data.GetDataPresent(GetType(Point)) Then
            e.Effect = DragDropEffects.Copy
        Else : e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub SelColumn_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SelColumn.DragDrop
        Dim index As Point = CType(e.Data.GetData(GetType(Point)), Point)
        If index.X < 0 Then Return
        ' The third argument stores the column's type name, such as "System.String". The filter
        ' handlers check it with Contains("String") to decide whether to quote the value.
        selObj = New ObjectBox(0, table.Columns(index.X).ColumnName, table.Columns(index.X).DataType.FullName)
        SelColumn.Text = table.Columns(index.X).ColumnName
    End Sub
    Private Sub DateTimeStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimeStart.ValueChanged
        If selObj Is Nothing Then Return
        ' The date becomes an OLE Automation number with '.' as decimal separator, as DataTable
        ' expressions need, for example "[Data] >= 45000.5". If an entry already matches, only its
        ' expression is replaced, so each column has at most one start bound.
        Dim str1 As String = DateTimeStart.Value.ToOADate.ToString.Replace(",", ".")
        If selObj.selectData.Contains("String") Then str1 = String.Format("'{0}'", str1)
        Dim FilterObj As New ObjectBox(0, SelColumn.Text, "[" & SelColumn.Text & "] >= " & str1)
        For Each obj As ObjectBox In listSelect
            If obj.Equals(FilterObj) Then
                obj.selectData = FilterObj.selectData
                LoadFilter(True)
                Return
            End If
        Next
        listSelect.Add(FilterObj)
        LoadFilter(True)
    End Sub

    Private Sub DateTimeStop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimeStop.ValueChanged
        If selObj Is Nothing Then Return
        Dim str1 As String = DateTimeStop.Value.ToOADate.ToString.Replace(",", ".")
        If selObj.selectData.Contains("String") Then str1 = String.Format("'{0}'", str1)
        ' Same as the start picker with code 1 and "<=", giving at most one end bound per column.
        Dim FilterObj As New ObjectBox(1, SelColumn.Text, "[" & SelColumn.Text & "] <= " & str1)
        For Each obj As ObjectBox In listSelect
            If obj.Equals(FilterObj) Then
                obj.selectData = FilterObj.selectData
                LoadFilter(True)
                Return
            End If
        Next
        listSelect.Add(FilterObj)
        LoadFilter(True)
    End Sub

    Private Sub ValueData_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValueData.TextChanged
        If selObj Is Nothing Then Return
        Dim op As ObjectBox = OpSelect.SelectedItem
        If op Is Nothing Then Return
        ' The probe has an empty expression, so the lookups below find an entry only if
        ' ObjectBox.Equals ignores the expression.
        Dim FilterObj As New ObjectBox(op.indFunction, SelColumn.Text, "")
        ' Clearing the text removes the matching filter. If nothing matches, the incomplete
        ' expression built below fails the trial Select and the handler returns.
        If ValueData.TextLength = 0 Then
            For i As Integer = 0 To listSelect.Count - 1
                If listSelect(i).Equals(FilterObj) Then
                    listSelect.RemoveAt(i)
                    LoadFilter(True)
                    Return
                End If
            Next
        End If

        Dim fil As String = ValueData.Text
        ' Like applies only to string columns; on others the handler returns with no change.
        ' Quotes are doubled, so ab'c gives "[Nome] like '*ab''c*'".
        If op.indFunction = Operation.LikeData Then

            If selObj.selectData.Contains("String") Then
                fil = String.Format("'*{0}*'", fil.Replace("'", "''"))
            Else : Return
            End If
            FilterObj.selectData = "[" & SelColumn.Text & "]" & op.selectData & fil
        Else
            If selObj.selectData.Contains("String") Then fil = String.Format("'{0}'", fil.Replace("'", "''"))
            FilterObj.selectData = "[" & SelColumn.Text & "]" & op.selectData & fil
        End If
        ' A trial Select on Me.table drops expressions DataTable cannot parse or evaluate, such as
        ' text against a numeric column. The previous filter for that pair stays in use.
        Try
            table.Select(FilterObj.selectData)
        Catch ex As Exception
            Return
        End Try


        For Each obj As ObjectBox In listSelect
            If obj.Equals(FilterObj) Then
                obj.selectData = FilterObj.selectData
                LoadFilter(True)
                Return
            End If
        Next
        listSelect.Add(FilterObj)
        LoadFilter(True)

    End Sub

    ''' <summary>
    ''' ItemCheck fires before the state changes, so CurrentValue is the old state. Unchecking a
    ''' checked item hides the column.
    ''' </summary>
    Private Sub ColumnList_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ColumnList.ItemCheck
        If e.CurrentValue <> CheckState.Checked Then
            ListDataView.Columns(e.Index).Visible = True
        Else
            ListDataView.Columns(e.Index).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Mode 0 shows the operator and value inputs, mode 1 shows the date range. Both clear the
    ''' selected column, so a new drag is needed, but stored filters stay.
    ''' </summary>
    Private Sub ComboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMode.SelectedIndexChanged
        DateTimeStart.Visible = False
        DateTimeStop.Visible = False
        ValueData.Visible = False
        OpSelect.Visible = False
        selObj = Nothing
        SelColumn.Clear()
        Select Case ComboMode.SelectedIndex
            Case 0 : ValueData.Visible = True
                OpSelect.Visible = True
            Case 1 : DateTimeStart.Visible = True
                DateTimeStop.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Used only as the header passed to ReportTable.
    ''' </summary>
    Public WriteOnly Property nameReport() As String
        Set(ByVal value As String)
            name_Report = value
        End Set
    End Property

    ''' <summary>
    ''' Passed to manReport.removeReport when the report is deleted.
    ''' </summary>
    Public WriteOnly Property idReport() As String
        Set(ByVal value As String)
            idRep = value
        End Set
    End Property
    Public WriteOnly Property report() As ComReport
        Set(ByVal value As ComReport)
            manReport = value
        End Set
    End Property
    ''' <summary>
    ''' The query that loadDataLog and LoadFilter run through the ComReport.
    ''' </summary>
    Public WriteOnly Property sqlReport() As String
        Set(ByVal value As String)
            sqlData = value
        End Set
    End Property
#End Region
End Class
