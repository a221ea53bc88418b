''' <summary>
''' Looks up a column's type in a metadata DataTable, given the names of the column holding column
''' names and the column holding type codes, and exposes the table's name.
''' </summary>
Public Class TableInfo

    Private tableData As DataTable
    Private nameColumn As String
    Private typeDef As String
    Public Sub New(ByRef table As DataTable, ByRef nameColu As String, ByRef type As String)
        tableData = table
        nameColumn = nameColu
        typeDef = type
    End Sub

    Public Enum DataType
        int = 0
        varchar = 1
        notValid = 2
    End Enum

    Public Function getColumnType(ByRef nameC As String) As DataType
        ' nameC goes into the filter unquoted. The matching row's type text is converted to a
        ' number: 1 means int and anything else varchar, while no match gives notValid.
        Dim row As DataRow() = tableData.Select(nameColumn & "=" & nameC)
        If Not row Is Nothing AndAlso row.Length > 0 Then
            Dim rowRes = DirectCast(row(0).Item(typeDef), String)
            If CDbl(rowRes) = 1 Then
                Return DataType.int
            Else
                Return DataType.varchar
            End If
        Else
            Return DataType.notValid
        End If
    End Function

    Public ReadOnly Property TableName() As String
        Get
            Return tableData.TableName
        End Get
    End Property

End Class
