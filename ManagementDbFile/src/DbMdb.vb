' Manages a single Jet .mdb file whose path is kept in dbFile. That path is set either by
' createNewDB, after it creates the file through ADOX, or by pathDbFile_, after it checks that the
' file exists. openConnectionDB builds a connection from the path and stores it in connDB, which
' executeQuery and executeNonQuery then share, so it must succeed before they are called.
' createTables opens the connection itself and closes it when done. Failures come back as status
' codes, Nothing or a returned exception rather than being thrown.
Imports System.Data.OleDb
Imports System.IO

Public Class DbMdb

    ''' <summary>
    ''' The path follows "Data Source=". openConnectionDB adds a trailing ";", but createNewDB does
    ''' not.
    ''' </summary>
    Dim dataDBString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Engine Type=5;Data Source="
    Private dbFile As String
    Private connDB As OleDbConnection

    'file db
    Public Const fileExist As Byte = 0
    Public Const fileCreated As Byte = 1
    Public Const fileNotCreated As Byte = 2

    'open db
    Public Const dbOpen As Byte = 3
    Public Const dbNotOpen As Byte = 4

    Public Sub New()
    End Sub

    ''' <summary>
    ''' open connessione db
    ''' </summary>
    Public Function openConnectionDB() As Byte

        Dim data As String = Me.dataDBString & dbFile & ";"
        ' Drops any earlier connection so that repeated calls do not leave it open.
        closeConnectionDB()
        connDB = New OleDbConnection(data)
        Try
            connDB.Open()
            Return dbOpen
        Catch ex As Exception
            ' connDB still holds the unopened connection, so later queries fail and return Nothing
            ' or 0.
            Return dbNotOpen
        End Try

    End Function

    Public Sub closeConnectionDB()

        Try
            If Not connDB Is Nothing Then
                Me.connDB.Close()
                Me.connDB.Dispose()
                ' Setting the field to Nothing is how createTables knows it must build a new
                ' connection.
                Me.connDB = Nothing
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' esegue una query
    ''' </summary>
    Public Function executeQuery(ByRef data As String, ByRef name As String) As DataSet

        Try
            Using oleDb As New OleDbDataAdapter(data, connDB)
                Dim ds As New DataSet(name)
                ' The filled table has the same name as the DataSet.
                oleDb.Fill(ds, name)
                Return ds
            End Using
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' esegue una query
    ''' </summary>
    Public Function executeNonQuery(ByRef sql As String) As Byte

        Try
            Using cmdSql As New OleDbCommand(sql, connDB)
                cmdSql.ExecuteNonQuery()
            End Using
            ' The affected-row count is discarded, so 1 means only that no exception occurred.
            Return 1
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' crea un file db
    ''' </summary>
    Public Function createNewDB(ByRef data As String) As Integer

        Try
            Dim catalog As ADOX.Catalog = CreateObject("ADOX.Catalog")
            catalog.Create(dataDBString & data)
            ' Create leaves a connection open on the new file, and it has to be released here.
            catalog.ActiveConnection.Close()
            catalog = Nothing
            ' dbFile is assigned only after the file has been created.
            Me.dbFile = data
            Return fileCreated
        Catch ex As Exception
            Return fileNotCreated
        End Try

    End Function

    ''' <summary>
    ''' crea le tabelle su file .mdb: Nothing when every statement ran, otherwise the error that
    ''' stopped them.
    ''' </summary>
    Public Function createTables(ByRef dataTable() As String)

        Dim cmd As OleDbCommand
        Dim failure As Exception = Nothing

        Try
            If Me.connDB Is Nothing Then connDB = New OleDbConnection(Me.dataDBString & Me.dbFile & ";")
        Catch ex As Exception

        End Try


        Try
            ' If either step above fails silently, the first ExecuteNonQuery throws, and that
            ' exception becomes the return value.
            If Me.connDB.State = ConnectionState.Closed Then Me.connDB.Open()
        Catch ex As Exception

        End Try

        cmd = New OleDbCommand("", Me.connDB)

        Try

            ' Execution stops at the first failing statement. For example, with three statements
            ' where the second fails, the first is applied, the third never runs, and the error is
            ' returned.
            For Each data As String In dataTable

                cmd.CommandText = data
                cmd.ExecuteNonQuery()

            Next

        Catch ex As Exception
            failure = ex
        End Try

        Try
            ' The connection stays assigned but is closed, so executeNonQuery fails until
            ' openConnectionDB is called.
            Me.connDB.Close()
        Catch ex As Exception

        End Try

        Return failure

    End Function

    ''' <summary>
    ''' verifica esistenza db
    ''' </summary>
    Private Sub dbExists(ByVal path As String)

        Dim file As New FileInfo(path)
        If Not file.Exists Then
            Throw New Exception("db not exists: " & file.FullName)
        End If

    End Sub

    ''' <summary>
    ''' path dbfile
    ''' </summary>
    Public Property pathDbFile_() As String

        Get
            Return Me.dbFile
        End Get

        Set(ByVal value As String)

            If value Is Nothing Then Throw New Exception("path file not valid")

            ' If the file is missing this throws before assignment, so dbFile keeps its previous
            ' value.
            dbExists(value)

            Me.dbFile = value

        End Set

    End Property

End Class
