''' <summary>
''' Wraps either a DataRow with a column index or a plain string as a list or combo item, and
''' ToString supplies its display text. Each constructor sets which kind is held. Equals compares
''' the position and the wrapped object. getDataFromColumn reads other columns of a wrapped row, and
''' getObject returns the raw row or string.
''' </summary>
Public Class ListComboBoxView
    Private Enum StateClass
        DataRowNumber
        DataRowString
        OnlyString
    End Enum
    Private dataObj As Object
    Private pos As Integer
    'string value, or index datarow element 
    Private state As StateClass
    Public Sub New(ByRef row As DataRow, ByRef posDataView As Integer)
        dataObj = row
        pos = posDataView
        state = StateClass.DataRowNumber
    End Sub
    Public Sub New(ByRef row As DataRow, ByRef nameDataView As String)
        dataObj = row
        ' IndexOf yields -1 when the row's table has no column with this name.
        pos = row.Table.Columns.IndexOf(nameDataView)
        state = StateClass.DataRowString
    End Sub
    ''' <summary>
    ''' For a plain string, pos is not used for display; it only takes part in Equals.
    ''' </summary>
    Public Sub New(ByRef value As String, ByVal pos As Integer)
        dataObj = value
        Me.pos = pos
        state = StateClass.OnlyString
    End Sub

    Public Overrides Function ToString() As String
        If state = StateClass.DataRowNumber Or state = StateClass.DataRowString Then
            Return DirectCast(dataObj, DataRow).Item(pos)
        ElseIf state = StateClass.OnlyString Then
            Return DirectCast(dataObj, String)
        Else
            ' Reached only if state holds none of the three enum values.
            Return "nullo"
        End If
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim p As ListComboBoxView
        If TypeOf obj Is ListComboBoxView Then
            p = DirectCast(obj, ListComboBoxView)
            If Not pos = p.pos Then Return False
            ' A DataRow compares by reference and a string by content. For example, two separate
            ' wrappers of "abc" at position 0 are equal.
            If Not dataObj.Equals(p.dataObj) Then Return False
            Return True
        End If
        Return False
    End Function

    Public Function getDataFromColumn(ByRef nameDataView As String) As String
        If state = StateClass.DataRowNumber Or state = StateClass.DataRowString Then
            ' An unknown column name returns Nothing instead of raising an error.
            If Not DirectCast(dataObj, DataRow).Table.Columns.IndexOf(nameDataView) = -1 Then
                Return DirectCast(dataObj, DataRow).Item(nameDataView)
            End If
        End If
        Return Nothing
    End Function
    Public Function getObject() As Object
        If state = StateClass.DataRowNumber Or state = StateClass.DataRowString Then
            Return DirectCast(dataObj, DataRow)
        ElseIf state = StateClass.OnlyString Then
            Return DirectCast(dataObj, String)
        Else
            Return Nothing
        End If
    End Function
End Class
