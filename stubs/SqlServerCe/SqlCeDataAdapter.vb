' Stand-in for System.Data.SqlServerCe.SqlCeDataAdapter (SQL Server Compact), over SQLite through
' Mono.Data.Sqlite. Only the members the program calls.
Namespace System.Data.SqlServerCe

    Public Class SqlCeDataAdapter : Implements IDisposable

        Private ReadOnly command As SqlCeCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlCeConnection)
            command = New SqlCeCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>
        ''' Mette le righe della query nella tabella srcTable del DataSet (creata se manca), con i
        ''' tipi di colonna di SQL Server Compact; un nome di colonna ripetuto prende un numero
        ''' (Name, Name1), come fanno gli adapter di ADO.NET.
        ''' </summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim reader As SqlCeDataReader = command.ExecuteReader()
            Dim table As DataTable
            If dataSet.Tables.Contains(srcTable) Then
                table = dataSet.Tables(srcTable)
            Else
                table = dataSet.Tables.Add(srcTable)
            End If
            Dim columns As New List(Of DataColumn)
            For i As Integer = 0 To reader.names.Count - 1
                Dim name As String = reader.names(i)
                Dim unique As String = name
                Dim n As Integer = 1
                While table.Columns.Contains(unique)
                    unique = name & n
                    n += 1
                End While
                columns.Add(table.Columns.Add(unique, reader.types(i)))
            Next
            For Each values As Object() In reader.rows
                Dim row As DataRow = table.NewRow()
                For i As Integer = 0 To values.Length - 1
                    row(columns(i)) = values(i)
                Next
                table.Rows.Add(row)
            Next
            Return reader.rows.Count
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
