' Stand-in for System.Data.SqlServerCe.SqlCeParameter and SqlCeParameterCollection (SQL Server
' Compact), over SQLite through Mono.Data.Sqlite. Only the members the program calls.
Namespace System.Data.SqlServerCe

    Public Class SqlCeParameter
        Friend ReadOnly name As String
        Friend ReadOnly type As SqlDbType

        Friend Sub New(ByVal name As String, ByVal type As SqlDbType)
            Me.name = name
            Me.type = type
        End Sub

        ''' <summary>
        ''' Il valore passato a SQLite: un parametro image tiene un array di Byte.
        ''' </summary>
        Public Property Value() As Object
    End Class

    Public Class SqlCeParameterCollection
        Friend ReadOnly items As New List(Of SqlCeParameter)

        Public Function Add(ByVal parameterName As String, ByVal type As SqlDbType) As SqlCeParameter
            Dim p As New SqlCeParameter(parameterName, type)
            items.Add(p)
            Return p
        End Function
    End Class

End Namespace
