' Describes the Parameters table, where each configuration value is stored as text with a type
' label under a numeric IdConfig. It adds, changes and reads those values through the shared
' _userDB, using SQL text in which single quotes are doubled.
Imports System.Data.SqlServerCe
Imports System.Drawing.Imaging

Module SqlTBParameters

    ''' <summary>
    ''' Rappresenta le struttura della tabella
    ''' </summary>
    Public Class Table_Parameters

        ''' <summary>
        ''' The enum members Type and Value correspond to the TypeData and ValueData columns; only
        ''' the constants carry the real column names.
        ''' </summary>
        Public Enum ColumnsPosition
            IdConfig
            Type
            Value
        End Enum

        Public Const tableName As String = "Parameters"
        Public Const idConfig As String = "IdConfig"
        Public Const type As String = "TypeData"
        Public Const value As String = "ValueData"

        Public Const nameTWCIdConfig As String = tableName & "." & idConfig
        Public Const nameTWCType As String = tableName & "." & type
        Public Const nameTWCValue As String = tableName & "." & value

        Public Const nameTWAC As String = tableName & ".*"

        ''' <summary>
        ''' IdConfig has no key or unique constraint, so several rows may share one id. In that case
        ''' loadParameter takes whichever row comes back first.
        ''' </summary>
        Private Const SqlResources As String = "Create Table [Parameters]( [IdConfig] [smallint], " & _
                                                "[TypeData] [nvarchar](40), [ValueData] [nvarchar](40));"


        Private Shared allData() As String = {idConfig, type, value}

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                Return DirectCast(allData.Clone(), String())
            End Get
        End Property
        Public Shared ReadOnly Property _SqlParameters() As String
            Get
                Return CType(SqlResources.Clone(), String)
            End Get
        End Property

    End Class

    Public Function addData_Config(ByVal idC As UInt16, ByRef tData As String, ByRef dVal As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        Dim s As String
        ' The UInt16 id is written inside quotes like the two text values; only the text values
        ' have their quotes doubled.
        s = String.Format("INSERT INTO Parameters (idConfig, TypeData, ValueData) VALUES('{0}', '{1}', '{2}');", idC, Replace(tData, "'", "''"), Replace(dVal, "'", "''"))
        Return ShareData.dbGestione._userDB.executeNonQuery(s)

    End Function
    ''' <summary>
    ''' No return type is declared, so the result is an Object holding the ExecuteNonQueryMessage
    ''' status. Only ValueData changes, on every row with that IdConfig.
    ''' </summary>
    Public Function updateDataParameters(ByRef idResource As String, ByRef valueR As String)

        Dim s As String
        Dim i As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        s = String.Format("UPDATE Parameters SET ValueData = '{0}' WHERE (IdConfig = '{1}')", Replace(valueR, "'", "''"), Replace(idResource, "'", "''"))
        i = ShareData.dbGestione._userDB.executeNonQuery(s)
        Return i

    End Function
    Public Function loadParameter(ByRef idResource As String) As String

        Dim s As String
        Dim d As DataSet
        s = String.Format("Select ValueData from Parameters where IdConfig = '{0}'", Replace(idResource, "'", "''"))
        ' Returns the ValueData of the first row, or Nothing when there is no DataSet or no
        ' matching row.
        d = ShareData.dbGestione._userDB.executeQuery(s, "my")
        If d IsNot Nothing Then
            If d.Tables(0).Rows.Count > 0 Then
                Return d.Tables(0).Rows(0).Item(0)
            End If
        End If
        Return Nothing
    End Function

End Module
