' Manages the ReaderList table of reader devices. The nested class holds its column names, their
' qualified "ReaderList.column" forms and the CREATE TABLE text. The module functions build SQL
' strings and run them through DbGestione._userDB, escaping text values with escapeSql and parsing
' numeric ids before placing them unquoted. The newReaderList overload without an id picks the
' lowest free id and passes it to the overload that inserts. removeReaderList clears Resources
' rows and service relations before it deletes the reader row itself.
Imports ManagementDbFile

Module SqlTBReaderList

    Public Class Table_ReaderList

        Public Const tableName = "ReaderList"

        Public Const Id = "Id"
        Public Const nameReader = "nservice"
        Public Const description = "description"

        Public Const nameTWCId = tableName & "." & Id
        Public Const nameTWCNameReader = tableName & "." & nameReader
        Public Const nameTWCDescription = tableName & "." & description
        Public Const nameTWAC = tableName & "." & "*"

        ''' <summary>
        ''' Column names in table order; ColumnsPosition and the CREATE TABLE text use the same
        ''' order.
        ''' </summary>
        Private Shared allData() As String = New String() _
                                                         {Id, _
                                                          nameReader, _
                                                          description}

        Private Shared sql As String = "CREATE TABLE ReaderList" & _
                                        "(" & _
                                        Id & " [smallint] PRIMARY KEY" & ", " & _
                                        nameReader & " nvarchar(50) NOT NULL" & ", " & _
                                        description & " nvarchar(50) NOT NULL" & _
                                        ");"

        ''' <summary>
        ''' Positions match allData: Id is 0, nservice is 1 and description is 2.
        ''' </summary>
        Public Enum ColumnsPosition
            Id = 0
            NameService
            Description
        End Enum

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                ' Clone returns a copy of the array, so a caller that edits it does not change the
                ' shared allData.
                Return allData.Clone
            End Get
        End Property

        Public Shared ReadOnly Property _SqlReaderList() As String
            Get
                Return sql.Clone
            End Get
        End Property

    End Class

    'raddoppia gli apici per l'uso in una stringa sql
    Private Function escapeSql(ByVal text As String) As String
        ' Nothing is returned unchanged; otherwise each quote is doubled, so it's becomes it''s
        ' and stays inside the quoted SQL literal.
        If text Is Nothing Then Return Nothing
        Return text.Replace("'", "''")
    End Function

    Public Function newReaderList(ByRef name As String, _
                             ByRef description As String) As UShort
        Dim result As UShort = 0

        ' Ids come back in ascending order so the loop below can stop at the first gap.
        Dim mysql As String = "select [Id] from ReaderList ORDER BY [Id];"
        Dim ds As DataSet = DbGestione._userDB.executeQuery(mysql, "sql")
        If ds Is Nothing Then Return &HFFFF
        Dim tb As DataTable = ds.Tables(0)
        If tb IsNot Nothing And tb.Rows.Count.Equals(0) = False Then
            ' Finds the lowest unused id by comparing each row's Id with its index. With Ids 0, 1,
            ' 3 the loop exits at index 2 and 2 is chosen. With 0, 1, 2 it runs to the end and the
            ' counter is left at 3. With no rows, result stays 0.
            For result = 0 To tb.Rows.Count - 1
                If Not (result = tb.Rows(result)(0)) Then
                    Exit For
                End If
            Next
        End If

        ' result is a UShort, so this call resolves to the UInteger overload. Its
        ' ExecuteNonQueryMessage is converted to Boolean here, and the chosen id is returned only
        ' when that conversion gives True.
        If newReaderList(result, name, description) Then
            Return result
        End If

        ' &HFFFF (65535) is the failure value; it is also returned when the query gives no
        ' DataSet.
        Return &HFFFF
    End Function

    Public Function newReaderList(ByVal id As UInteger, _
                                  ByRef name As String, _
                                  ByRef description As String) As DbSdf.ExecuteNonQueryMessage

        Dim mysql As String = "INSERT INTO ReaderList VALUES(" & id & ", " & "'" & escapeSql(name) & "', " & "'" & escapeSql(description) & "')"
        Dim result As DbSdf.ExecuteNonQueryMessage = DbGestione._userDB.executeNonQuery(mysql)

        Return result

    End Function

    ''' <summary>
    ''' UInt16.Parse throws on a non-numeric or out-of-range id before any SQL runs. Returns True
    ''' only when the update reports executeNonQueryOk.
    ''' </summary>
    Public Function editReaderList(ByRef id As String, ByRef name As String, ByRef description As String) As Boolean
        Dim result As Boolean

        ' The parsed id goes in unquoted while name and description are escaped and quoted; since
        ' Id is the primary key, at most one row changes.
        Dim mysql As String = "UPDATE ReaderList " & _
                              "SET " & _
                              "[nservice]" & " = '" & escapeSql(name) & "', " & _
                              "[description]" & " = '" & escapeSql(description) & "' " & _
                              "where [Id] = " & UInt16.Parse(id) & ";"

        Dim ris As DbSdf.ExecuteNonQueryMessage = DbGestione._userDB.executeNonQuery(mysql)

        If ris = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
            result = True
        Else
            result = False
        End If

        Return result
    End Function

    Public Function removeReaderList(ByRef id As String) As DbSdf.ExecuteNonQueryMessage
        Dim mysql As String
        Dim result As DbSdf.ExecuteNonQueryMessage

        ' Parsing first means a non-numeric or out-of-range id throws before any delete runs.
        Dim ris As UInt16 = UInt16.Parse(id)

        'rimozione delle risorse
        mysql = String.Format("DELETE FROM Resources where ([Id_reader] = {0})", ris)
        ' Rows that depend on the reader, in Resources and then in the service relations, are
        ' removed before the ReaderList row.
        result = DbGestione._userDB.executeNonQuery(mysql)

        'rimozione delle tabella delle relazioni
        SqlServiceReaderRelations.removeSerClassRelations(id)

        'rimozione del reader
        mysql = String.Format("DELETE FROM ReaderList WHERE ([Id] = {0})", Integer.Parse(id))
        ' Only this last delete's result is returned; the result of the Resources delete held in
        ' result is overwritten here.
        result = DbGestione._userDB.executeNonQuery(mysql)

        Return result
    End Function

    Public Function selectReaderList() As DataTable
        ' Lists only readers whose Id is below 15, in Id order; loadComboReaderList builds its
        ' entries from this list.
        Dim mysql As String = "select * from ReaderList where Id < 15 ORDER BY Id;"
        Dim ds As DataSet = DbGestione._userDB.executeQuery(mysql, "sql")

        If ds Is Nothing Then Return Nothing
        If ds.Tables(0) Is Nothing Then Return Nothing

        Return ds.Tables(0)
    End Function

    Public Function selectReader(ByVal idReader As UInt16) As DataTable

        ' idReader is a UInt16, so it is placed unquoted without escaping.
        Dim mysql As String = String.Format("select * from ReaderList where Id = {0};", idReader)

        Dim ds As DataSet = DbGestione._userDB.executeQuery(mysql, "sql")

        If ds Is Nothing Then Return Nothing
        If ds.Tables(0) Is Nothing Then Return Nothing

        Return ds.Tables(0)
    End Function

    'restituisci l'unico service associato ad un lettore (QUINDI IL PRIMO ELEMENTO)
    Public Function getServiceByIdReader(ByVal idReader As String) As Integer
        Dim idNumber As Integer
        ' A non-numeric id gives -1 without querying the database.
        If Not Integer.TryParse(idReader, idNumber) Then Return -1

        Dim str As String = String.Format("select IdService from ServiceReaderRelations where IdReader = {0};", idNumber)
        Dim ds As DataSet = DbGestione._userDB.executeQuery(str, "sql")
        If ds IsNot Nothing Then
            ' Returns the IdService only when exactly one relation row exists; zero rows, several
            ' rows or no DataSet all give -1.
            If ds.Tables(0).Rows.Count = 1 Then
                Return ds.Tables(0).Rows(0)(0)
            End If
        End If

        Return -1
    End Function

    Public Function loadComboReaderList() As ListComboBoxView()
        Dim tb As DataTable = selectReaderList()
        Dim listCombo As New List(Of ListComboBoxView)
        If tb IsNot Nothing Then
            For Each row As DataRow In tb.Rows
                ' The 1 matches ColumnsPosition.NameService, the nservice column.
                listCombo.Add(New ListComboBoxView(row, 1))
            Next

            Return listCombo.ToArray
        End If

        ' Gives Nothing when the reader query fails, and an empty array when it succeeds with no
        ' rows.
        Return Nothing
    End Function

End Module
