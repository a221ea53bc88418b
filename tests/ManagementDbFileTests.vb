Imports System.IO
Imports Xunit
Imports ManagementDbFile

Public Class ManagementDbFileTests : Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder, named from a fresh GUID in "N" form (32
    ''' hex digits, no hyphens), so database files never clash between tests or runs.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "mdbf" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Both statements are passed to createTables in this order; CardList comes after ClassList
    ''' because its IdClass column references ClassList(Id).
    ''' </summary>
    Private Const Calendars As String = "Create Table ClassList (Id smallint PRIMARY KEY, description nvarchar(50) not null, enabled bit not null, credit integer not null);"
    Private Const Cards As String = "Create Table CardList (Id nvarchar(32) PRIMARY KEY, IdClass smallint references ClassList(Id), StateCard tinyint not null);"

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts with an empty folder and
    ''' Dispose removes it afterwards.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The delete is recursive so the .sdf files the test created go with the folder.
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>A new database file with the two tables, opened as the program opens it.</summary>
    Private Function openNewDb() As DbSdf
        Dim man As New ManDbSdf(Path.Combine(folder, "user.sdf"), DbSdf.ConnectionDb.StandardConnection, DbSdf.ConnectionDbOption.NoOptionDefault)
        Assert.Equal(ManDbSdf.ManDbSdfMessage.CreateOk, man.NewUserDb(Path.Combine(folder, "user.sdf")))
        Assert.Equal(ManDbSdf.ManDbSdfMessage.openOk, man.openDbFile(Path.Combine(folder, "user.sdf")))
        ' The DbSdf handed back is the connection that openDbFile opened, and each caller closes
        ' it itself with closeConnectionDB.
        Dim db As DbSdf = man.getDbConnection()
        Assert.Equal(DbSdf.CreateTablesMessage.createTablesOk, db.createTables(New String() {Calendars, Cards}))
        Return db
    End Function

    <Fact>
    Public Sub NewDbFileIsCreatedOpenedAndClosed()
        Dim file As String = Path.Combine(folder, "new.sdf")
        Dim man As New ManDbSdf(file, DbSdf.ConnectionDb.StandardConnection, DbSdf.ConnectionDbOption.NoOptionDefault)
        Assert.Equal(ManDbSdf.ManDbSdfMessage.CreateOk, man.NewUserDb(file))
        Assert.True(IO.File.Exists(file))
        ' A second NewUserDb on a file that already exists is refused with
        ' LoadDataConfigurationError, and the file is left in place.
        Assert.Equal(ManDbSdf.ManDbSdfMessage.LoadDataConfigurationError, man.NewUserDb(file))
        Assert.Equal(ManDbSdf.ManDbSdfMessage.openOk, man.openDbFile(file))
        Assert.Equal(ConnectionState.Open, man.getDbConnection()._State)
        Assert.Equal(ManDbSdf.ManDbSdfMessage.ClosedSuccessfully, man.closeDbFile())
        Assert.Equal(ConnectionState.Closed, man.getDbConnection()._State)
    End Sub

    <Fact>
    Public Sub TablesAreCreatedAndQueried()
        Dim db As DbSdf = openNewDb()
        ' The names come back in alphabetical order, so CardList is listed first even though
        ' ClassList was created first.
        Assert.Equal(New String() {"CardList", "ClassList"}, db.showTables())
        ' Every value is written as a quoted literal, so '3' is stored in a smallint column and
        ' 'True' in a bit column.
        Assert.Equal(DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, db.executeNonQuery("INSERT INTO ClassList VALUES ('3', 'Mattino', 'True', 5);"))
        Dim row As DataRow = db.executeQuery("select * from ClassList;", "cl").Tables(0).Rows(0)
        ' The read-back types follow the column types: smallint gives Short, bit gives Boolean and
        ' integer gives Integer. CShort is needed because boxed Integer 3 does not equal boxed
        ' Short 3.
        Assert.Equal(New Object() {CShort(3), "Mattino", True, 5}, row.ItemArray)
        db.closeConnectionDB()
    End Sub

    <Fact>
    Public Sub InfoTableGivesColumnsTypesAndKey()
        Dim db As DbSdf = openNewDb()
        ' The lower-case name still finds the table, and every returned row carries the table's
        ' stored name, CardList.
        Dim info As DataTable = db.getInfoTable("cardlist", Nothing)
        Assert.Equal(3, info.Rows.Count)
        ' Each row reads: table, column, ordinal position, default, nullability, data type,
        ' maximum length, then the constraint on the column.
        Assert.Equal(New Object() {"CardList", "Id", 1, DBNull.Value, "NO", "nvarchar", 32, "PRIMARY KEY"}, info.Rows(0).ItemArray)
        Assert.Equal("FOREIGN KEY", info.Rows(1)("CONSTRAINT_TYPE"))
        Assert.Equal("tinyint", db.getInfoColumnTable("CardList", "StateCard", DbSdf.StructTable.DATA_TYPE))
        Assert.Equal(New String() {"CardList", "ClassList"}, db.getAllTableName())
        db.closeConnectionDB()
    End Sub

    <Fact>
    Public Sub SqlScriptInsertsUpdatesAndDeletesARow()
        Dim db As DbSdf = openNewDb()
        Dim names As String() = {"Id", "description", "enabled", "credit"}
        ' The SqlScript only builds statement text from the table's column metadata into
        ' sqlScript, and db.executeNonQuery runs it. Each build is a separate step before its
        ' execution.
        Dim script As SqlScript = db.getInfoTableForSqlScript("ClassList", Nothing)
        script.loadDataIntoTableForGenericSqlCommand(names, New String() {"4", "Sera", "True", "10"}, SqlScript.LoadDataOption.LoadAuto)
        Assert.Equal(SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted, script.sqlInsertScript())
        Assert.Equal(DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, db.executeNonQuery(script.sqlScript))

        ' The same script object is reloaded with the same Id 4, so the update addresses the
        ' inserted row and rewrites its other three columns.
        script.loadDataIntoTableForGenericSqlCommand(names, New String() {"4", "Notte", "False", "12"}, SqlScript.LoadDataOption.LoadAuto)
        Assert.Equal(SqlScript.SqlUpdateScriptMessage.SqlScriptUpdateCompleted, script.sqlUpdateScript())
        Assert.Equal(DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, db.executeNonQuery(script.sqlScript))
        Dim row As DataRow = db.executeQuery("select * from ClassList where enabled = 'False';", "cl").Tables(0).Rows(0)
        Assert.Equal(New Object() {CShort(4), "Notte", False, 12}, row.ItemArray)

        ' The delete uses the values loaded last, whose key is Id 4, so the table ends up empty.
        Assert.Equal(SqlScript.SqlDeleteScriptMessage.SqlScriptDeleteCompleted, script.sqlDeleteScript())
        Assert.Equal(DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, db.executeNonQuery(script.sqlScript))
        Assert.Equal(0, db.executeQuery("select * from ClassList;", "cl").Tables(0).Rows.Count)
        db.closeConnectionDB()
    End Sub

    <Fact>
    Public Sub ErrorsReturnTheirMessages()
        Dim missing As String = Path.Combine(folder, "missing.sdf")
        Dim man As New ManDbSdf(missing, DbSdf.ConnectionDb.StandardConnection, DbSdf.ConnectionDbOption.NoOptionDefault)
        ' Once opening a missing file has failed, the connection cannot be opened afterwards
        ' either: openDbStateNotValid.
        Assert.Equal(ManDbSdf.ManDbSdfMessage.LoadDataConfigurationError, man.openDbFile(missing))
        Assert.Equal(DbSdf.OpenConnectionDbMessage.openDbStateNotValid, man.getDbConnection().openConnectionDB())

        Dim db As DbSdf = openNewDb()
        Dim got As DbSdf.ExecuteQueryMessage
        ' A failed query returns Nothing and reports its outcome through eventExecuteQuery, which
        ' the lambda captures into got.
        AddHandler db.eventExecuteQuery, Sub(mess, data) got = mess
        Assert.Null(db.executeQuery("select nothing from nowhere;", "t"))
        Assert.Equal(DbSdf.ExecuteQueryMessage.executeQueryError, got)
        Assert.Equal(DbSdf.ExecuteNonQueryMessage.executeNonQueryError, db.executeNonQuery("insert into nowhere values (1);"))
        Assert.Equal(DbSdf.CreateTablesMessage.createTablesErrorSql, db.createTables(New String() {"Create Table Bad (;"}))
        Assert.Equal(DbSdf.CloseConnectionDbMessage.closeOk, db.closeConnectionDB())
        ' After closeConnectionDB, executeNonQuery reports executeNonQueryErrorNotOpen rather than
        ' the generic executeNonQueryError.
        Assert.Equal(DbSdf.ExecuteNonQueryMessage.executeNonQueryErrorNotOpen, db.executeNonQuery("delete from ClassList;"))
        Assert.Equal(DbSdf.CreateTablesMessage.createTablesErrorConnection, db.createTables(New String() {Calendars}))
    End Sub

End Class
