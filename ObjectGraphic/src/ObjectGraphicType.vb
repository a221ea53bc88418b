''' <summary>
'''Classe che gestisce le righe inserite dagli operatori all'interno della griglia.
''' </summary>
Public Class ManDataRow

    Private oldRow As DataGridViewRow
    Private mdg As ManagementDataGridView

    Protected Friend Sub New(ByRef mdg As ManagementDataGridView)
        ' The row is captured once, here, so index and ItemArray keep describing this row even
        ' if the grid's current row later moves.
        oldRow = mdg.DataGridViewObject.CurrentRow
        Me.mdg = mdg
    End Sub

    ''' <summary>
    ''' Restituisce l'indice riga.
    ''' </summary>
    Public ReadOnly Property index As Integer
        Get
            If oldRow IsNot Nothing Then
                Return oldRow.Index
            Else
                ' -1 means the grid had no current row when this object was built.
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Restituisce un array delle celle dell'esatta riga.
    ''' </summary>
    Public ReadOnly Property ItemArray() As String()

        Get
            If oldRow Is Nothing Then Return Nothing
            Dim lenVirtualColumn As Integer = mdg.virtualColumn.Length
            Dim numColumn As Integer = mdg.DataGridViewObject.Columns.Count - 1
            Dim result As New List(Of String)

            ' The first virtualColumn.Length columns are skipped. For example, 2 virtual
            ' columns out of 6 give indices 2 to 5, which is 4 values. If there are no more
            ' columns than virtual ones, the array is empty.
            For index As Integer = lenVirtualColumn To numColumn
                If oldRow.Cells(index).Value Is Nothing Then
                    ' An empty cell still takes a slot, so position i always matches column
                    ' lenVirtualColumn + i.
                    result.Add(Nothing)
                Else
                    result.Add(oldRow.Cells(index).Value.ToString)
                End If
            Next

            Return result.ToArray

        End Get

    End Property

    ''' <summary>
    ''' Restituisce la collezzione di celle che identificano la riga. (Le colonne virtuali non vengono inserite).
    ''' </summary>
    Public ReadOnly Property Cells As DataGridViewCellCollection
        Get
            ' Unlike index and ItemArray, this reads the grid's current row at each call, not
            ' the row captured in the constructor.
            Dim oldRow As DataGridViewRow = mdg.DataGridViewObject.CurrentRow
            Dim newRow As New DataGridViewRow
            Dim cell As DataGridViewCell

            If oldRow Is Nothing Then Return Nothing


            Dim lenVirtualColumn As Integer = mdg.virtualColumn.Length
            Dim numColumn As Integer = mdg.DataGridViewObject.Columns.Count - 1

            For index As Integer = lenVirtualColumn To numColumn
                ' The cells go into a new row that is not in the grid, so changes to the
                ' returned cells do not reach the grid.
                cell = DirectCast(oldRow.Cells(index).Clone, DataGridViewCell)
                cell.Value = oldRow.Cells(index).Value
                newRow.Cells.Add(cell)
            Next

            Return newRow.Cells

        End Get
    End Property
End Class

''' <summary>
''' Classe che distingue i nuovi inserimenti da quelli caricati dal Database.
''' </summary>
Public Class StatusRow

    ''' <summary>
    ''' A new instance counts as a new entry until oldDataRow is set to True.
    ''' </summary>
    Private oldRow As Boolean = False

    ''' <summary>
    ''' True se la riga è stata precedentemente già inserita al database, False se la riga verrà inserita ex-novo
    ''' </summary>
    Public Property oldDataRow As Boolean
        Get
            Return oldRow
        End Get
        Set(value As Boolean)
            oldRow = value
        End Set
    End Property

End Class
