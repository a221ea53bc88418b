''' <summary>
''' A DataGridView subclass that creates typed text, check-box and combo-box columns, fills rows one
''' at a time or from a DataTable or DataSet, and finds or selects rows by the value in a named
''' column. Each column kind has its own array that the add functions grow on every call, so the
''' header-text setters index those arrays from zero and reach every column of that kind added so
''' far. The DataSource setter clears the rows before loading. When the grid's column count differs
''' from the table's, columns are rebuilt only if auto_column is True; otherwise the grid stays
''' empty. configDefaultDataView is independent of the rest and sets a read-only, full-row-select
''' layout.
''' </summary>
Public Class DataView
    Inherits DataGridView

    ''' <summary>
    ''' Read only by loadAllData to decide whether a column-count mismatch rebuilds the grid's
    ''' columns; New sets it False.
    ''' </summary>
    Private autocolumn As Boolean

#Region "Colums Data"

    'columsDataGridView DataGrid view
    Private columsDataGridViewTextBoxColumn() As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each array lists the columns of its kind in the order they were added, so index 0 is the
    ''' first column of that kind and not grid column 0.
    ''' </summary>
    Private columsDataGridViewCheckBoxColumn() As DataGridViewCheckBoxColumn
    Private columsDataGridViewComboBoxColumn() As DataGridViewComboBoxColumn
    Private columsDataGridViewButtonColumn() As DataGridViewButtonColumn
    Private columsDataGridViewImageColumn() As DataGridViewImageColumn
    Private columsDataGridViewLinkColumn() As DataGridViewLinkColumn

#End Region

    'Sub new
    Public Sub New()
        MyBase.New()

        ' Nothing marks that no column of a kind exists yet; the add functions test for it to
        ' choose between a fresh allocation and growing the array.
        columsDataGridViewTextBoxColumn = Nothing
        columsDataGridViewCheckBoxColumn = Nothing
        columsDataGridViewComboBoxColumn = Nothing
        columsDataGridViewButtonColumn = Nothing
        columsDataGridViewImageColumn = Nothing
        columsDataGridViewLinkColumn = Nothing
        autocolumn = False

    End Sub
    ''' <summary>
    ''' Set default ui config
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub configDefaultDataView()

        Me.AllowUserToAddRows = False
        Me.AllowUserToDeleteRows = False
        Me.AllowUserToResizeRows = False
        Me.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.ReadOnly = True

    End Sub

