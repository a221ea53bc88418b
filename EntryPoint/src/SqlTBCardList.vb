''' <summary>
''' Describes the CardList table for other code: the column names as constants, table-qualified
''' names such as CardList.Id for joins, the CREATE TABLE text and a positional enum.
''' ColumnsPosition, allData and the CREATE statement list the columns in the same order. Because of
''' that, an enum value indexes both the _AllColumnsName array and the columns of a select * row.
''' </summary>
Module SqlTBCardList

    Public Class Table_CardList

        Public Enum ColumnsPosition
            id
            StateCard
            ValidStartTime
            ValidStopTime
            WarningMessage
            EndDataWarning
        End Enum

        Public Const tableName As String = "CardList"
        Public Const id As String = "Id"
        Public Const StateCard As String = "StateCard"
        Public Const ValidStartTime As String = "ValidStartTime"
        Public Const ValidStopTime As String = "ValidStopTime"
        Public Const WarningMessage As String = "WarningMessage"
        Public Const EndDataWarning As String = "EndDataWarning"

        Public Const nameTWCId As String = tableName & "." & id
        Public Const nameTWCWarningMessage As String = tableName & "." & WarningMessage
        Public Const nameTWCStateCard As String = tableName & "." & StateCard
        Public Const nameTWCValidStartTime As String = tableName & "." & ValidStartTime
        Public Const nameTWCValidStopTime As String = tableName & "." & ValidStopTime
        Public Const nameTWCEndDataWarning As String = tableName & "." & EndDataWarning

        Public Const nameTWAC As String = tableName & ".*"

        ''' <summary>
        ''' Callers only get copies of this array through _AllColumnsName. Its order must track
        ''' ColumnsPosition: for example ColumnsPosition.ValidStopTime is 3, and element 3 here is
        ''' "ValidStopTime".
        ''' </summary>
        Private Shared allData() As String = {id, StateCard, ValidStartTime, ValidStopTime, WarningMessage, EndDataWarning}
        Private Const SqlCardList As String = "Create Table CardList (Id nvarchar(32) PRIMARY KEY, StateCard " & _
                 "tinyint not null, ValidStartTime nvarchar(20) default null, ValidStopTime nvarchar(20) default null, [WarningMessage] nvarchar(200), [EndDataWarning] [nvarchar](20) NULL);"

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                ' Clone returns a new array, so a caller that edits the result leaves allData
                ' unchanged.
                Return DirectCast(allData.Clone(), String())
            End Get
        End Property
        Public Shared ReadOnly Property _SqlCardList() As String
            Get
                Return CType(SqlCardList.Clone(), String)
            End Get
        End Property


    End Class

End Module
