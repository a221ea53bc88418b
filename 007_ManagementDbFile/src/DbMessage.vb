Public Class DbMessage : Inherits Exception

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
