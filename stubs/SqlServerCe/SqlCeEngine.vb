' Stand-in for System.Data.SqlServerCe.SqlCeEngine (SQL Server Compact), over SQLite through
' Mono.Data.Sqlite. Only the members the program calls.
Namespace System.Data.SqlServerCe

    Public Class SqlCeEngine : Implements IDisposable

        Private ReadOnly connectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.connectionString = connectionString
        End Sub

        ''' <summary>
        ''' Crea un nuovo file di database vuoto; come SQL Server Compact rifiuta un file gia'
        ''' presente.
        ''' </summary>
        Public Sub CreateDatabase()
            Dim path As String = SqlCeConnection.dataSource(connectionString)
            If File.Exists(path) Then Throw New IOException("The database file already exists. [ Data Source = " & path & " ]")
            SqliteConnection.CreateFile(path)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
