' Defines the ClassList table layout and the functions that insert, update, delete and read its
' rows through the shared ShareData.dbGestione._userDB. Insert and update pass a value array,
' ordered as _AllColumnsName, to the SqlScript object returned by getInfoTableForSqlScript, which
' builds the statement. The script's status then decides whether the statement is executed. Delete
' and the selects build SQL text directly and double every single quote in string arguments.
Imports System.Data.SqlServerCe
Imports ManagementDbFile

Module SqlTBClassList

    Public Class Table_ClassList

        ''' <summary>
        ''' The order matches allData and the CREATE statement. For example, ColumnsPosition.credit
        ''' is 7 and points at the credit value both in a data array for insert and in a select *
        ''' row.
        ''' </summary>
        Public Enum ColumnsPosition
            id
            description
            enabled
            enableStartCard
            enableEndCard
            enableOut1
            enableOut2
            credit
            overbooking
        End Enum

        Public Const tableName As String = "ClassList"
        Public Const id As String = "Id"
        Public Const description As String = "description"
        Public Const enabled As String = "enabled"
        ''' <summary>
        ''' The column names stored in the database differ from the enum and constant names;
        ''' enableStartCard maps to the enStCard column. SQL text must therefore use the constant
        ''' values, not the enum member names.
        ''' </summary>
        Public Const enableStartCard As String = "enStCard"
        Public Const enableEndCard As String = "enEndCard"
        Public Const enableOut1 As String = "enOut1"
        Public Const enableOut2 As String = "enOut2"
        Public Const credit As String = "credit"
        Public Const overbooking As String = "overbooking"

        Public Const nameTWCId As String = tableName & "." & id
        Public Const nameTWCDescription As String = tableName & "." & description
        Public Const nameTWCEnableStartCard As String = tableName & "." & enableStartCard
        Public Const nameTWCEnableEndCard As String = tableName & "." & enableEndCard


        Public Const nameTWAC As String = tableName & ".*"

        ''' <summary>
        ''' This is the column order passed to loadDataIntoTableForGenericSqlCommand. The data array
        ''' for addNewClassList and updateClassList must carry one value per entry here, in the same
        ''' order.
        ''' </summary>
        Private Shared allData() As String = {id, description, enabled, enableStartCard,
                                                    enableEndCard, enableOut1, enableOut2, credit, overbooking}
        ''' <summary>
        ''' Id is a smallint, so class ids fit in -32768 to 32767. The bit columns hold the enable
        ''' flags, and credit and overbooking are integers.
        ''' </summary>
        Private Const SqlClassList As String = "Create Table ClassList (Id smallint PRIMARY KEY, description nvarchar(50) not null, " & _
                                    "enabled bit not null, enStCard bit not null, enEndCard bit not null, " & _
                                     "enOut1 bit not null, enOut2 bit not null, credit integer not null, " & _
                                     "overbooking integer not null);"

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                Return DirectCast(allData.Clone(), String())
            End Get
        End Property
        Public Shared ReadOnly Property _SqlClassList() As String
            Get
                Return CType(SqlClassList.Clone(), String)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Aggiunge le classi nel database
    ''' </summary>
    ''' <returns>Ritorna True in caso di successo, false indica errore</returns>
    Public Function addNewClassList(ByRef data() As String) As Boolean

        Dim v As SqlScript.LoadDataIntoTableMessage
        Dim i As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        With ShareData.dbGestione._userDB

            ' Inside this With block, .sqlInsertScript and .sqlScript refer to the script object
            ' created for ClassList. They are not members of _userDB.
            With .getInfoTableForSqlScript(Table_ClassList.tableName, Nothing)
                v = .loadDataIntoTableForGenericSqlCommand(Table_ClassList._AllColumnsName, data, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)

                ' The insert runs only when the script reports SqlScriptInsertCompleted. Any other result
                ' returns False without touching the database.
                Select Case .sqlInsertScript
                    Case SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted

                        ' The generated statement is executed on _userDB. Only executeNonQueryOk
                        ' counts as success; any other status becomes False.
                        i = ShareData.dbGestione._userDB.executeNonQuery(.sqlScript)
                        Return (i = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk)

                End Select

            End With

        End With

        Return False

    End Function

    ''' <summary>
    ''' Aggiorna la classe nel database
    ''' </summary>
    ''' <returns>Ritorna True in caso di successo, false indica errore</returns>
    Public Function updateClassList(ByRef data() As String) As Boolean

        Dim v As SqlScript.LoadDataIntoTableMessage
        Dim i As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        With ShareData.dbGestione._userDB

            With .getInfoTableForSqlScript(Table_ClassList.tableName, Nothing)
                ' The same array layout as the insert is used, so data must still hold all nine
                ' columns in _AllColumnsName order.
                v = .loadDataIntoTableForGenericSqlCommand(Table_ClassList._AllColumnsName, data, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)

                ' This follows the same rule as the insert: only SqlScriptUpdateCompleted runs the update,
                ' and anything else returns False.
                Select Case .sqlUpdateScript
                    Case SqlScript.SqlUpdateScriptMessage.SqlScriptUpdateCompleted

                        i = ShareData.dbGestione._userDB.executeNonQuery(.sqlScript)
                        Return (i = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk)

                End Select

            End With

        End With

        Return False

    End Function
    Public Function remove_ClassList(ByRef idClass As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        Dim s As String
        Dim i As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        ' The id is embedded as a quoted literal after each single quote is doubled; an id of O'B
        ' becomes 'O''B'. The raw status is returned instead of being turned into a Boolean.
        s = String.Format("delete from {0} where {1} = '{2}';", Table_ClassList.tableName, Table_ClassList.id, Replace(idClass, "'", "''"))

        i = ShareData.dbGestione._userDB.executeNonQuery(s)

        Return i

    End Function
    Public Function select_ALL_Calendar() As DataSet

        Dim s As String

        ' Reads every column of ClassList, sorted by Id ascending, into a DataSet whose table is
        ' named "table".
        s = String.Format("select * from {0} ORDER BY {1} ASC;", Table_ClassList.tableName, Table_ClassList.id)
        Return ShareData.dbGestione._userDB.executeQuery(s, "table")

    End Function
    Public Function dataIsPresence() As Boolean

        Dim table As DataSet

        ' count(id) yields one row with one value, which is zero for an empty table, so reading
        ' the first cell is enough.
        Dim command As String = "select count(id) from ClassList;"
        table = ShareData.dbGestione._userDB.executeQuery(command, "table")
        ' A Nothing result from executeQuery is treated as no data and gives False.
        If table IsNot Nothing AndAlso table.Tables(0) IsNot Nothing Then
            ' The count is parsed as UInt16; True means at least one class row exists.
            Return (UInt16.Parse(table.Tables(0).Rows(0).Item(0)) > 0)
        End If
        Return False

    End Function

End Module
