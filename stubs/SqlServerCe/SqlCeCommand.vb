' Stand-in for System.Data.SqlServerCe.SqlCeCommand (SQL Server Compact), over SQLite through
' Mono.Data.Sqlite. Only the members the program calls.
Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Esegue il testo SQL del programma com'e' scritto, adattando a SQLite solo le forme di SQL
    ''' Server Compact che SQLite non conosce (vedi toSqlite).
    ''' </summary>
    Public Class SqlCeCommand : Implements IDisposable

        Public Property CommandText() As String
        Public Property Connection() As SqlCeConnection
        Public ReadOnly Property Parameters() As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = sqliteCommand()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Using c As SqliteCommand = sqliteCommand(), r As SqliteDataReader = c.ExecuteReader()
                Return New SqlCeDataReader(r)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Function sqliteCommand() As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
            If CommandText Is Nothing OrElse CommandText.Trim().Length = 0 Then
                Throw New InvalidOperationException("The command text was not set.")
            End If
            If CommandText.IndexOf("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Connection.refreshInformationSchema()
            End If
            Dim c As New SqliteCommand(toSqlite(CommandText), Connection.sqlite)
            For Each p As SqlCeParameter In Parameters.items
                c.Parameters.Add(New SqliteParameter(p.name, If(p.Value, DBNull.Value)))
            Next
            Return c
        End Function

        ''' <summary>
        ''' Forme di SQL Server Compact riscritte per SQLite:
        ''' DELETE tabella WHERE ... senza FROM; = ANY (sottoquery) come IN (sottoquery);
        ''' in CREATE/ALTER TABLE le colonne di testo confrontano senza distinguere maiuscole
        ''' (COLLATE NOCASE) e le colonne bit tengono il testo 'True'/'False' (affinita' text) con
        ''' il confronto BITCE, che le pareggia con 1 e 0.
        ''' </summary>
        Friend Shared Function toSqlite(ByVal sql As String) As String
            sql = Regex.Replace(sql, "^(\s*delete)\s+(?!from\b)", "$1 FROM ", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "(?<![<>!])=\s*ANY\s*\(", " IN (", RegexOptions.IgnoreCase)
            If Regex.IsMatch(sql, "^\s*(create|alter)\s+table\b", RegexOptions.IgnoreCase) Then
                sql = Regex.Replace(sql, "(\[?\b(?:nvarchar|nchar|ntext|varchar|char)\b\]?\s*(?:\(\s*\d+\s*\))?)", "$1 COLLATE NOCASE", RegexOptions.IgnoreCase)
                sql = Regex.Replace(sql, "(\[?\bbit\b\]?)", "$1 text COLLATE BITCE", RegexOptions.IgnoreCase)
            End If
            Return sql
        End Function

    End Class

End Namespace
