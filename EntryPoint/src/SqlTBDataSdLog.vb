' Describes the DataSdLog table and provides an insert, a bulk delete and two readers through the
' shared _userDB. The rows are entries grouped under one IdSdLog value. No key is declared on the
' table, and IdDataLog orders the entries within a group, which is how both readers sort. The
' insert goes through a SqlScript built from the full column list, and the delete through one
' restricted to IdSdLog. The readers format SQL directly and double single quotes.
Imports System.Data.SqlServerCe
Imports System.Drawing.Imaging
Imports ManagementDbFile

Module SqlTBDataSdLog

    ''' <summary>
    ''' Rappresenta le struttura della tabella
    ''' </summary>
    Public Class Table_DataSdLog

        ''' <summary>
        ''' The positions follow allData and the CREATE order; for example, ColumnsPosition.CL is 5,
        ''' the class id column.
        ''' </summary>
        Public Enum ColumnsPosition
            IdSdLog
            IdDataLog
            LDate
            CN
            CR
            CL
            YN
        End Enum

        Public Const tableName As String = "DataSdLog"
        Public Const IdSdLog As String = "IdSdLog"
        Public Const IdDataLog As String = "IdDataLog"
        Public Const LDate As String = "LDate"
        Public Const CN As String = "CN"
        Public Const CR As String = "CR"
        Public Const CL As String = "CL"
        Public Const YN As String = "YN"

        Public Const nameTWCIdSdLog As String = tableName & "." & IdSdLog
        Public Const nameTWCIdDataLog As String = tableName & "." & IdDataLog

        Public Const nameTWAC As String = tableName & ".*"

        Private Shared allData() As String = {IdSdLog, IdDataLog, LDate, CN, CR, CL, YN}
        ''' <summary>
        ''' The columns meant for display: allData without the two id columns. They match the select
        ''' list and aliases of selectEventSdLogWithNameClass.
        ''' </summary>
        Private Shared viewData() As String = {LDate, CN, CR, CL, YN}
        ''' <summary>
        ''' No primary key or constraint is declared, so identical rows are accepted. CL is a
        ''' smallint so that it can join to ClassList.Id.
        ''' </summary>
        Private Const SqlDataSdLog As String = "Create Table [DataSdLog]( [IdSdLog] [nvarchar](32), [IdDataLog] int, LDate [nvarchar](32), CN " & _
                        "[BIGINT], CR [INT], CL [SMALLINT], YN bit);"

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                Return DirectCast(allData.Clone(), String())
            End Get
        End Property
        Public Shared ReadOnly Property _ViewColumnsName() As String()
            Get
                Return DirectCast(viewData.Clone(), String())
            End Get
        End Property
        Public Shared ReadOnly Property columnCount() As Integer
            Get
                Return allData.Length
            End Get
        End Property
        Public Shared ReadOnly Property _SqlDataSdLog() As String
            Get
                Return CType(SqlDataSdLog.Clone(), String)
            End Get
        End Property


    End Class

    ''' <summary>
    ''' datastore needs seven values ordered as _AllColumnsName. The function returns True only when
    ''' the script reports a completed insert and executeNonQuery returns executeNonQueryOk.
    ''' </summary>
    Public Function newDataSdLog(ByRef datastore() As String) As Boolean

        Dim table As String = Table_DataSdLog.tableName
        Dim c As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim aryColumnsName() As String
        Dim ssqlS As SqlScript

        With ShareData.dbGestione._userDB
            ssqlS = .getInfoTableForSqlScript(table, Nothing)
            aryColumnsName = Table_DataSdLog._AllColumnsName
            ssqlS.loadDataIntoTableForGenericSqlCommand(aryColumnsName, datastore, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)
            Select Case ssqlS.sqlInsertScript
                Case SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted
                    c = ShareData.dbGestione._userDB.executeNonQuery(ssqlS.sqlScript)
                    If c = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                        Return True
                    End If
            End Select
        End With

        Return False

    End Function
    ''' <summary>
    ''' This removes every entry of one event, not a single row. Any script result except TableDataNotValid
    ''' runs the delete.
    ''' </summary>
    Public Function remDataSdLog(ByRef idSdLog As String) As Boolean

        Dim table As String = Table_DataSdLog.tableName
        Dim c As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim aryColumnsName() As String
        Dim ssqlS As SqlScript
        Dim dati() As String

        With ShareData.dbGestione._userDB
            ssqlS = .getInfoTableForSqlScript(table, Nothing)

            ' The literal "IdSdLog" equals Table_DataSdLog.IdSdLog, and the single value in dati
            ' pairs with it by position.
            aryColumnsName = New String() {"IdSdLog"}
            dati = New String() {idSdLog}
            ssqlS.loadDataIntoTableForGenericSqlCommand(aryColumnsName, dati, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)
            Select Case ssqlS.sqlDeleteScript
                Case Is <> SqlScript.SqlDeleteScriptMessage.TableDataNotValid
                    c = ShareData.dbGestione._userDB.executeNonQuery(ssqlS.sqlScript)
                    If c = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                        Return True
                    End If
            End Select
        End With

        Return False

    End Function
    Public Function selectEventSdLog(ByRef idSdLog As String) As DataTable

        Dim s As String
        Dim t As DataSet
        ' Returns the entries of one group in IdDataLog order, including IdDataLog but leaving
        ' IdSdLog out.
        s = String.Format("select IdDataLog, LDate, CN, CR, CL, YN " & _
                          "from DataSdLog where IdSdLog = '{0}' ORDER BY IdDataLog;", Replace(idSdLog, "'", "''"))

        t = ShareData.dbGestione._userDB.executeQuery(s, "sql")
        If t Is Nothing Then Return Nothing
        If t.Tables(0) Is Nothing Then Return Nothing
        Return t.Tables(0)

    End Function
    Public Function selectEventSdLogWithNameClass(ByRef idSdLog As String) As DataTable

        Dim s As String
        Dim t As DataSet
        s = "SELECT DataSdLog.LDate, DataSdLog.CN, DataSdLog.CR, ClassList.description AS CL, DataSdLog.YN "
        ' The inner join leaves out any entry whose CL has no matching ClassList row, so the
        ' result can have fewer rows than selectEventSdLog returns for the same id. The
        ' description is aliased as CL so the result columns keep the names in _ViewColumnsName.
        s &= "FROM DataSdLog INNER JOIN ClassList ON DataSdLog.CL = ClassList.Id "
        s &= String.Format("where IdSdLog = '{0}' ORDER BY IdDataLog;", Replace(idSdLog, "'", "''"))

        t = ShareData.dbGestione._userDB.executeQuery(s, "sql")
        If t Is Nothing Then Return Nothing
        If t.Tables(0) Is Nothing Then Return Nothing
        Return t.Tables(0)

    End Function

End Module
