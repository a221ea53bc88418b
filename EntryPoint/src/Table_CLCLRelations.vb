''' <summary>
''' Defines the CLCLRelations table, which links a card (IdCL, referencing CardList) to a ClassList
''' entry together with sector, start, end and credit values, and holds the queries on it.
''' Table_CLCLRelations gives the column names, their positions and the create statement. The insert
''' fills a SqlScript from that column list, and the delete removes every row of a card. The selects
''' join through ServiceClassRelations to list the services a card reaches through its classes, or
''' count how many cards a class already holds for the overbooking check.
''' </summary>
Module SqlClClRelations

    Public Class Table_CLCLRelations
        ''' <summary>
        ''' Members follow the same order as allData, so ColumnsPosition.CreditValue (5) indexes
        ''' "CreditValue" in _AllColumnsName and the matching value in the dataRel array passed to
        ''' addNewClClRelationCard.
        ''' </summary>
        Public Enum ColumnsPosition
            IdCL
            IdClassList

            CheckSector

            IdSt
            IdEnd

            CreditValue
            CreditDay
            SetCreditDay

            DataCreditDay
        End Enum

        ''' <summary>
        ''' Built from the constants declared below; because they are constants, declaration order
        ''' does not matter. The order of this array must stay in step with ColumnsPosition and with
        ''' the create statement.
        ''' </summary>
        Private Shared allData() As String = {IdCL,
                                                IdClassList,
                                                CheckSector,
                                                IdSt,
                                                IdEnd,
                                                CreditValue,
                                                CreditDay,
                                                SetCreditDay,
                                                DataCreditDay}
        ''' <summary>
        ''' IdCL (text up to 32 characters) and IdClassList (smallint) are foreign keys without NOT
        ''' NULL. The sector, start, end and credit columns are NOT NULL, and DataCreditDay is text
        ''' of up to 20 characters that may be null.
        ''' </summary>
        Private Shared SqlCLCLRelations As String = "Create Table CLCLRelations (IdCL nvarchar(32) references CardList(Id), " &
                                                       "[IdClassList] smallint references ClassList(Id), " &
                                                       "[CheckSector] smallint not null, " &
                                                       "[IdSt] smallint not null, " &
                                                       "[IdEnd] smallint not null, " &
                                                       "[CreditValue] [int] NOT NULL, " &
                                                       "[CreditDay] [int] not NULL, " &
                                                       "[SetCreditDay] [int] not NULL, " &
                                                       "[DataCreditDay] nvarchar(20));"

        Public Const tableName As String = "CLCLRelations"

        Public Const IdCL As String = "IdCL"
        Public Const IdClassList As String = "IdClassList"
        Public Const CheckSector As String = "CheckSector"
        Public Const IdSt As String = "IdSt"
        Public Const IdEnd As String = "IdEnd"

        Public Const CreditValue As String = "CreditValue"
        Public Const CreditDay As String = "CreditDay"
        Public Const SetCreditDay As String = "SetCreditDay"
        Public Const DataCreditDay As String = "DataCreditDay"

        ''' <summary>
        ''' Gives "CLCLRelations.*" for selecting every column of this table inside a join.
        ''' </summary>
        Public Const nameTWAC As String = tableName & ".*"

        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                ' Returns a clone so a caller that edits the array cannot change the shared column
                ' list used by later inserts.
                Return DirectCast(allData.Clone, String())
            End Get
        End Property

        Public Shared ReadOnly Property _SqlCCLRelations As String
            Get
                ' Exposes the create statement for building the table.
                Return CStr(SqlCLCLRelations.Clone)
            End Get
        End Property
    End Class

#Region " Insert querys "

    Public Function addNewClClRelationCard(ByRef dataRel As String()) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        ' dataRel must hold nine values in _AllColumnsName order. If SqlScript does not produce a
        ' completed insert script, nothing runs and executeNonQueryError is returned.
        Dim sqlS As ManagementDbFile.SqlScript = dbGestione._userDB.getInfoTableForSqlScript(Table_CLCLRelations.tableName, Nothing)
        Dim columns() As String = Table_CLCLRelations._AllColumnsName

        sqlS.loadDataIntoTableForGenericSqlCommand(columns, dataRel, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)

        If sqlS.sqlInsertScript = ManagementDbFile.SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then

            Dim res As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(sqlS.sqlScript)

            Return res

        End If

        Return ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryError

    End Function

