' Describes the Form table, which Component rows reference through IdForm, and provides insert,
' update and a name lookup through the shared _userDB. Insert and update pass an Id and Name array
' to a SqlScript built from the table. The resulting statement runs only when the script reports a
' completed status. The lookup formats its query directly and doubles single quotes.
Imports System.Data.SqlServerCe
Imports System.Drawing.Imaging
Imports ManagementDbFile

Module SqlTBForm

    ''' <summary>
    ''' Rappresenta le struttura della tabella
    ''' </summary>
    Public Class Table_Form


        ''' <summary>
        ''' The members id and name correspond to the constants Id and Name; their positions, 0 and
        ''' 1, follow allData.
        ''' </summary>
        Public enum ColumnsPosition
            id
            name
        End Enum

        Public Const tableName As String = "Form"
        Public Const Id As String = "Id"
        Public Const Name As String = "Name"

        Public Const nameTWCId As String = tableName & "." & Id
        Public Const nameTWCName As String = tableName & "." & Name

        Public Const nameTWAC As String = tableName & ".*"

        Private Shared allData() As String = {Id, Name}
        ''' <summary>
        ''' Id is the primary key that Component.IdForm references, so two forms cannot share an Id.
        ''' </summary>
        Private Const SqlForm As String = "CREATE TABLE Form(Id nvarchar(32) PRIMARY KEY, Name nvarchar(32) NOT NULL);"

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                Return DirectCast(allData.Clone(), String())
            End Get
        End Property
        ''' <summary>
        ''' The value here is 2, which is the length vls must have for addNewForm and updateForm.
        ''' </summary>
        Public Shared ReadOnly Property columnCount() As Integer
            Get
                Return allData.Length
            End Get
        End Property
        Public Shared ReadOnly Property _SqlForm() As String
            Get
                Return CType(SqlForm.Clone(), String)
            End Get
        End Property


    End Class

    ''' <summary>
    ''' vls is ordered as Id, Name. Any script result other than SqlScriptInsertCompleted returns
    ''' executeNonQueryOk without inserting anything.
    ''' </summary>
    Public Function addNewForm(ByRef vls() As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        Dim i As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim s As String
        Dim aryTableCName() As String
        Dim ssqlS As SqlScript

        With ShareData.dbGestione._userDB
            ' Each call builds a new descriptor for Form, then loads names and values by position
            ' before the insert status is read.
            ssqlS = .getInfoTableForSqlScript(Table_Form.tableName, Nothing)
            aryTableCName = Table_Form._AllColumnsName
            s = Now.ToString()
            ssqlS.loadDataIntoTableForGenericSqlCommand(aryTableCName, vls, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)
            Select Case ssqlS.sqlInsertScript
                Case SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted
                    i = ShareData.dbGestione._userDB.executeNonQuery(ssqlS.sqlScript)
                    Return i
            End Select
            Return ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk
        End With

    End Function
    ''' <summary>
    ''' vls is ordered as Id, Name. As with the insert, a result other than SqlScriptUpdateCompleted returns
    ''' executeNonQueryOk without running anything.
    ''' </summary>
    Public Function updateForm(ByRef vls() As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        Dim i As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim s As String
        Dim aryTableCName() As String
        Dim ssqlS As SqlScript

        With ShareData.dbGestione._userDB
            ' The update uses the same Id and Name layout; the script decides on its own which
            ' statement it produces from those values.
            ssqlS = .getInfoTableForSqlScript(Table_Form.tableName, Nothing)
            aryTableCName = Table_Form._AllColumnsName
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
    Public Function selectForm(ByRef id As String) As String
        Dim s As String
        Dim t As DataSet
        ' Reads only the Name column. Because Id is the primary key, at most one row can match.
        s = String.Format("select Name from Form where Id = '{0}';", Replace(id, "'", "''"))
        t = ShareData.dbGestione._userDB.executeQuery(s, "tab")
        If t IsNot Nothing Then
            If t.Tables(0) IsNot Nothing Then
                If t.Tables(0).Rows.Count > 0 Then
                    ' CStr turns the field into a String; the Name column is declared NOT NULL in
                    ' SqlForm.
                    Return CStr(t.Tables(0).Rows(0).Item(0))
                End If

            End If
        End If
        ' Nothing is returned when there is no DataSet, no first table or no matching row.
        Return Nothing
    End Function

End Module
