' Stores records in the ValuesData table of the user database held by ShareData.dbGestione and
' reads them back. Table_ValuesData holds the table and column names, and ColumnsPosition gives
' each column's index in a row array, so callers fill a String array in that order before
' inserting. addNewValuesAutoSeparator splits values longer than the ValueData column into
' numbered rows marked AUTO_GENERATE, and selectValuesDataAutoGenerate joins them again through
' suppAutoGenerate. Queries quote ids by doubling single quotes.
Imports ManagementDbFile

Module SqlTBValuesData

    Public Class Table_ValuesData
        Public Const tableName As String = "ValuesData"

        Public Const IdCom As String = "IdCom"
        Public Const Id As String = "Id"
        Public Const KeyData As String = "KeyData"
        Public Const TypeData As String = "TypeData"
        Public Const ValueData As String = "ValueData"


        Public Const nameTWCIdCom As String = tableName & "." & IdCom
        Public Const nameTWCId As String = tableName & "." & Id
        Public Const nameTWCKeyData As String = tableName & "." & KeyData
        Public Const nameTWCTypeData As String = tableName & "." & TypeData
        Public Const nameTWCValueData As String = tableName & "." & ValueData
        Public Const nameTWAC As String = tableName & ".*"

        ''' <summary>
        ''' Values follow the order of allData (IdCom 0, Id 1, KeyData 2, TypeData 3, ValueData 4),
        ''' so a member indexes the matching entry of a row array built from _AllColumnsName.
        ''' </summary>
        Public Enum ColumnsPosition
            IdCom
            Id
            KeyData
            TypeData
            ValueData
        End Enum
        Private Shared allData() As String = {IdCom, Id, KeyData, TypeData, ValueData}
        Private Shared SqlValuesData As String = "CREATE TABLE ValuesData(IdCom nvarchar(32), Id nvarchar(32), KeyData nvarchar(40), TypeData nvarchar(40), ValueData nvarchar(100));"

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                ' Returns a copy, so a caller that changes the array cannot alter the shared
                ' column list used by every insert.
                Return allData.Clone
            End Get
        End Property
        Public Shared ReadOnly Property columnCount() As Integer
            Get
                Return allData.Length
            End Get
        End Property
        Public Shared ReadOnly Property _SqlValuesData() As String
            Get
                Return SqlValuesData.Clone
            End Get
        End Property


    End Class

    Private Const AUTO_GENERATE As String = "AUTO_GENERATE"
    ''' <summary>
    ''' Inserts one row from dataRel, taken in _AllColumnsName order. Returns executeNonQueryError if
    ''' either loading the parameters or building the insert script fails.
    ''' </summary>
    Public Function addNewValuesData(ByRef dataRel() As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage


        ' The steps must run in this order: get the script builder, load the values, build the
        ' insert script, then execute the text it produced.
        Dim infoSql As ManagementDbFile.SqlScript = ShareData.dbGestione._userDB.getInfoTableForSqlScript(Table_ValuesData.tableName, Nothing)


        Dim dateNow As String = Now.ToString


        ' qui inserisce i parametri
        Dim resultLoad As ManagementDbFile.SqlScript.LoadDataIntoTableMessage = infoSql.loadDataIntoTableForGenericSqlCommand(Table_ValuesData._AllColumnsName, dataRel, SqlScript.LoadDataOption.LoadAuto)
        If resultLoad = ManagementDbFile.SqlScript.LoadDataIntoTableMessage.LoadCompleted Then
            Dim resultInfo As ManagementDbFile.SqlScript.SqlInsertScriptMessage = infoSql.sqlInsertScript
            If resultInfo = ManagementDbFile.SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
                Dim result As DbSdf.ExecuteNonQueryMessage = ShareData.dbGestione._userDB.executeNonQuery(infoSql.sqlScript)
                Return result
            End If
        End If
        Return ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryError


    End Function
    ''' <summary>
    ''' Splits dataRel's ValueData into pieces no longer than the column's maximum length and
    ''' inserts one row per piece. Each row has KeyData overwritten to AUTO_GENERATE and Id set to
    ''' the piece number counted from 0. dataRel is changed in place and afterwards holds the last
    ''' piece's values.
    ''' </summary>
    Public Function addNewValuesAutoSeparator(ByRef dataRel() As String) As DbSdf.ExecuteNonQueryMessage
        Dim infoSql As SqlScript = ShareData.dbGestione._userDB.getInfoTableForSqlScript(Table_ValuesData.tableName, Nothing)
        Dim dateNow As String = Now.ToString
        Dim maxLen As Integer
        ' maxLen comes from the table's column metadata; the create script declares ValueData as
        ' nvarchar(100), which gives 100.
        Dim len As String = ShareData.dbGestione._userDB.getInfoColumnTable(Table_ValuesData.tableName, Table_ValuesData.ValueData, DbSdf.StructTable.CHARACTER_MAXIMUM_LENGTH)
        maxLen = Integer.Parse(len)
        Dim data As String = dataRel(Table_ValuesData.ColumnsPosition.ValueData)
        dataRel(Table_ValuesData.ColumnsPosition.KeyData) = AUTO_GENERATE
        Dim index As Integer
        ' With 250 characters and maxLen 100, totRecord is 250 \ 100 = 2, plus 1 for the 50 left
        ' over, so 3 rows result: Ids 0 and 1 hold 100 characters each and Id 2 holds the last 50.
        ' With exactly 200 characters there is no extra row, and Id 1 gets the final 100.
        Dim remind = data.Length
        Dim totRecord = remind \ maxLen
        Dim control As Boolean
        control = (remind Mod maxLen) > 0
        If control Then
            totRecord += 1
        End If
        Dim indexSubStr As Integer = 0
        ' The loop writes every piece but the last, which is written after it because it may be
        ' shorter than maxLen. For empty data totRecord is 0, the loop is skipped, and one row
        ' with Id 0 and an empty value is still inserted.
        While index < totRecord - 1
            dataRel(Table_ValuesData.ColumnsPosition.Id) = index
            dataRel(Table_ValuesData.ColumnsPosition.ValueData) = data.Substring(indexSubStr, maxLen)
            ' qui inserisce i parametri
            Dim resultLoad As ManagementDbFile.SqlScript.LoadDataIntoTableMessage = infoSql.loadDataIntoTableForGenericSqlCommand(Table_ValuesData._AllColumnsName, dataRel, SqlScript.LoadDataOption.LoadAuto)
            If infoSql.sqlInsertScript = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
                Dim result As DbSdf.ExecuteNonQueryMessage = ShareData.dbGestione._userDB.executeNonQuery(infoSql.sqlScript)
                ' Stops at the first insert that does not report executeNonQueryOk and returns
                ' that status.
                If result <> DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                    Return result
                End If
            End If
            index += 1
            indexSubStr += maxLen
        End While

        dataRel(Table_ValuesData.ColumnsPosition.Id) = index
        dataRel(Table_ValuesData.ColumnsPosition.ValueData) = data.Substring(indexSubStr, data.Length - indexSubStr)
        ' qui inserisce i parametri
        Dim resultLoad1 As ManagementDbFile.SqlScript.LoadDataIntoTableMessage = infoSql.loadDataIntoTableForGenericSqlCommand(Table_ValuesData._AllColumnsName, dataRel, SqlScript.LoadDataOption.LoadAuto)
        ' The returned status is that of the last insert; if that script is not built,
        ' executeNonQueryOk is returned.
        If infoSql.sqlInsertScript = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
            Dim result As DbSdf.ExecuteNonQueryMessage = ShareData.dbGestione._userDB.executeNonQuery(infoSql.sqlScript)
            Return result
        End If
        Return DbSdf.ExecuteNonQueryMessage.executeNonQueryOk
    End Function
    ''' <summary>
    ''' For each row of CompTb, takes the IdCom from column idColComp and fetches its AUTO_GENERATE
    ''' pieces in Id order. It writes their concatenation into column idColValueData, rebuilding a
    ''' value split by addNewValuesAutoSeparator. CompTb is changed in place and True is returned at
    ''' the end.
    ''' </summary>
    Public Function selectValuesDataAutoGenerate(ByRef idColComp As String, ByRef idColValueData As String, ByRef CompTb As DataTable) As Boolean
        Dim queryString As String = ""
        For Each row As DataRow In CompTb.Rows
            Dim dt As DataTable = suppAutoGenerate(row(idColComp))
            ' Reset for each row so that the pieces of one IdCom never run into those of the next.
            queryString = ""
            For Each infoLog As DataRow In dt.Rows
                queryString += infoLog(0)
            Next
            row(idColValueData) = queryString
        Next
        Return True
    End Function
    ''' <summary>
    ''' Returns only the chunk rows of one IdCom, with ValueData as column 0, in numeric order of
    ''' Id.
    ''' </summary>
    Private Function suppAutoGenerate(ByRef idCom As String) As DataTable
        ' Id is stored as text, so the CAST to int orders pieces numerically, where text order
        ' would put "10" before "2". Doubling quotes turns O'Neil into 'O''Neil' in the query.
        Dim strQuery As String = String.Format("select {0} FROM {1} WHERE ({2} = '{3}' and {4} = '{5}') order by CAST({6} AS int);", Table_ValuesData.ValueData, Table_ValuesData.tableName, Table_ValuesData.IdCom, Replace(idCom, "'", "''"), Table_ValuesData.KeyData, AUTO_GENERATE, Table_ValuesData.Id)
        Dim ds As DataSet = ShareData.dbGestione._userDB.executeQuery(strQuery, "my")
        If ds.Tables(0) IsNot Nothing Then
            Return ds.Tables(0)
        End If
        Return Nothing
    End Function
    Public Function selectValuesData(ByRef idCom As String) As DataTable
        ' Returns every row of the IdCom with all columns, AUTO_GENERATE pieces included.
        Dim strQuery As String = String.Format("select * FROM {0} WHERE ({1} = '{2}');", Table_ValuesData.tableName, Table_ValuesData.IdCom, Replace(idCom, "'", "''"))
        Dim ds As DataSet = ShareData.dbGestione._userDB.executeQuery(strQuery, "my")
        If ds.Tables(0) IsNot Nothing Then
            Return ds.Tables(0)
        End If
        Return Nothing
    End Function
    Public Function removeValuesData(ByRef idVal As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        ' Deletes all rows of the IdCom, both plain rows and every AUTO_GENERATE piece.
        Dim strQuery As String = String.Format("DELETE FROM {0} WHERE ({1} = '{2}');", Table_ValuesData.tableName, Table_ValuesData.IdCom, Replace(idVal, "'", "''"))
        Dim ds As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = ShareData.dbGestione._userDB.executeNonQuery(strQuery)
        Return ds
    End Function

End Module