#Region "Add DataColumns"
    ''' <summary>
    ''' Appends columns String-typed text columns named name(0) to name(columns-1), each showing
    ''' value in null cells, and returns the whole text-column array, earlier columns included.
    ''' </summary>
    Public Function dataGridViewTextBoxColumn(ByVal columns As Integer, ByVal value As String, ByRef name() As String) As DataGridViewTextBoxColumn()

        ' Extra names beyond columns are ignored; asking for more columns than names throws.
        If columns <= name.Length Then

            Dim z As Integer
            Dim x As Integer
            If columsDataGridViewTextBoxColumn Is Nothing Then
                x = 0
                z = columns
                ReDim columsDataGridViewTextBoxColumn(z - 1)
            Else
                ' Example: with 2 text columns already present and columns = 3, x = 2 and z = 5,
                ' so slots 0 and 1 are kept and slots 2 to 4 are filled from name(0) to name(2).
                x = columsDataGridViewTextBoxColumn.Length
                z = x + columns
                ReDim Preserve columsDataGridViewTextBoxColumn(z - 1)
            End If
            ' n walks name from its start while x walks the class array from its old length.
            Dim n As Integer = 0
            Dim TextColumnType As Type = Type.GetType("System.String")
            While x < z
                columsDataGridViewTextBoxColumn(x) = New DataGridViewTextBoxColumn
                columsDataGridViewTextBoxColumn(x).ValueType = TextColumnType
                columsDataGridViewTextBoxColumn(x).DefaultCellStyle.NullValue = value
                columsDataGridViewTextBoxColumn(x).Name = name(n)
                Me.Columns.Add(columsDataGridViewTextBoxColumn(x))
                x = x + 1
                n = n + 1
            End While

        Else
            Throw New Exception("Data not valid: false")
        End If

        Return columsDataGridViewTextBoxColumn

    End Function

    Public Sub dataGridViewTextBoxColumnHeaderText(ByRef value() As String)

        If value Is Nothing Then
        Else
            ' The loop runs to the longer length, and the first index missing from either array
            ' raises an exception that the empty Catch absorbs. Headers are therefore set only up
            ' to the shorter length.
            Dim z As UInteger = Math.Max(value.Length, columsDataGridViewTextBoxColumn.Length)
            Dim i As Integer = 0
            Try
                While i < z
                    columsDataGridViewTextBoxColumn(i).HeaderText = value(i)
                    i = i + 1
                End While
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Works like the text version, but ValueType comes from value, which is Boolean. value is also
    ''' the display for null cells, and unchecked cells hold False.
    ''' </summary>
    Public Function dataGridViewCheckBoxColumn(ByVal columns As Integer, ByVal value As Boolean, ByRef name() As String) As DataGridViewCheckBoxColumn()

        If columns <= name.Length Then

            Dim z As Integer
            Dim x As Integer
            If columsDataGridViewCheckBoxColumn Is Nothing Then
                x = 0
                z = columns
                ReDim columsDataGridViewCheckBoxColumn(z - 1)
            Else
                x = columsDataGridViewCheckBoxColumn.Length
                z = x + columns
                ' Allocating the larger array and copying the first x entries keeps the earlier
                ' columns, the same effect as ReDim Preserve.
                Dim copy(z - 1) As DataGridViewCheckBoxColumn
                Array.Copy(columsDataGridViewCheckBoxColumn, 0, copy, 0, x)
                columsDataGridViewCheckBoxColumn = copy
            End If
            Dim n As Integer = 0
            Dim TextColumnType As Type = value.[GetType]
            While x < z
                columsDataGridViewCheckBoxColumn(x) = New DataGridViewCheckBoxColumn
                columsDataGridViewCheckBoxColumn(x).ValueType = TextColumnType
                columsDataGridViewCheckBoxColumn(x).DefaultCellStyle.NullValue = value
                columsDataGridViewCheckBoxColumn(x).Name = name(n)
                columsDataGridViewCheckBoxColumn(x).FalseValue = False
                Me.Columns.Add(columsDataGridViewCheckBoxColumn(x))
                x = x + 1
                n = n + 1
            End While

        Else
            Throw New Exception("Data not valid: false")
        End If

        Return columsDataGridViewCheckBoxColumn

    End Function

    ''' <summary>
    ''' Needs exactly one header per check-box column, or it throws. Does nothing when no check-box
    ''' column has been added.
    ''' </summary>
    Public Sub dataGridViewCheckBoxColumnHeaderText(ByRef values() As String)

        If Not columsDataGridViewCheckBoxColumn Is Nothing Then
            If values.Length = columsDataGridViewCheckBoxColumn.Length Then
                Dim i As Integer = 0
                Try
                    While i < values.Length
                        columsDataGridViewCheckBoxColumn(i).HeaderText = values(i)
                        i = i + 1
                    End While
                Catch ex As Exception

                End Try
            Else
                Throw New Exception("Data not valid: false")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each new combo column gets a String value type and the full value list as its drop-down
    ''' items.
    ''' </summary>
    Public Function dataGridViewComboBoxColumn(ByVal columns As Integer, ByVal valueD As String, ByRef name() As String, ByRef value() As String) As DataGridViewComboBoxColumn()

        If columns <= name.Length Then

            Dim z As Integer
            Dim x As Integer
            If columsDataGridViewComboBoxColumn Is Nothing Then
                x = 0
                z = columns
                ReDim columsDataGridViewComboBoxColumn(z - 1)
            Else
                x = columsDataGridViewComboBoxColumn.Length
                z = x + columns
                Dim copy(z - 1) As DataGridViewComboBoxColumn
                Array.Copy(columsDataGridViewComboBoxColumn, 0, copy, 0, x)
                columsDataGridViewComboBoxColumn = copy
            End If
            Dim n As Integer = 0
            Dim ComboColumnType As Type = Type.GetType("System.String")
            While x < z
                columsDataGridViewComboBoxColumn(x) = New DataGridViewComboBoxColumn
                columsDataGridViewComboBoxColumn(x).Name = name(n)
                columsDataGridViewComboBoxColumn(x).ValueType = ComboColumnType
                ' The same value array is added to every column created in this call, so they all
                ' offer identical choices.
                columsDataGridViewComboBoxColumn(x).Items.AddRange(value)
                Me.Columns.Add(columsDataGridViewComboBoxColumn(x))
                x = x + 1
                n = n + 1
            End While

        Else
            Throw New Exception("Data not valid: false")
        End If

        Return columsDataGridViewComboBoxColumn

    End Function

    ''' <summary>
    ''' Unlike the check-box version, this has no guard for an empty combo array; the counts must
    ''' match or it throws.
    ''' </summary>
    Public Sub dataGridViewComboBoxColumnHeaderText(ByRef value() As String)

        If value.Length = columsDataGridViewComboBoxColumn.Length Then
            Dim i As Integer = 0
            Try
                While i < value.Length
                    columsDataGridViewComboBoxColumn(i).HeaderText = value(i)
                    i = i + 1
                End While
            Catch ex As Exception

            End Try
        Else
            Throw New Exception("Data not valid: false")
        End If

    End Sub