#End Region

#Region " Remove queri "

    Public Function removeClClRelationCard(ByRef idCard As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        ' Removes every class link of the card; IdCL is text, so the id is quoted with single
        ' quotes doubled.
        Dim sql As String = String.Format("DELETE FROM CLCLRelations WHERE ([IdCL] = '{0}');", Replace(idCard, "'", "''"))
        Dim res As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(sql)

        Return res
    End Function

#End Region

#Region " Select querys "

    Public Function getAllServiceByIdCard(idCard As String) As ListComboBoxView()

        Dim sql As String
        Dim ds As DataSet
        Dim lst As List(Of ListComboBoxView)

        ' Follows card to class to ServiceClassRelations to service, giving one row per service
        ' per class, ordered by service id. Here the second column is the class description.
        sql = "SELECT ServiceList.Id, ClassList.description, ServiceList.Name, ServiceList.Description "
        sql += String.Format("FROM CLCLRelations INNER JOIN ClassList ON CLCLRelations.IdClassList = ClassList.Id INNER JOIN ServiceClassRelations ON ClassList.Id = ServiceClassRelations.IdClass INNER JOIN ServiceList ON ServiceClassRelations.IdService = ServiceList.Id WHERE (CLCLRelations.IdCL = '{0}') ORDER BY ServiceList.Id", Replace(idCard, "'", "''"))
        ds = dbGestione._userDB.executeQuery(sql, "tb")

        ' A DataSet with no rows gives an empty array; Nothing is returned only when the query
        ' yields no DataSet.
        If Not ds Is Nothing Then
            lst = New List(Of ListComboBoxView)
            For Each row As DataRow In ds.Tables(0).Rows
                lst.Add(New ListComboBoxView(row, 1))
            Next
            Return lst.ToArray
        Else
            Return Nothing
        End If

    End Function

    Public Function getListServicesByIdCard(idCard As String) As ListComboBoxView()

        Dim sql As String
        Dim ds As DataSet

        ' Uses the same joins as getAllServiceByIdCard, but the second column is ServiceList.Name
        ' instead of the class description, so items built from the same column index show
        ' different data.
        sql = "SELECT ServiceList.Id, ServiceList.Name, ServiceList.Description "
        sql += String.Format("FROM CLCLRelations INNER JOIN ClassList ON CLCLRelations.IdClassList = ClassList.Id INNER JOIN ServiceClassRelations ON ClassList.Id = ServiceClassRelations.IdClass INNER JOIN ServiceList ON ServiceClassRelations.IdService = ServiceList.Id WHERE (CLCLRelations.IdCL = '{0}') ORDER BY ServiceList.Id", Replace(idCard, "'", "''"))
        ds = dbGestione._userDB.executeQuery(sql, "tb")

        If Not ds Is Nothing Then
            Dim lst As New List(Of ListComboBoxView)
            For Each row As DataRow In ds.Tables(0).Rows
                lst.Add(New ListComboBoxView(row, 1))
            Next
            Return lst.ToArray
        Else
            Return Nothing
        End If

    End Function

    '============================================================================
    '= Selezione formattata con il nome della classList e il numero di assegnazioni
    '============================================================================
    '    
    ' Selezione dei dati obbligatoria per la visualizzazione della classe assegnata alla card
    Public Function overBookingCardClassList(idClassList As String, val As Integer) As DataTable

        Dim sql As String
        Dim ds As DataSet

        ' Counts the cards linked to the class. HAVING keeps the row only when the count reaches
        ' val: with val 20, twenty linked cards return one row (description, 20), while nineteen
        ' return an empty table.
        sql = "SELECT ClassList.description AS Descrizione, COUNT(CLCLRelations.IdClassList) AS Occorrenza FROM CLCLRelations INNER JOIN "
        sql += String.Format("ClassList ON CLCLRelations.IdClassList = ClassList.Id WHERE (ClassList.Id = '{0}') ", Replace(idClassList, "'", "''"))
        sql += String.Format("GROUP BY ClassList.description HAVING(COUNT(CLCLRelations.IdClassList) >= {0})",
                             val)

        ds = dbGestione._userDB.executeQuery(sql, "tb")

        ' The table is returned even when empty, so callers test its row count to know whether the
        ' limit was reached.
        If Not ds Is Nothing Then Return ds.Tables(0) Else Return Nothing

    End Function

#End Region

End Module
