' Stand-in for System.Data.SqlServerCe.SqlCeConnection (SQL Server Compact), over SQLite through
' Mono.Data.Sqlite. Only the members the program calls.
Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Apre il file del database con SQLite. Della stringa di connessione conta solo Data Source
    ''' (e File Mode = Read Only); le altre chiavi di SQL Server Compact sono ignorate. Le chiavi
    ''' esterne sono applicate come in SQL Server Compact e le viste INFORMATION_SCHEMA stanno in
    ''' un database in memoria collegato, riempito prima di ogni comando che le nomina.
    ''' </summary>
    Public Class SqlCeConnection : Implements IDisposable

        Private ReadOnly connectionString As String
        Private readOnlyMode As Boolean
        Friend sqlite As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(BitCollation))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.connectionString = connectionString
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                If sqlite Is Nothing Then Return ConnectionState.Closed
                Return sqlite.State
            End Get
        End Property

        Public Sub Open()
            Dim path As String = dataSource(connectionString)
            If Not File.Exists(path) Then
                Throw New FileNotFoundException("The database file cannot be found. Check the path to the database. [ Data Source = " & path & " ]", path)
            End If
            readOnlyMode = Regex.IsMatch(connectionString, "File\s*Mode\s*=\s*Read\s*Only", RegexOptions.IgnoreCase)
            Dim conn As New SqliteConnection("Data Source=" & path & ";Version=3;")
            conn.Open()
            Try
                ' La lettura di sqlite_master fa fallire subito un file che non e' un database.
                run(conn, "PRAGMA foreign_keys = ON; SELECT count(*) FROM main.sqlite_master;")
                run(conn, "ATTACH DATABASE ':memory:' AS INFORMATION_SCHEMA;" &
                    "CREATE TABLE INFORMATION_SCHEMA.TABLES (TABLE_NAME nvarchar(128) COLLATE NOCASE, TABLE_TYPE nvarchar(30) COLLATE NOCASE);" &
                    "CREATE TABLE INFORMATION_SCHEMA.COLUMNS (TABLE_NAME nvarchar(128) COLLATE NOCASE, COLUMN_NAME nvarchar(128) COLLATE NOCASE, " &
                        "ORDINAL_POSITION int, COLUMN_DEFAULT nvarchar(4000), IS_NULLABLE nvarchar(3) COLLATE NOCASE, DATA_TYPE nvarchar(128) COLLATE NOCASE, " &
                        "CHARACTER_MAXIMUM_LENGTH int);" &
                    "CREATE TABLE INFORMATION_SCHEMA.KEY_COLUMN_USAGE (CONSTRAINT_NAME nvarchar(128) COLLATE NOCASE, TABLE_NAME nvarchar(128) COLLATE NOCASE, " &
                        "COLUMN_NAME nvarchar(128) COLLATE NOCASE, ORDINAL_POSITION int);" &
                    "CREATE TABLE INFORMATION_SCHEMA.TABLE_CONSTRAINTS (CONSTRAINT_NAME nvarchar(128) COLLATE NOCASE, TABLE_NAME nvarchar(128) COLLATE NOCASE, " &
                        "CONSTRAINT_TYPE nvarchar(11) COLLATE NOCASE);")
                ' Read Only: nessuna scrittura; si riapre solo per riempire INFORMATION_SCHEMA.
                If readOnlyMode Then run(conn, "PRAGMA query_only = ON;")
            Catch
                conn.Dispose()
                Throw
            End Try
            sqlite = conn
        End Sub

        Public Sub Close()
            If Not sqlite Is Nothing Then
                sqlite.Dispose()
                sqlite = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>
        ''' Riempie di nuovo le viste INFORMATION_SCHEMA dallo schema del file: tipi con i nomi di
        ''' SQL Server Compact in minuscolo (integer diventa int), lunghezza tra parentesi, chiavi
        ''' primarie ed esterne. ORDINAL_POSITION in KEY_COLUMN_USAGE e' la posizione della colonna
        ''' nella tabella, come la leggono le join di DbSdf.
        ''' </summary>
        Friend Sub refreshInformationSchema()
            If readOnlyMode Then run(sqlite, "PRAGMA query_only = OFF;")
            Try
                fillInformationSchema()
            Finally
                If readOnlyMode Then run(sqlite, "PRAGMA query_only = ON;")
            End Try
        End Sub

        Private Sub fillInformationSchema()
            run(sqlite, "DELETE FROM INFORMATION_SCHEMA.TABLES; DELETE FROM INFORMATION_SCHEMA.COLUMNS; " &
                "DELETE FROM INFORMATION_SCHEMA.KEY_COLUMN_USAGE; DELETE FROM INFORMATION_SCHEMA.TABLE_CONSTRAINTS;")
            Dim tables As New List(Of String)
            Using c As New SqliteCommand("SELECT name FROM main.sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' ORDER BY name;", sqlite),
                  r As SqliteDataReader = c.ExecuteReader()
                While r.Read()
                    tables.Add(r.GetString(0))
                End While
            End Using
            For Each table As String In tables
                insert("TABLES", table, "TABLE")
                Dim ordinal As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
                Dim hasKey As Boolean = False
                Using c As New SqliteCommand("PRAGMA main.table_info(" & quoteName(table) & ");", sqlite), r As SqliteDataReader = c.ExecuteReader()
                    While r.Read()
                        Dim name As String = CStr(r("name"))
                        Dim position As Integer = CInt(r("cid")) + 1
                        Dim typeName As String = CStr(r("type"))
                        Dim length As Match = Regex.Match(typeName, "\(\s*(\d+)")
                        Dim isKey As Boolean = CLng(r("pk")) > 0
                        ordinal(name) = position
                        insert("COLUMNS", table, name, position, If(r.IsDBNull(r.GetOrdinal("dflt_value")), DBNull.Value, r("dflt_value")),
                               If(CLng(r("notnull")) <> 0 OrElse isKey, "NO", "YES"), SqlCeDataReader.baseType(typeName),
                               If(length.Success, CObj(CInt(length.Groups(1).Value)), DBNull.Value))
                        If isKey Then
                            insert("KEY_COLUMN_USAGE", "PK_" & table, table, name, position)
                            hasKey = True
                        End If
                    End While
                End Using
                If hasKey Then insert("TABLE_CONSTRAINTS", "PK_" & table, table, "PRIMARY KEY")
                Dim foreignKeys As New List(Of String())
                Using c As New SqliteCommand("PRAGMA main.foreign_key_list(" & quoteName(table) & ");", sqlite), r As SqliteDataReader = c.ExecuteReader()
                    While r.Read()
                        foreignKeys.Add(New String() {"FK_" & table & "_" & CStr(r("id")), CStr(r("from"))})
                    End While
                End Using
                Dim constraints As New HashSet(Of String)
                For Each fk As String() In foreignKeys
                    insert("KEY_COLUMN_USAGE", fk(0), table, fk(1), ordinal(fk(1)))
                    If constraints.Add(fk(0)) Then insert("TABLE_CONSTRAINTS", fk(0), table, "FOREIGN KEY")
                Next
            Next
        End Sub

        Private Sub insert(ByVal view As String, ByVal ParamArray values() As Object)
            Dim names As New List(Of String)
            For i As Integer = 0 To values.Length - 1
                names.Add("@p" & i)
            Next
            Using c As New SqliteCommand("INSERT INTO INFORMATION_SCHEMA." & view & " VALUES (" & String.Join(", ", names) & ");", sqlite)
                For i As Integer = 0 To values.Length - 1
                    c.Parameters.Add(New SqliteParameter("@p" & i, values(i)))
                Next
                c.ExecuteNonQuery()
            End Using
        End Sub

        Private Shared Sub run(ByVal conn As SqliteConnection, ByVal sql As String)
            Using c As New SqliteCommand(sql, conn)
                c.ExecuteNonQuery()
            End Using
        End Sub

        Private Shared Function quoteName(ByVal name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        ''' <summary>
        ''' Il percorso di Data Source; su Linux le barre rovesciate diventano barre.
        ''' </summary>
        Friend Shared Function dataSource(ByVal connectionString As String) As String
            Dim m As Match = Regex.Match(connectionString, "(?:^|;)\s*Data\s*Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            If Not m.Success OrElse m.Groups(1).Value.Trim().Length = 0 Then Throw New ArgumentException("Data Source missing in the connection string")
            Dim path As String = m.Groups(1).Value.Trim()
            If System.IO.Path.DirectorySeparatorChar = "/"c Then path = path.Replace("\", "/")
            Return path
        End Function

    End Class

    ''' <summary>
    ''' Confronto delle colonne bit: 'True', 'true', 1 e -1 valgono vero, 'False' e 0 falso, cosi'
    ''' Removed = 'False' e Removed = 0 trovano le stesse righe come in SQL Server Compact.
    ''' </summary>
    <SqliteFunction(Name:="BITCE", FuncType:=FunctionType.Collation)>
    Friend Class BitCollation : Inherits SqliteFunction
        Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
            Return String.CompareOrdinal(bitText(param1), bitText(param2))
        End Function

        Private Shared Function bitText(ByVal value As String) As String
            Select Case value.Trim().ToLowerInvariant()
                Case "true", "1", "-1" : Return "1"
                Case "false", "0" : Return "0"
            End Select
            Return value.ToLowerInvariant()
        End Function
    End Class

End Namespace