#End Region

#Region "Add Row"

    ''' <summary>
    ''' values must hold one entry per grid column of any kind, in grid column order.
    ''' </summary>
    Public Sub addRow(ByRef values() As Object, ByVal selected As Boolean)

        If Not Me.Columns.Count = values.Length Then
            Throw New Exception("Errore parametri!!!!")
        End If
        ' Rows.Add returns the new row's index, which is used to set its selection; other selected
        ' rows stay selected.
        Dim indexItem As Integer = Me.Rows.Add(values)
        Me.Rows(indexItem).Selected = selected

    End Sub

#End Region

#Region "Select"

    ''' <summary>
    ''' Clears the selection, then finds the first row whose cell in column col passes Equals
    ''' against id. Because Equals is used, a cell holding the Integer 5 does not match "5". That
    ''' row is scrolled to the top, and its first visible cell is selected and made current. With no
    ''' match, the selection stays empty.
    ''' </summary>
    Public Sub selectNotifyRow(ByRef id As String, ByRef col As String)

        Me.ClearSelection()

        Dim i As Integer
        For i = 0 To Me.Rows.Count - 1
            If Me.Rows(i).Cells(col).Value IsNot Nothing AndAlso Me.Rows(i).Cells(col).Value.Equals(id) Then
                Me.FirstDisplayedScrollingRowIndex = i
                Dim x As Integer
                For x = 0 To Me.Rows(i).Cells.Count - 1
                    If Me.Rows(i).Cells(x).Visible Then
                        Me.Rows(i).Cells(x).Selected = True
                        Me.CurrentCell = Me.Rows(i).Cells(x)
                        ' Stops at the first matched row. A matched row with no visible cell is
                        ' skipped and the scan goes on.
                        Exit Sub
                    End If
                Next
            End If
        Next

    End Sub

#End Region

#Region "search"

    ''' <summary>
    ''' Search all rows 
    ''' </summary>
    ''' <param name="columnCheck"></param>
    ''' <param name="columnValue"></param>
    ''' <returns>DataGridViewRow[] with the matching rows</returns>
    ''' <remarks></remarks>
    Public Function searchRows(ByRef columnCheck As String, ByRef columnValue As String) As DataGridViewRow()

        ' Throws unless the column name exists, so a misspelt name is caught rather than returning
        ' nothing.
        If Not Me.Columns.Contains(columnCheck) Then
            Throw New Exception("Column not preset!")
        End If

        Dim res As New List(Of DataGridViewRow)()

        Dim row As DataGridViewRow
        For Each row In Me.Rows

            ' Compares the cell's ToString, so unlike selectNotifyRow a cell holding 5 matches
            ' "5". The match is case-sensitive, and empty cells never match.
            If row.Cells(columnCheck).Value IsNot Nothing AndAlso row.Cells(columnCheck).Value.ToString().Equals(columnValue) Then
                res.Add(row)
            End If

        Next

        Return res.ToArray

    End Function

