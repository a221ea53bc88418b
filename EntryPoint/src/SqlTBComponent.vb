' Describes the Component table and provides insert, update, delete and two lookups over it
' through the shared _userDB. Each Component row can point to a Form row through IdForm. Insert
' and update hand a value array to a SqlScript built for the table, and the generated statement
' runs only when the script reports completion. The delete and the selects format SQL directly and
' double single quotes in every string argument.
Imports ManagementDbFile

Module SqlTBComponent

    ''' <summary>
    ''' Rappresenta le struttura della tabella
    ''' </summary>
    Public Class Table_Component

        Public Enum ColumnsPosition
            Id
            IdForm
            Name
            ValueData
        End Enum

        Public Const tableName As String = "Component"
        Public Const Id As String = "id"
        Public Const IdForm As String = "IdForm"
        Public Const Name As String = "Name"
        Public Const ValueData As String = "ValueData"

        Public Const nameTWCId As String = tableName & "." & Id
        Public Const nameTWCIdForm As String = tableName & "." & IdForm
        Public Const nameTWCName As String = tableName & "." & Name
        Public Const nameTWCValueData As String = tableName & "." & ValueData

        Public Const nameTWAC As String = tableName & ".*"

        Private Shared allData() As String = {Id, IdForm, Name, ValueData}
        ''' <summary>
        ''' IdForm may be null; when it is set, it must match an existing Form.Id because of the
        ''' foreign key. Name and ValueData are required and limited to 32 characters.
        ''' </summary>
        Private Const SqlComponent As String = "CREATE TABLE Component(Id nvarchar(32) PRIMARY KEY, IdForm " & _
                        "nvarchar(32), Name nvarchar(32) NOT NULL, ValueData nvarchar(32) NOT NULL, " & _
                        "FOREIGN KEY (IdForm) REFERENCES Form(Id));"

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                Return DirectCast(allData.Clone(), String())
            End Get
        End Property
        ''' <summary>
        ''' Equals the number of values vls must carry in addNewComponent and updateComponent; that
        ''' number is 4 here.
        ''' </summary>
        Public Shared ReadOnly Property columnCount() As Integer
            Get
                Return allData.Length
            End Get
        End Property
        Public Shared ReadOnly Property _SqlComponent() As String
            Get
                Return CType(SqlComponent.Clone(), String)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' vls holds one value per column, in _AllColumnsName order. Only SqlScriptInsertCompleted executes the
    ''' insert.
    ''' </summary>
    Public Function addNewComponent(ByRef vls() As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        Dim i As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim s As String
        Dim aryTableCName() As String
        Dim ssqlS As SqlScript

        With ShareData.dbGestione._userDB
            ' Each call asks _userDB for a new script descriptor for Component.
            ' loadDataIntoTableForGenericSqlCommand then pairs the column names with vls by
            ' position before the insert status is read.
            ssqlS = .getInfoTableForSqlScript(Table_Component.tableName, Nothing)
            aryTableCName = Table_Component._AllColumnsName
            s = Now.ToString()
            ssqlS.loadDataIntoTableForGenericSqlCommand(aryTableCName, vls, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)
            Select Case ssqlS.sqlInsertScript
                Case SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted
                    ' The database changes only here, and the status from executeNonQuery is
                    ' returned unchanged.
                    i = ShareData.dbGestione._userDB.executeNonQuery(ssqlS.sqlScript)
                    Return i
            End Select
            ' Any other script result also reports executeNonQueryOk, even though nothing was
            ' executed.
            Return ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk
        End With

    End Function
    ''' <summary>
    ''' vls follows the _AllColumnsName order. Like the insert, any script result other than
    ''' SqlScriptUpdateCompleted returns executeNonQueryOk without executing anything.
    ''' </summary>
    Public Function updateComponent(ByRef vls() As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        Dim i As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim s As String
        Dim aryTableCName() As String
        Dim ssqlS As SqlScript

        With ShareData.dbGestione._userDB
            ' The flow matches addNewComponent, except that the status read afterwards is
            ' sqlUpdateScript instead of sqlInsertScript.
            ssqlS = .getInfoTableForSqlScript(Table_Component.tableName, Nothing)
            aryTableCName = Table_Component._AllColumnsName
            s = Now.ToString()
            ssqlS.loadDataIntoTableForGenericSqlCommand(aryTableCName, vls, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)
            Select Case ssqlS.sqlUpdateScript
                Case SqlScript.SqlUpdateScriptMessage.SqlScriptUpdateCompleted
                    i = ShareData.dbGestione._userDB.executeNonQuery(ssqlS.sqlScript)
                    Return i
            End Select
            Return ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk
        End With

    End Function
    Public Function removeComponent(ByVal idReport As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        Dim s As String
        Dim i As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        ' Deletes by the component's own Id, not by form, whatever the parameter is called. A
        ' single quote in the id is doubled, so an id of a'b is matched as the literal a'b.
        s = String.Format("DELETE FROM Component WHERE (Id = '{0}');", Replace(idReport, "'", "''"))
        i = ShareData.dbGestione._userDB.executeNonQuery(s)
        Return i

    End Function
    Public Function selectComponent(ByRef idForm As String, ByRef idComp As String) As DataRow
        Dim s As String
        Dim t As DataSet
        ' Both keys must match. The function returns the first matching row, or Nothing when there
        ' is no DataSet or no row.
        s = String.Format("select * from Component where IdForm = '{0}' and Id = '{1}';", Replace(idForm, "'", "''"), Replace(idComp, "'", "''"))
        t = ShareData.dbGestione._userDB.executeQuery(s, "tab")
        If t IsNot Nothing Then
            If t.Tables(0) IsNot Nothing Then
                If t.Tables(0).Rows.Count > 0 Then
                    Return t.Tables(0).Rows(0)
                End If
            End If
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' This overload returns every component of one form as a table, which may have zero rows. It
    ''' gives Nothing only when no DataSet or no first table comes back.
    ''' </summary>
    Public Function selectComponent(ByRef idForm As String) As DataTable

        Dim s As String
        Dim t As DataSet
        s = String.Format("select * from Component where IdForm = '{0}';", Replace(idForm, "'", "''"))

        t = ShareData.dbGestione._userDB.executeQuery(s, "tab")
        If t IsNot Nothing Then
            If t.Tables(0) IsNot Nothing Then
                Return t.Tables(0)

            End If
        End If
        Return Nothing

    End Function

End Module
