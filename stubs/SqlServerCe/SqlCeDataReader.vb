' Stand-in for System.Data.SqlServerCe.SqlCeDataReader (SQL Server Compact), over SQLite through
' Mono.Data.Sqlite. Only the members the program calls.
Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Legge subito tutte le righe, cosi' il lettore di SQLite si chiude anche se il programma
    ''' non chiude questo. I valori tornano con i tipi .NET di SQL Server Compact, secondo il tipo
    ''' dichiarato della colonna: bit come Boolean, int come Int32, smallint come Int16, tinyint
    ''' come Byte; un'espressione intera senza tipo (count) come Int32.
    ''' </summary>
    Public Class SqlCeDataReader

        Friend ReadOnly names As New List(Of String)
        Friend ReadOnly types As New List(Of Type)
        Friend ReadOnly rows As New List(Of Object())
        Private index As Integer = -1

        Friend Sub New(ByVal reader As SqliteDataReader)
            Dim declared As New List(Of String)
            For i As Integer = 0 To reader.FieldCount - 1
                names.Add(reader.GetName(i))
                declared.Add(baseType(reader.GetDataTypeName(i)))
                types.Add(declaredType(declared(i)))
            Next
            While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                For i As Integer = 0 To reader.FieldCount - 1
                    values(i) = ceValue(declared(i), rawValue(reader, i, declared(i)))
                    ' Colonna senza tipo dichiarato: prende il tipo dei suoi valori, Object se cambia.
                    If declared(i).Length = 0 AndAlso Not values(i) Is DBNull.Value Then
                        If types(i) Is Nothing Then
                            types(i) = values(i).GetType()
                        ElseIf Not types(i) Is values(i).GetType() Then
                            types(i) = GetType(Object)
                        End If
                    End If
                Next
                rows.Add(values)
            End While
            For i As Integer = 0 To types.Count - 1
                If types(i) Is Nothing Then types(i) = GetType(Object)
            Next
        End Sub

        Public Function Read() As Boolean
            If index < rows.Count Then index += 1
            Return index < rows.Count
        End Function

        ''' <summary>
        ''' Le righe sono gia' state lette tutte dal costruttore: non resta nulla da chiudere.
        ''' </summary>
        Public Sub Close()
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim i As Integer = names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException(name)
                If index < 0 OrElse index >= rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return rows(index)(i)
            End Get
        End Property

        ''' <summary>
        ''' Il nome del tipo come lo scrive SQL Server Compact: "[nvarchar](32)" da' nvarchar,
        ''' "bit text" (la colonna bit riscritta) da' bit, integer da' int.
        ''' </summary>
        Friend Shared Function baseType(ByVal declared As String) As String
            If declared Is Nothing Then Return ""
            Dim m As Match = Regex.Match(declared, "^\s*\[?([A-Za-z_]+)")
            If Not m.Success Then Return ""
            Dim name As String = m.Groups(1).Value.ToLowerInvariant()
            If name = "integer" Then Return "int"
            Return name
        End Function

        Private Shared Function declaredType(ByVal name As String) As Type
            Select Case name
                Case "bit" : Return GetType(Boolean)
                Case "int" : Return GetType(Integer)
                Case "smallint" : Return GetType(Short)
                Case "tinyint" : Return GetType(Byte)
                Case "bigint" : Return GetType(Long)
                Case "nvarchar", "nchar", "ntext", "varchar", "char" : Return GetType(String)
                Case "image", "varbinary", "binary" : Return GetType(Byte())
            End Select
            Return Nothing
        End Function

        ''' <summary>
        ''' Mono.Data.Sqlite legge una colonna dichiarata bit come numero, e il testo 'True' come
        ''' falso: il testo si prende com'e', un numero tramite GetValue.
        ''' </summary>
        Private Shared Function rawValue(ByVal reader As SqliteDataReader, ByVal i As Integer, ByVal name As String) As Object
            If name = "bit" AndAlso Not reader.IsDBNull(i) Then
                Try
                    Return reader.GetString(i)
                Catch ex As InvalidCastException
                End Try
            End If
            Return reader.GetValue(i)
        End Function

        Private Shared Function ceValue(ByVal name As String, ByVal value As Object) As Object
            If value Is Nothing OrElse value Is DBNull.Value Then Return DBNull.Value
            Select Case name
                Case "bit"
                    If TypeOf value Is String Then
                        Select Case CStr(value).Trim().ToLowerInvariant()
                            Case "true", "1", "-1" : Return True
                            Case "false", "0" : Return False
                        End Select
                    End If
                    Return Convert.ToBoolean(value)
                Case "int" : Return Convert.ToInt32(value)
                Case "smallint" : Return Convert.ToInt16(value)
                Case "tinyint" : Return Convert.ToByte(value)
                Case "bigint" : Return Convert.ToInt64(value)
                Case "nvarchar", "nchar", "ntext", "varchar", "char" : Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
                Case ""
                    If TypeOf value Is Long AndAlso CLng(value) >= Integer.MinValue AndAlso CLng(value) <= Integer.MaxValue Then Return CInt(value)
            End Select
            Return value
        End Function

    End Class

End Namespace