#End Region

#Region "DataSource"

    Public WriteOnly Property DataSource() As Object

        Set(ByVal value As Object)

            ' Rows are cleared first, so assigning Nothing just empties the grid.
            cleanAllData()

            If value Is Nothing Then
                Return
            End If

            ' Verify the value is a data container of type DataTable or DataSet.
            Dim data As DataTable
            If TypeOf value Is DataSet Then
                ' Only the DataSet's first table is loaded; a DataSet with no tables throws here.
                data = CType(CType(value, DataSet).Tables(0), DataTable)
            ElseIf TypeOf value Is DataTable Then
                data = CType(value, DataTable)
            Else
                Throw New Exception("Errore tipo non riconosciuto")
            End If

            loadAllData(data)

        End Set

    End Property

    ''' <summary>
    ''' Removes rows only; columns and the per-kind column arrays stay as they are.
    ''' </summary>
    Public Sub cleanAllData()

        Try
            Me.Rows.Clear()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub loadAllData(ByRef data As DataTable)

        ' With matching counts, rows are loaded by position with no name check. With a mismatch
        ' and autocolumn False, it returns and leaves the grid empty.
        If Me.Columns.Count <> data.Columns.Count Then
            If autocolumn Then
                Me.Columns.Clear()
                For Each col As DataColumn In data.Columns
                    Dim valuetype As Object
                    ' The header text is the column name unless the DataColumn has a Namespace, in
                    ' which case the Namespace is shown.
                    If col.Namespace.Length = 0 Then
                        valuetype = col.ColumnName
                    Else
                        valuetype = col.Namespace
                    End If
                    ' Columns.Add(name, headerText) returns the new column's index, which is used
                    ' to copy the DataColumn's data type.
                    Dim id As Object = Me.Columns.Add(col.ColumnName, valuetype)
                    Me.Columns.Item(id).ValueType = col.DataType
                Next
            Else
                Return
            End If
        End If
        Dim row As DataRow
        For Each row In data.Rows
            ' ItemArray follows the table's column order, which must line up with the grid's
            ' column order.
            Me.Rows.Add(row.ItemArray)
        Next

    End Sub

#End Region

#Region "Property"

    ''' <summary>
    ''' Sets header text for every grid column by position, but only when the array length equals
    ''' the column count; any other length is ignored without error.
    ''' </summary>
    Public WriteOnly Property setLanguageColumns() As String()

        Set(ByVal value As String())

            If value Is Nothing Then
                Exit Property
            End If

            Dim i As Integer = 0
            Dim n As Integer = Me.Columns.Count
            Dim c As Integer = 0
            If value.Length = n - i Then

                While i < n
                    Me.Columns(i).HeaderText = value(c)
                    i = i + 1
                    c = c + 1
                End While

            End If

        End Set

    End Property

    'Property auto_column
    Public Property auto_column() As Boolean
        Get
            Return Me.autocolumn
        End Get
        Set(ByVal value As Boolean)
            ' Takes effect at the next DataSource assignment; it does not reshape columns that
            ' already exist.
            Me.autocolumn = value
        End Set
    End Property

#End Region

End Class
