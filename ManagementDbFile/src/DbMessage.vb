Public Class DbMessage : Inherits Exception

    ''' <summary>
    ''' codici dei messaggi; partono da 10 per non confondersi con i codici di
    ''' DbSdf.LoadDataConfigurationMessage (1-9) e con closedAlready (3), che passano dallo stesso
    ''' costruttore, e stanno in un Byte come li legge DbSdf.getVariable
    ''' </summary>
    Public Shadows Enum message
        openOk = 10
        openError
        closeOk
        closeError
        createOk
        createError
        executeQueryOk
        executeQueryError
        executeQueryErrorNotOpen
        executeNonQueryOk
        executeNonQueryError
        executeNonQueryErrorNotOpen
        createTablesErrorConnection
        createTablesErrorState
        createTablesErrorSql
        createTablesOk
        createTablesError
    End Enum

    Dim messageCode As Integer
    Dim messageData As String

    Public Sub New(ByVal message As Integer)
        Me.messageCode = message
    End Sub

    Public Sub New(ByVal message As Integer, ByVal data As String)
        Me.messageCode = message
        Me.messageData = data
    End Sub

    Public Overrides Function ToString() As String
        ' Code 3 with data "open" gives "open 3"; without data only "3".
        If messageData Is Nothing Then
            Return CStr(messageCode)
        Else
            Return (messageData & " " & CStr(messageCode))
        End If
    End Function

End Class
