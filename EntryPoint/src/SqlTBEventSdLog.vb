' Writes, deletes and reads rows of the EventSdLog table, whose layout comes from
' GestioneDb.Table_EventSdLog, all through the shared _userDB. It also counts one event's
' DataSdLog entries per class description for a report. newEventSdLog returns the id it generates,
' or Nothing when nothing was written. selectDataForReport matches its argument against
' DataSdLog.IdSdLog.
Imports System.Data.SqlServerCe
Imports System.Drawing.Imaging
Imports ManagementDbFile

Module SqlTBEventSdLog

    Public Function newEventSdLog(ByRef timeDate As String, ByRef message As String) As String

        Dim c As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim aryColumnsName() As String
        Dim ssqlS As SqlScript
        Dim data(), id As String

        With ShareData.dbGestione._userDB
            ssqlS = .getInfoTableForSqlScript(GestioneDb.Table_EventSdLog.tableName, Nothing)
            ' The id slot is empty while getMD5 reads the array, so the time and message feed the
            ' id. Slot 0 is then overwritten with that id, following the column order from
            ' _AllColumnsName.
            data = New String() {"", timeDate, message}
            id = DataUtility.GenerateData.getMD5(data)
            data(0) = id
            aryColumnsName = GestioneDb.Table_EventSdLog._AllColumnsName
            ssqlS.loadDataIntoTableForGenericSqlCommand(aryColumnsName, data, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)
            Select Case ssqlS.sqlInsertScript
                Case SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted
                    c = ShareData.dbGestione._userDB.executeNonQuery(ssqlS.sqlScript)
                    If c = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                        Return data(0)
                    End If
            End Select
        End With

        ' Nothing means no row was written: either the script was not complete or execution did
        ' not return executeNonQueryOk.
        Return Nothing

    End Function
    Public Function remEventsdLog(ByRef id As String) As Boolean

        Dim c As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim aryColumnsName() As String
        Dim ssqlS As SqlScript
        Dim data() As String

        With ShareData.dbGestione._userDB
            ssqlS = .getInfoTableForSqlScript(GestioneDb.Table_EventSdLog.tableName, Nothing)
            data = New String() {id}
            ' Only the Id column is paired with a value, giving the script a one-column descriptor
            ' to build the delete from.
            aryColumnsName = New String() {"Id"}
            ssqlS.loadDataIntoTableForGenericSqlCommand(aryColumnsName, data, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)
            ' Any script result except TableDataNotValid runs the delete.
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
    Public Function selectEventSdLog() As DataTable

        Dim s As String
        Dim t As DataSet
        ' Reads every event with all its columns and no ORDER BY, so the row order is whatever the
        ' database returns.
        s = "select * from EventSdLog;"

        t = ShareData.dbGestione._userDB.executeQuery(s, "sql")
        If t Is Nothing Then Return Nothing
        If t.Tables(0) Is Nothing Then Return Nothing

        Return t.Tables(0)

    End Function
    Public Function selectDataForReport(ByRef idEventSd As String) As DataTable

        Dim command As String
        Dim dt As DataSet

        ' Counts entries per class description under the columns Classe and Occorrenza. The inner
        ' join leaves out entries whose CL matches no class, and classes with no entries do not
        ' appear.
        command = "SELECT ClassList.description AS Classe, COUNT(ClassList.description) AS Occorrenza FROM DataSdLog INNER JOIN ClassList ON DataSdLog.CL = ClassList.Id "
        command &= String.Format("WHERE (DataSdLog.IdSdLog = '{0}') GROUP BY ClassList.description", Replace(idEventSd, "'", "''"))
        dt = ShareData.dbGestione._userDB.executeQuery(command, "sql")
        If dt Is Nothing Then Return Nothing
        If dt.Tables(0) Is Nothing Then Return Nothing

        Return dt.Tables(0)

    End Function

End Module
