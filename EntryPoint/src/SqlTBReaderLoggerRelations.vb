' Keeps the ReaderLoggerRelations link table, which pairs a ReaderList Id with an EventSdLog Id.
' The nested class supplies the column names and the CREATE TABLE text. addNewRelation feeds those
' names and the two values to a SqlScript obtained from DbGestione._userDB, lets it generate an
' INSERT and runs it. removeRelation deletes by logger id with a hand-built statement.
Imports ManagementDbFile

Module SqlTBReaderLoggerRelations
    Public Class Table_ReaderLoggerRelations

        Public Const tableName = "ReaderLoggerRelations"

        Public Const idReader = "idReader"
        Public Const idLogger = "idLogger"

        Public Const nameTWCIdReader = tableName & "." & idReader
        Public Const nameTWCIdLogger = tableName & "." & idLogger
        Public Const nameTWAC = tableName & "." & "*"

        ''' <summary>
        ''' This order matches ColumnsPosition and the value array built in addNewRelation; the two
        ''' must stay aligned.
        ''' </summary>
        Private Shared allData() As String = New String() _
                                                      {idReader, _
                                                       idLogger}

        ''' <summary>
        ''' idReader must exist in ReaderList(Id) and idLogger in EventSdLog(Id), so both parent
        ''' rows are needed before a relation can be inserted.
        ''' </summary>
        Private Shared SqlSRLelations As String = "Create Table ReaderLoggerRelations" & _
                                                  " (" & _
                                                  idReader & " smallint references ReaderList(Id)" & ", " & _
                                                  idLogger & " nvarchar(32) references EventSdLog(Id)" & _
                                                  ");"

        Public Enum ColumnsPosition
            IdReader
            IdLogger
        End Enum

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                Return allData.Clone
            End Get
        End Property

        Public Shared ReadOnly Property _SqlReaderLoggerRelations() As String
            Get
                Return SqlSRLelations.Clone
            End Get
        End Property

    End Class

    'raddoppia gli apici per l'uso in una stringa sql
    Private Function escapeSql(ByVal text As String) As String
        If text Is Nothing Then Return Nothing
        Return text.Replace("'", "''")
    End Function

    Public Function addNewRelation(ByRef idReader As String, ByRef idLogger As String) As Boolean
        'ricavo i nomi delle colonne relative alla tabella ReaderLoggerRelations
        Dim allColumns() As String = Table_ReaderLoggerRelations._AllColumnsName

        'Creo il valore da associare ad ogni colonna
        Dim rowData() As String = {idReader, idLogger}

        'Apro l'infotable relativa al database
        Dim infoTableForSql As SqlScript = DbGestione._userDB.getInfoTableForSqlScript(Table_ReaderLoggerRelations.tableName, Nothing)

        ' res1 is not checked; only the insert-script result below decides whether any SQL runs.
        Dim res1 As SqlScript.LoadDataIntoTableMessage = _
        infoTableForSql.loadDataIntoTableForGenericSqlCommand(allColumns, rowData, SqlScript.LoadDataOption.LoadAuto)

        'Genero il codice sql corrispondente
        Dim res2 As SqlScript.SqlInsertScriptMessage = infoTableForSql.sqlInsertScript

        If res2 = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
            Dim resNonquery As DbSdf.ExecuteNonQueryMessage = DbGestione._userDB.executeNonQuery(infoTableForSql.sqlScript)

            ' True only when the script was generated and the database reports executeNonQueryOk.
            Return resNonquery = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk
        End If

        Return False

    End Function

    Public Function removeRelation(ByRef idLog As String) As DbSdf.ExecuteNonQueryMessage
        Dim mysql As String
        Dim result As DbSdf.ExecuteNonQueryMessage

        'RIMOZIONE DELLA RELAZIONE
        mysql = String.Format("delete from {0} where {1} = '{2}';", Table_ReaderLoggerRelations.tableName, Table_ReaderLoggerRelations.idLogger, escapeSql(idLog))
        ' Matches on idLogger alone, so every reader linked to that logger loses the link. For
        ' idLog abc the statement is delete from ReaderLoggerRelations where idLogger = 'abc';.
        result = DbGestione._userDB.executeNonQuery(mysql)

        Return result
    End Function
End Module
