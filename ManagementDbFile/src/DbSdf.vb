Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection
Imports DataUtility
Imports DataUtility.FileUtility

Public Class DbSdf
#Region "event"

    ''' <summary>
    ''' evento da mandere al chiamante di <c>ManagementDbFile.DbSdf.loadDataConfiguration(...)</c>
    ''' </summary>
    ''' <param name="mess">caricamento completato corretamente oppure errore, con alcuni messaggi che suggeriscono come capire l'errore</param>
    ''' <param name="data">in data c'e il messaggio di stato del caricamento della configurazione del database, con alcuni messaggi che suggeriscono l'errore</param>
    Public Event eventLoadDataConfiguration(mess As LoadDataConfigurationMessage, data As DbMessage)

    ''' <summary>
    ''' evento da mandere al chiamante di <c>ManagementDbFile.DbSdf.openConnectionDB()</c>
    ''' </summary>
    ''' <param name="mess">apertura avvenuta con successo oppure no</param>
    ''' <param name="data">contiene informazioni sull'esito dell'apertura</param>
    Public Event eventOpenConnectionDB(mess As OpenConnectionDbMessage, data As DbMessage)

    ''' <summary>
    ''' evento da mandere al chiamante di <c>ManagementDbFile.DbSdf.closeConnectionDB()</c>
    ''' </summary>
    ''' <param name="mess">avvenuta la chiusura oppure no</param>
    ''' <param name="data">contiene informazioni sullo stato di chiusura della connessione del database</param>
    Public Event eventCloseConnectionDB(mess As CloseConnectionDbMessage, data As DbMessage)

    ''' <summary>
    ''' evento da mandere al chiamante di <c>ManagementDbFile.DbSdf.createNewDB()</c>
    ''' </summary>
    ''' <param name="mess">creazione del database avvenuto con successo oppure no</param>
    ''' <param name="data">contiene alcuni messaggi sullo stato del database</param>
    Public Event eventCreateNewDB(mess As CreateNewDbMessage, data As DbMessage)

    ''' <summary>
    ''' evento da mandere alla chiamante di <c>ManagementDbFile.DbSdf.executeQuery(...)</c>
    ''' </summary>
    ''' <param name="mess">query eseguita, completata corretamente o errradamente</param>
    ''' <param name="data">contiene informazioni sull'esito della query</param>
    Public Event eventExecuteQuery(mess As ExecuteQueryMessage, data As DbMessage)

    ''' <summary>
    ''' evento da mandere al chiamante di <c>ManagementDbFile.DbSdf.executeNonQuery(...)</c>
    ''' </summary>
    ''' <param name="mess">stato della query da parte del programma, se corretamente eseguito oppure no; se no ci sono alcuni messaggi che mettono in allarme</param>
    ''' <param name="data">contiene informazioni sull'esito della query</param>
    Public Event eventExecuteNonQuery(mess As ExecuteNonQueryMessage, data As DbMessage)

    ''' <summary>
    ''' evento da mandere al chiamante di <c>ManagementDbFile.DbSdf.createTables(...)</c>
    ''' </summary>
    ''' <param name="mess">messaggio di stato della creazione delle tabelle</param>
    ''' <param name="data">contiene altri messaggi e/o dati</param>
    Public Event eventCreateTables(mess As CreateTablesMessage, data As DbMessage)

#End Region

#Region "variabili di configurazione"

    ''' <summary>
    ''' The three sizes are read only by initDbSdf. A zero is rejected only when the matching
    ''' ConnectionDbOption flag is set.
    ''' </summary>
    Private password As String
    Private maximumDatabaseSize As UInteger
    Private maximumBufferSize As UInteger
    Private specifyingTheMaximumTempFileSize As UInteger

#End Region

#Region "funzionalita globali del programmatore"

    'filtro globale
    Private globalFilter As LoadDataFilter

    Private connectionDbValue As ConnectionDb
    Private connectionDbOptionValue As ConnectionDbOption

    ''' <summary>
    ''' conn and opt are fixed for the life of the instance; only the password, sizes and path can
    ''' change through the setters. The path is not checked here but in loadDataConfiguration.
    ''' </summary>
    Public Sub New(path As String, conn As ConnectionDb, opt As ConnectionDbOption)
        'memorizzo in queste variabili
        Me.dbFile = path
        Me.connectionDbValue = conn
        Me.connectionDbOptionValue = opt

        loadSqlCompactFile()
    End Sub

    ' estrae dal progetto e nella circostanza carica i file sdk con le relative dependence 
    ' nella cartella del progetto:
    ' System.Data.SqlServerCe.dll , System.Data.SqlServerCe.resources.dll ,
    ' System.Data.SqlServerCe.Entity.dll, System.Data.SqlServerCe.Entity.resources.dll ,
    ' sqlceer40NNI.dll, sqlceme40NNI.dll, sqlceqp40NNI.dll, sqlcese40NNI.dll,
    ' estratti dlal progetto DLL.project 
    Private Sub loadSqlCompactFile()
        ' This runs from the constructor, so every new instance checks the program folder for the
        ' engine files before any connection is tried.
        Dim dataUtilityExtract As New DataUtility.ExtractData()

        Dim assemblyReg As Assembly = Assembly.GetExecutingAssembly()
        ' filesName and allResources are used as parallel arrays. Entry i of filesName is the
        ' resource passed to EsportaRisorsaFromProject, and entry i of allResources is the file
        ' name it is written under. The loop is bounded by filesName, so allResources must be at
        ' least as long.
        Dim filesName() = dataUtilityExtract.GetAllResourcesName(assemblyReg)
        Dim allResources() = dataUtilityExtract.GetAllResourcesName(assemblyReg, assemblyReg.GetName.Name)

        ' BaseDirectory is the application folder and normally ends with a separator, which the
        ' plain concatenation below relies on.
        Dim path As String = AppDomain.CurrentDomain.BaseDirectory
        For i As Integer = 0 To filesName.Length - 1
            ' A file already present is never overwritten, so a copy replaced by hand stays in
            ' place.
            If isExistFile(path & allResources(i)) = isExistFileMessage.pathDbFileError Then
                Dim mess As ExtractData.EsportaRisorsaFromProjectMessage = dataUtilityExtract.EsportaRisorsaFromProject(Assembly.GetExecutingAssembly(), filesName(i), path & allResources(i))
            End If
        Next

    End Sub

    Private Function initDbSdf(ByRef conn As ConnectionDb, ByRef opt As ConnectionDbOption) As LoadDataConfigurationMessage
        ' Builds the connection string from the stored settings. For example, with dbFile
        ' "data.sdf", a standard connection, opt = 5 and maximumDatabaseSize 256 it gives "Data
        ' Source=data.sdf; Max Database Size = 256; File Mode = Exclusive; Persist Security
        ' Info=False;".
        dataDBString = "Data Source=" & dbFile & ";"
        If conn = ConnectionDb.EncryptionConnection Then
            ' Only Nothing is rejected. Every early return leaves the string holding whatever was
            ' appended before it.
            If password Is Nothing Then Return LoadDataConfigurationMessage.PasswordNotValid
            dataDBString &= " Encrypt Database=True;"
            dataDBString &= " Password = " & password & ";"
        End If
        ' Each option is tested as a single bit, so flags combine with Or. Setting more than one
        ' of the three File Mode flags appends one File Mode entry per flag.
        If (opt And ConnectionDbOption.MaximumDatabaseSize) <> ConnectionDbOption.NoOptionDefault Then
            ' Zero means the size was never given. The _maximumDatabaseSize setter also leaves 0
            ' when its text does not parse.
            If maximumDatabaseSize = 0 Then Return LoadDataConfigurationMessage.MaximumDatabaseSizeNotValid
            dataDBString &= " Max Database Size = " & maximumDatabaseSize & ";"
        End If
        If (opt And ConnectionDbOption.MaximumBufferSize) <> ConnectionDbOption.NoOptionDefault Then
            If maximumBufferSize = 0 Then Return LoadDataConfigurationMessage.MaximumBufferSizeNotValid
            dataDBString &= " Max Buffer Size=" & maximumBufferSize & ";"
        End If
        If (opt And ConnectionDbOption.ExclusiveAccess) <> ConnectionDbOption.NoOptionDefault Then dataDBString &= " File Mode = Exclusive;"
        If (opt And ConnectionDbOption.ReadOnlyAccess) <> ConnectionDbOption.NoOptionDefault Then dataDBString &= " File Mode = Read Only;"
        If (opt And ConnectionDbOption.ExclusiveButSharedForReading) <> ConnectionDbOption.NoOptionDefault Then dataDBString &= " File Mode = Shared Read;"
        If (opt And ConnectionDbOption.SpecifyingTheMaximumTempFileSize) <> ConnectionDbOption.NoOptionDefault Then
            If specifyingTheMaximumTempFileSize = 0 Then Return LoadDataConfigurationMessage.SpecifyingTheMaximumTempFileSizeNotValid
            dataDBString &= " Temp File Max Size = " & specifyingTheMaximumTempFileSize & ";"
        End If
        ' Always appended last, after every option.
        dataDBString &= " Persist Security Info=False;"

        Return LoadDataConfigurationMessage.loadCompletedNoErrors
    End Function


#End Region
#Region "load data last configuration and my function"

    ''' <summary>
    ''' percorso del file db
    ''' </summary>
    Private dbFile As String
    ''' <summary>
    ''' Reports the path status without reading the file. FileInfo throws for a malformed path,
    ''' which is reported as PathDbFileError and clears dbFile.
    ''' </summary>
    Private Function pathDbFile() As LoadDataConfigurationMessage
        If dbFile Is Nothing Then
            exceptionError = New Exception("path file not valid")
            Return LoadDataConfigurationMessage.PathDbFileNothing
        Else
            Try
                Dim f As New FileInfo(dbFile)
                If f.Exists = False Then
                    exceptionError = New Exception("db not exists: " & f.FullName)
                    Return LoadDataConfigurationMessage.PathDbFileNotExist
                End If
            Catch exp As Exception
                dbFile = Nothing
                exceptionError = exp
                Return LoadDataConfigurationMessage.PathDbFileError
            End Try
            Return LoadDataConfigurationMessage.PathDbFileAlreadyPresent
        End If
    End Function


    ''' <summary>
    ''' carica in base al filtro la configurazione dello stato interno
    ''' </summary>
    ''' <param name="filter">classico filtro per carica i dati verso openDb oppure newDb, per tutti i dati esterni al modello che stai creando non usare il filtro noFilter</param>
    ''' <returns>stato di avvenuto con succeso oppure no il caricamento delle configurazioni del db, passare dei dati tramite il setter del''enum</returns>
    ''' <remarks>User va a caricare la configurazione che ha settato con i settator, con esito positivo ritorna loadCompletedNoErrors, il path del db deve essere configurato a monte altrimenti l'uscita e pathDbFileNothing, ricordati di controllare il messaggio e prendere decisioni in base al messaggio di errore; inoltre invia un evento con esito positivo oppure no che dovrà essere gestito nell'utente</remarks>
    Public Function loadDataConfiguration(filter As LoadDataFilter) As LoadDataConfigurationMessage
        Dim loadDataConfigMess As LoadDataConfigurationMessage
        loadDataConfigMess = pathDbFile()
        ' The grant is revoked before anything is checked, so an earlier OpenDb or NewDb
        ' permission never survives a later call, whatever that call's outcome.
        globalFilter = LoadDataFilter.noFilter

        ' With noFilter, or any value outside the two cases, the path status is not checked and
        ' the connection string is still built. globalFilter stays noFilter, so neither
        ' openConnectionDB nor createNewDB will run afterwards.
        Select Case filter
            Case LoadDataFilter.OpenDb
                ' Opening needs an existing file. Any other path status is returned as it is, and
                ' this early return raises no event.
                If loadDataConfigMess <> LoadDataConfigurationMessage.PathDbFileAlreadyPresent Then Return loadDataConfigMess
                globalFilter = LoadDataFilter.OpenDb

            Case LoadDataFilter.NewDb
                ' Creating needs the file to be absent, so createNewDB is only ever reached for a
                ' path where no file was found. This early return raises no event either.
                If loadDataConfigMess <> LoadDataConfigurationMessage.PathDbFileNotExist Then Return loadDataConfigMess
                globalFilter = LoadDataFilter.NewDb
        End Select


        'evento con il primo stato
        Try
            ' Each call that passes the filter check raises two events: this one with the path
            ' status, and a second one with the connection-string result. Exceptions thrown by
            ' handlers are swallowed here, as in the other events wrapped the same way.
            RaiseEvent eventLoadDataConfiguration(loadDataConfigMess, New DbMessage(loadDataConfigMess))
        Catch exp As Exception
        End Try

        loadDataConfigMess = initDbSdf(connectionDbValue, connectionDbOptionValue)
        ' A failed build leaves dataDBString partly written. Clearing the grant keeps
        ' openConnectionDB and createNewDB from using it.
        If loadDataConfigMess <> LoadDataConfigurationMessage.loadCompletedNoErrors Then
            globalFilter = LoadDataFilter.noFilter
        End If


        'evento con lo stato finale
        Try
            RaiseEvent eventLoadDataConfiguration(loadDataConfigMess, New DbMessage(loadDataConfigMess))
        Catch exp As Exception
        End Try

        Return loadDataConfigMess
    End Function

    ''' <summary>
    ''' dati per gestire la connessione al db
    ''' </summary>
    Private dataDBString As String

    ''' <summary>
    ''' There is one connection per instance. openConnectionDB replaces it, and closeConnectionDB
    ''' sets it to Nothing only after closing an open one.
    ''' </summary>
    Private connDB As SqlCeConnection
    ''' <summary>
    ''' entra nel merito dello stato della connessione al db
    ''' </summary>
    Public Shared ConnectionState As ConnectionState
    ''' <summary>
    ''' stato del database: chiuso oppure aperto
    ''' </summary>
    Public ReadOnly Property _State() As ConnectionState
        Get
            ' A connection never opened, or one released by closeConnectionDB, reads as Closed.
            If connDB Is Nothing Then Return ConnectionState.Closed
            Return connDB.State
        End Get
    End Property

    ''' <summary>
    ''' per gestire le eccezioni
    ''' </summary>
    Private exceptionError As System.Exception
    ''' <summary>
    ''' recupera l'ultimo errore registrato
    ''' </summary>
    Public ReadOnly Property _getErrorMessage() As System.Exception
        Get
            Return exceptionError
        End Get
    End Property


    ''' <summary>
    ''' apre la connessione al database; non controlla il path del database, per evitare questo utilizzare il metodo loadDataConfiguration(filter As LoadDataFilter)
    ''' </summary>
    ''' <returns>esito positivo cioe' openOk oppure no con openError, error storabile con _getErrorMessage()</returns>
    ''' <remarks>provare dopo aver chiamato il metodo loadDataConfiguration(filter As LoadDataFilter) e openConnectionDB; c'e un controllo per vedere se hai chiamatto il metodo loadDataConfiguration(filter As LoadDataFilter) e l'hai fatto con il filtro openDb, altrimenti openConnectionDB() fallisce; inoltre invia un evento con esito positivo oppure no che dovra essere gestito nell'utente</remarks>
    Public Function openConnectionDB() As OpenConnectionDbMessage
        ' globalFilter starts at 0, which is no LoadDataFilter member, so before the first
        ' loadDataConfiguration this always returns openDbStateNotValid.
        If globalFilter <> LoadDataFilter.OpenDb Then Return OpenConnectionDbMessage.openDbStateNotValid

        ' One grant allows one attempt: it is cleared before connecting, so after success or
        ' failure a new loadDataConfiguration(OpenDb) is needed before the next call.
        globalFilter = LoadDataFilter.noFilter
        Try
            ' An open connection is closed and released before being replaced, so a second open
            ' switches this instance to the freshly built settings.
            If Not connDB Is Nothing Then
                If connDB.State = ConnectionState.Open Then
                    connDB.Close()
                End If
                connDB.Dispose()
                connDB = Nothing
            End If
            connDB = New SqlCeConnection(dataDBString)
            connDB.Open()
            Try
                RaiseEvent eventOpenConnectionDB(OpenConnectionDbMessage.openOk, New DbMessage(DbMessage.message.openOk))
            Catch exp As Exception
            End Try
            Return OpenConnectionDbMessage.openOk
        Catch exp As System.Exception
            ' Clearing the path makes the next loadDataConfiguration return PathDbFileNothing
            ' until _pathFile is set again. The cause is kept in _getErrorMessage.
            dbFile = Nothing
            exceptionError = exp
            RaiseEvent eventOpenConnectionDB(OpenConnectionDbMessage.openError, New DbMessage(DbMessage.message.openError))
            Return OpenConnectionDbMessage.openError
        End Try
    End Function

    ''' <summary>
    ''' controlla che la connessione al database sia aperta, nel caso e' aperta la chiude e ritorna il buono di uscita closeOk,
    ''' inviera evento e ritornera sempre closedAlready se fallisce ad entrare nel merito del database ritornerefa' un closeError
    ''' </summary>
    ''' <returns>chiudere la connnessione prima del tempo stesso contesto oppure a programma chiuso, da controllare bene se ritorna closeError in quanto significa che strutturalmente il database e' cambiato e va cambiata anche la versione esistente, ricorda anche di controllare DbSdf._getErrorMessage()</returns>
    ''' <remarks>Per vedere l'errore chiamare _getErrorMessage, clasica chiamata prima del return; non serve caricare alcun dato per ora, inoltre invia un evento con esito positivo oppure no che dovrà essere gestito nell'utente</remarks>
    Public Function closeConnectionDB() As CloseConnectionDbMessage
        ' closeOk is returned only when the connection was open. A connection in any other state
        ' is reported as closedAlready and kept, so _State still reads its real state.
        Try
            If Not connDB Is Nothing Then
                If connDB.State = ConnectionState.Open Then
                    connDB.Close()
                    connDB.Dispose()
                    connDB = Nothing
                    Try
                        RaiseEvent eventCloseConnectionDB(CloseConnectionDbMessage.closeOk, New DbMessage(DbMessage.message.closeOk))
                    Catch exp As Exception
                    End Try
                    Return CloseConnectionDbMessage.closeOk
                Else
                    Try
                        RaiseEvent eventCloseConnectionDB(CloseConnectionDbMessage.closedAlready, New DbMessage(CloseConnectionDbMessage.closedAlready))
                    Catch exp As Exception
                    End Try
                    Return CloseConnectionDbMessage.closedAlready
                End If
            Else
                RaiseEvent eventCloseConnectionDB(CloseConnectionDbMessage.closedAlready, New DbMessage(CloseConnectionDbMessage.closedAlready))
                Return CloseConnectionDbMessage.closedAlready
            End If
        Catch exp As System.Exception
            exceptionError = exp
            RaiseEvent eventCloseConnectionDB(CloseConnectionDbMessage.closeError, New DbMessage(DbMessage.message.closeError, exp.Message))
            Return CloseConnectionDbMessage.closeError
        End Try
    End Function

    ''' <summary>
    ''' stato della funzione di creazione del database, si basa sullo stato del <c>ManagementDbFile.DbSdf.globalFilter</c>, quindi se hai settato loadDataConfiguration(LoadDataFilter.NewDb) solo dopo potrai eseguire la creazione del DB; la pathDb dev'essere inesistente e poi usato il filtro newDb
    ''' </summary>
    ''' <returns>stato della creazione del db, per vedere l'errore utilizzare il metodo <c>_getErrorMessage() As System.Exception</c></returns>
    ''' <remarks>E' stato migliorato il controllo sulla dipendenza a monte del database; da notare ora il createNewDB() va influenzato dalla configurazione presente nel db come il password o altro; ricordati che il filtro predisposto e LoadDataFilter.NewDb, consigliato in quanto non ritornano lo stesso stato della connessione aperta ovvero di openConnectionDB(); inoltrera un evento su se stesso con CreateNewDbMessage se tutto e' apposto oppure no, percio' gestire gli semppre</remarks>
    Public Function createNewDB() As CreateNewDbMessage
        ' dataDBString stays Nothing until a loadDataConfiguration call gets past the filter
        ' check, and it is not reset afterwards.
        If dataDBString Is Nothing Then Return CreateNewDbMessage.CreateDbNotValid
        If globalFilter <> LoadDataFilter.NewDb Then Return CreateNewDbMessage.CreateDbStateNotValid

        ' As in openConnectionDB, one grant allows one attempt, whether it succeeds or fails.
        globalFilter = LoadDataFilter.noFilter
        ' The engine uses the same connection string as openConnectionDB, so the file is created
        ' with the settings given to loadDataConfiguration. Creating does not open the file: call
        ' loadDataConfiguration(OpenDb), which now finds it, and then openConnectionDB.
        Dim engine As New SqlCeEngine(dataDBString)
        Try
            engine.CreateDatabase()
            Try
                RaiseEvent eventCreateNewDB(CreateNewDbMessage.CreateOk, New DbMessage(DbMessage.message.createOk))
            Catch exp As Exception
            End Try
            Return CreateNewDbMessage.CreateOk
        Catch exp As System.Exception
            exceptionError = exp
            Try
                RaiseEvent eventCreateNewDB(CreateNewDbMessage.CreateError, New DbMessage(DbMessage.message.createError, exp.Message))
            Catch
            End Try
            Return CreateNewDbMessage.CreateError
        Finally
            ' The engine is disposed on every path, including a failed CreateDatabase.
            engine.Dispose()
        End Try
    End Function

#End Region

    ''' <summary>
    ''' ritorna le tabelle presenti nel db
    ''' </summary>
    ''' <returns>ritorna un array di stringhe contenente i nomi delle tabelle del database</returns>
    ''' <remarks>va eseguita una connessione al db ed una query sulle info di sistema dove va inserito il nome e valutato il ritornato</remarks>
    Public Function showTables() As String()
        ' Returns Nothing when there is no open connection or the query fails. With no user
        ' tables, ReDim with Count - 1 = -1 gives a zero-length array instead.
        Dim myCommand As DataSet = Me.executeQuery("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE(TABLE_TYPE = 'TABLE')", "myT")
        Dim nameTable() As String = Nothing
        If Not myCommand Is Nothing Then
            Dim myTable As DataRowCollection = myCommand.Tables(0).Rows
            ReDim nameTable(myTable.Count - 1)
            For i As Integer = 0 To myTable.Count - 1
                nameTable(i) = myTable(i)("TABLE_NAME")
            Next
        End If
        Return nameTable
    End Function

    ''' <summary>
    ''' attraverso un parametro della tabella passato in enum come con un SELECT attraverso otteniamo un valore
    ''' </summary>
    ''' <param name="NameTable">la tabella dove andiamo a cercare la valore</param>
    ''' <param name="NameColumn">la colonna dove andiamo a cercare la valore</param>
    ''' <param name="parameter">il parametro che attraverso cui facciamo principalmente 'differenza' rispetto ad altre righe</param>
    ''' <returns>ritorna il valore accoppiato al parametro; nel caso il parametro o tabella o colonna non e' corretto puo' ritornare 'Nothing'</returns>
    ''' <remarks>valuta la struttura del database piuttosto che il contenuto, per cui deve essere 'chiuso'; nello specifico permette di ricavare attraverso parametro indice nel database differenze del database; ritorna il valore stringa</remarks>
    Public Function getInfoColumnTable(ByVal NameTable As String, ByVal NameColumn As String, ByVal parameter As StructTable) As String
        Dim nameTable1() As String = Nothing
        ' Passing Nothing makes getInfoTable use its default aliases, and the StructTable order
        ' depends on those.
        Dim myCommand As DataTable = Me.getInfoTable(NameTable, nameTable1)
        If myCommand Is Nothing Then Return Nothing

        Dim row2() = myCommand.Select("COLUMN_NAME = '" & Replace(NameColumn, "'", "''") & "'")
        ' The joins give one row per key constraint a column belongs to, so a column in both a
        ' primary and a foreign key matches more than once. Only the first matching row is read.
        If row2.Count = 0 Then
            Return Nothing
        Else
            ' The enum value is used as a column position, not a name: StructTable's order must
            ' match the alias order in getInfoTable. So ORDINAL_NAME (2) reads the
            ' ORDINAL_POSITION column and CONSTRAINT_TYPE (7) reads the last one. Reordering
            ' either list changes what every caller gets back.
            If IsDBNull(row2(0)(parameter)) Then Return Nothing
            Return row2(0)(parameter)
        End If

    End Function

    ''' <summary>
    ''' enumerator che serve come parametro chiave nel database che verra estratto etc
    ''' </summary>
    Public Enum StructTable
        TABLE_NAME
        COLUMN_NAME
        ORDINAL_NAME
        COLUMN_DEFAULT
        IS_NULLABLE
        DATA_TYPE
        CHARACTER_MAXIMUM_LENGTH
        CONSTRAINT_TYPE
    End Enum
    ''' <summary>
    ''' escute una query che ritorna informazioni sulla table x per vedere se la tabella e' identica ad una taabella che vogliamo comparare
    ''' </summary>
    ''' <remarks>ritorna una tabella o meglio un data set da un db quindi connessione gia aperta</remarks>
    Public Function getInfoTable(ByVal table As String, ByRef dataColumn() As String) As DataTable
        ' dataColumn is ByRef: a Nothing array or one of the wrong length is replaced, so the
        ' caller gets back the names actually used as column headers.
        If dataColumn Is Nothing OrElse dataColumn.Length <> 8 Then
            ReDim dataColumn(7)
            dataColumn = New String() {"TABLE_NAME", "COLUMN_NAME", "ORDINAL_POSITION", "COLUMN_DEFAULT", "IS_NULLABLE", "DATA_TYPE", _
                "CHARACTER_MAXIMUM_LENGTH", "CONSTRAINT_TYPE"}
        End If
        ' The aliases go into the SQL unquoted, so each must be a bare identifier; only the table
        ' name has its quotes doubled. The LEFT JOINs keep columns that have no key constraint,
        ' with CONSTRAINT_TYPE null.
        Dim sql As String = "SELECT INFORMATION_SCHEMA.COLUMNS.TABLE_NAME as " & dataColumn(0) & ", " & _
            "INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME as " & dataColumn(1) & ", " & _
                "INFORMATION_SCHEMA.COLUMNS.ORDINAL_POSITION as " & dataColumn(2) & ", " & _
                "INFORMATION_SCHEMA.COLUMNS.COLUMN_DEFAULT as " & dataColumn(3) & ", " & _
                "INFORMATION_SCHEMA.COLUMNS.IS_NULLABLE as " & dataColumn(4) & ", " & _
                "INFORMATION_SCHEMA.COLUMNS.DATA_TYPE as " & dataColumn(5) & ", " & _
                "INFORMATION_SCHEMA.COLUMNS.CHARACTER_MAXIMUM_LENGTH as " & dataColumn(6) & ", " & _
            "INFORMATION_SCHEMA.TABLE_CONSTRAINTS.CONSTRAINT_TYPE as " & dataColumn(7) & " " & _
                "FROM INFORMATION_SCHEMA.COLUMNS LEFT OUTER JOIN information_schema.KEY_COLUMN_USAGE ON " & _
                "INFORMATION_SCHEMA.COLUMNS.TABLE_NAME = information_schema.KEY_COLUMN_USAGE.TABLE_NAME AND " & _
                "INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME = information_schema.KEY_COLUMN_USAGE.COLUMN_NAME AND " & _
                "INFORMATION_SCHEMA.COLUMNS.ORDINAL_POSITION = information_schema.KEY_COLUMN_USAGE.ORDINAL_POSITION LEFT OUTER JOIN " & _
                "INFORMATION_SCHEMA.TABLE_CONSTRAINTS ON " & _
                "information_schema.KEY_COLUMN_USAGE.TABLE_NAME = information_schema.TABLE_CONSTRAINTS.TABLE_NAME And " & _
                "information_schema.KEY_COLUMN_USAGE.CONSTRAINT_NAME = information_schema.TABLE_CONSTRAINTS.CONSTRAINT_NAME " & _
                "WHERE(INFORMATION_SCHEMA.COLUMNS.TABLE_NAME = '" & Replace(table, "'", "''") & "') " & _
                "ORDER BY INFORMATION_SCHEMA.COLUMNS.TABLE_NAME, INFORMATION_SCHEMA.COLUMNS.ORDINAL_POSITION"

        ' The result table is named after the requested table, but callers read it as Tables(0).
        Dim myCommand As DataSet = Me.executeQuery(sql, table)
        If Not myCommand Is Nothing Then
            Return myCommand.Tables(0)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' solo per scopi future, dato le statandard
    ''' </summary>
    Public Function getInfoTableForSqlScript(ByVal table As String, ByRef dataColumn() As String) As SqlScript
        ' Five names are used: the first three are query aliases, and the last two become string
        ' columns added after the query, DBNull in every row.
        If dataColumn Is Nothing OrElse dataColumn.Length <> 5 Then
            dataColumn = New String() {"COLUMN_NAME", "DATA_TYPE", _
                "CONSTRAINT_TYPE", "DATA_VALUE", "DATA_VALUE_KEY"}
        End If
        ' A single Nothing entry resets all five names to the defaults, not only the missing one.
        For Each col As String In dataColumn
            If col Is Nothing Then
                dataColumn = New String() {"COLUMN_NAME", "DATA_TYPE", _
                       "CONSTRAINT_TYPE", "DATA_VALUE", "DATA_VALUE_KEY"}
                Exit For
            End If
        Next

        Dim sql As String = "SELECT INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME AS [" & dataColumn(0) & "], " & _
                    "INFORMATION_SCHEMA.COLUMNS.DATA_TYPE AS [" & dataColumn(1) & "], " & _
                "INFORMATION_SCHEMA.TABLE_CONSTRAINTS.CONSTRAINT_TYPE as " & dataColumn(2) & " " & _
                    "FROM INFORMATION_SCHEMA.COLUMNS LEFT OUTER JOIN information_schema.KEY_COLUMN_USAGE ON " & _
                    "INFORMATION_SCHEMA.COLUMNS.TABLE_NAME = information_schema.KEY_COLUMN_USAGE.TABLE_NAME AND " & _
                    "INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME = information_schema.KEY_COLUMN_USAGE.COLUMN_NAME AND " & _
                    "INFORMATION_SCHEMA.COLUMNS.ORDINAL_POSITION = information_schema.KEY_COLUMN_USAGE.ORDINAL_POSITION LEFT OUTER JOIN " & _
                    "INFORMATION_SCHEMA.TABLE_CONSTRAINTS ON " & _
                    "information_schema.KEY_COLUMN_USAGE.TABLE_NAME = information_schema.TABLE_CONSTRAINTS.TABLE_NAME And " & _
                    "information_schema.KEY_COLUMN_USAGE.CONSTRAINT_NAME = information_schema.TABLE_CONSTRAINTS.CONSTRAINT_NAME " & _
                    "WHERE(INFORMATION_SCHEMA.COLUMNS.TABLE_NAME = '" & Replace(table, "'", "''") & "') " & _
                    "ORDER BY INFORMATION_SCHEMA.COLUMNS.TABLE_NAME, INFORMATION_SCHEMA.COLUMNS.ORDINAL_POSITION"

        Dim dataInfoTable As DataSet = Me.executeQuery(sql, table)
        If Not dataInfoTable Is Nothing Then
            Dim dt As DataTable = dataInfoTable.Tables(0)
            If Not dt Is Nothing Then
                ' An unknown table, or one with no columns, gives Nothing rather than an empty
                ' SqlScript.
                If dt.Rows.Count > 0 Then
                    dataInfoTable.Tables(0).Columns.Add(dataColumn(3), GetType(System.String))
                    dataInfoTable.Tables(0).Columns.Add(dataColumn(4), GetType(System.String))
                    Return New SqlScript(dataColumn, dataInfoTable.Tables(0))
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' estrazione solo le colonnne ritornando solo i nomi in un array
    ''' </summary>
    ''' <param name="table">solo per scopi futuri, dato le statandard</param>
    ''' <returns>ritorna un array con i nomi delle colonne, se null nessuna colonna r nessun errore</returns>
    Public Function getInfoTableColumns(ByVal table As String) As String()
        ' Names come back in ordinal order, and a column in more than one key constraint appears
        ' once per constraint. Nothing means no rows or a failed query; an empty array is never
        ' returned.
        Dim sql As String = "SELECT INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME AS [NameCol] " & _
                   "FROM INFORMATION_SCHEMA.COLUMNS LEFT OUTER JOIN information_schema.KEY_COLUMN_USAGE ON " & _
                   "INFORMATION_SCHEMA.COLUMNS.TABLE_NAME = information_schema.KEY_COLUMN_USAGE.TABLE_NAME AND " & _
                   "INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME = information_schema.KEY_COLUMN_USAGE.COLUMN_NAME AND " & _
                   "INFORMATION_SCHEMA.COLUMNS.ORDINAL_POSITION = information_schema.KEY_COLUMN_USAGE.ORDINAL_POSITION LEFT OUTER JOIN " & _
                   "INFORMATION_SCHEMA.TABLE_CONSTRAINTS ON " & _
                   "information_schema.KEY_COLUMN_USAGE.TABLE_NAME = information_schema.TABLE_CONSTRAINTS.TABLE_NAME And " & _
                   "information_schema.KEY_COLUMN_USAGE.CONSTRAINT_NAME = information_schema.TABLE_CONSTRAINTS.CONSTRAINT_NAME " & _
                   "WHERE(INFORMATION_SCHEMA.COLUMNS.TABLE_NAME = '" & Replace(table, "'", "''") & "') " & _
                   "ORDER BY INFORMATION_SCHEMA.COLUMNS.TABLE_NAME, INFORMATION_SCHEMA.COLUMNS.ORDINAL_POSITION"

        Dim dataInfoTable As DataSet = Me.executeQuery(sql, table)
        If Not dataInfoTable Is Nothing Then
            Dim dt As DataTable = dataInfoTable.Tables(0)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim lst As New List(Of String)
                    For Each row As DataRow In dt.Rows
                        lst.Add(row(0))
                    Next
                    Return lst.ToArray()
                End If
            End If
        End If
        Return Nothing
    End Function

    Public Function getAllTableName() As String()
        ' GROUP BY gives one row per table that has at least one column. Unlike showTables, there
        ' is no TABLE_TYPE filter. Nothing means no rows or a failed query.
        Dim sql As String = "SELECT INFORMATION_SCHEMA.COLUMNS.TABLE_NAME " & _
                   "FROM INFORMATION_SCHEMA.COLUMNS LEFT OUTER JOIN information_schema.KEY_COLUMN_USAGE ON "
        sql &= "INFORMATION_SCHEMA.COLUMNS.TABLE_NAME = information_schema.KEY_COLUMN_USAGE.TABLE_NAME AND "
        sql &= "INFORMATION_SCHEMA.COLUMNS.COLUMN_NAME = information_schema.KEY_COLUMN_USAGE.COLUMN_NAME AND "
        sql &= "INFORMATION_SCHEMA.COLUMNS.ORDINAL_POSITION = information_schema.KEY_COLUMN_USAGE.ORDINAL_POSITION LEFT OUTER JOIN "
        sql &= "INFORMATION_SCHEMA.TABLE_CONSTRAINTS ON "
        sql &= "information_schema.KEY_COLUMN_USAGE.TABLE_NAME = information_schema.TABLE_CONSTRAINTS.TABLE_NAME And "
        sql &= "information_schema.KEY_COLUMN_USAGE.CONSTRAINT_NAME = information_schema.TABLE_CONSTRAINTS.CONSTRAINT_NAME "
        sql &= "GROUP BY INFORMATION_SCHEMA.COLUMNS.TABLE_NAME"

        Dim dataInfoTable As DataSet = Me.executeQuery(sql, "my")
        If Not dataInfoTable Is Nothing Then
            Dim dt As DataTable = dataInfoTable.Tables(0)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim lst As New List(Of String)
                    For Each row As DataRow In dt.Rows
                        lst.Add(row(0))
                    Next
                    Return lst.ToArray()
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' eseguizione di quey query sui dati tabella in modo
    ''' </summary>
    ''' <param name="data">lo script con la query da eseguire</param>
    ''' <param name="nameTable">il nome che voglio dare dentro la mia meory storage</param>
    ''' <returns>indipendentemente dalle condizioni della query su dati 'data', se va tutto a buon fine ritorna solo un dataset, altrimenti Nothing in qualsiasi caso di errore, che pero invia e evento <c>eventExecuteQuery</c> e il messaggio e da gestire sul catch dell'evento; d'altra I messaggi sono indicativi se e' stati catturati errori</returns>
    ''' <remarks>funziona solo se connDB e' deifinito ovvero se la connessione e' attiva; il nameTable e' automatizzato, se data e' caircata la connessione deve essere aperta ed il db file deve essere valido e percio' verificare entrambe e l'evento di apertura del database deve essere passato alla variabile connessione, inoltre puo' inviare un evento che dovra essere gestito nell'utente</remarks>
    Public Function executeQuery(ByVal data As String, ByVal nameTable As String) As DataSet
        ' Without a connection or query text this returns Nothing and raises no event.
        If connDB Is Nothing Then Return Nothing
        If data Is Nothing OrElse data.Length = 0 Then Return Nothing
        If nameTable Is Nothing OrElse nameTable.Length = 0 Then nameTable = "table"
        If connDB Is Nothing Then
            Try
                RaiseEvent eventExecuteQuery(ExecuteQueryMessage.executeQueryErrorNotOpen, New DbMessage(DbMessage.message.executeQueryErrorNotOpen))
            Catch exp As System.Exception
            End Try
            Return Nothing
        ElseIf connDB.State = ConnectionState.Open Then
            Try
                Dim adapter As New SqlCeDataAdapter(data, connDB)
                Try
                    Dim datasetResult As New DataSet(nameTable)
                    ' The DataSet and its single table share nameTable, and callers rely on the
                    ' result being Tables(0).
                    adapter.Fill(datasetResult, nameTable)
                    Try
                        RaiseEvent eventExecuteQuery(ExecuteQueryMessage.executeQueryOk, New DbMessage(DbMessage.message.executeQueryOk))
                    Catch exp As System.Exception
                    End Try

                    Return datasetResult
                Finally
                    ' The adapter is disposed on success and on failure. The filled DataSet holds
                    ' its own copy of the rows and stays usable after closeConnectionDB.
                    If Not adapter Is Nothing Then adapter.Dispose()
                End Try
            Catch exp As System.Exception
                ' Failure details go only into the event's DbMessage; this method does not update
                ' _getErrorMessage.
                RaiseEvent eventExecuteQuery(ExecuteQueryMessage.executeQueryError, New DbMessage(DbMessage.message.executeQueryError, exp.Message))
                Return Nothing
            End Try
        End If
        ' Reached only when the connection exists but is not open.
        Try
            RaiseEvent eventExecuteQuery(ExecuteQueryMessage.executeQueryErrorNotOpen, New DbMessage(DbMessage.message.executeQueryErrorNotOpen))
        Catch
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' potra contenere il comando scritto a mano
    ''' </summary>
    ''' <param name="sql">il codice da eseguire sul db</param>
    ''' <returns>nel caso la connessione al db non sia aperta ritornera un messaggio di stato executeNonQueryErrorNotOpen ,executeNonQueryOk oppure executeNonQueryError se fallisce il motore a validare la query</returns>
    ''' <remarks>Controllare che la connessione al db sia aperta, il messaggio di stato passato strettamente da codice su database file ed inoltre invia un evento con esito positivo oppure no che dovra essere gestito nell'utente</remarks>
    Public Function executeNonQuery(ByVal sql As String) As ExecuteNonQueryMessage
        ' No connection returns without an event. A connection in any state other than Open gets
        ' an executeNonQueryErrorNotOpen event.
        If connDB Is Nothing Then Return ExecuteNonQueryMessage.executeNonQueryErrorNotOpen
        If connDB.State = ConnectionState.Open Then

            Dim command As New SqlCeCommand(sql, connDB)
            Try
                command.ExecuteNonQuery()
                command.Dispose()
                Try
                    RaiseEvent eventExecuteNonQuery(ExecuteNonQueryMessage.executeNonQueryOk, New DbMessage(DbMessage.message.executeNonQueryOk))
                Catch exp As System.Exception
                End Try

                Return ExecuteNonQueryMessage.executeNonQueryOk
            Catch exp As System.Exception
                Try
                    RaiseEvent eventExecuteNonQuery(ExecuteNonQueryMessage.executeNonQueryError, New DbMessage(DbMessage.message.executeNonQueryError, exp.Message))
                Catch
                End Try
                ' The exception is stored after the event is raised, so a handler that reads
                ' _getErrorMessage during the event still sees the previous error.
                exceptionError = exp
                command.Dispose()
                Return ExecuteNonQueryMessage.executeNonQueryError
            End Try
        Else
            Try
                RaiseEvent eventExecuteNonQuery(ExecuteNonQueryMessage.executeNonQueryErrorNotOpen, New DbMessage(DbMessage.message.executeNonQueryErrorNotOpen))
            Catch
            End Try
            Return ExecuteNonQueryMessage.executeNonQueryErrorNotOpen
        End If
    End Function

    ''' <summary>
    ''' controlla lo stato della connessione poi se aperta prende il comando e valida se e' ben scritto
    ''' </summary>
    ''' <param name="sql">il sql non scritto e caricato all'interno del db file, scritto a codice con la connessione al db gia' aperta</param>
    ''' <returns>nel caso la connessione al db non sia aperta ritornera un messaggio di stato executeNonQueryErrorNotOpen ,executeNonQueryOk oppure executeNonQueryError se fallisce il motore a validare la query OPPURE executeNonQueryErrorSql se il sql e' nulla</returns>
    ''' <remarks>Controllare che la connessione al db sia aperta, il messaggio di stato passato strettamente da codice su database file ed inoltre invia un evento con esito positivo oppure no che dovra essere gestito nell'utente</remarks>
    Public Function executeNonQuery(ByRef sql As SqlCeCommand) As ExecuteNonQueryMessage
        If connDB Is Nothing Then Return ExecuteNonQueryMessage.executeNonQueryErrorNotOpen
        If sql Is Nothing Then Return ExecuteNonQueryMessage.executeNonQueryErrorSql
        If connDB.State = ConnectionState.Open Then

            ' Any connection the command already had is replaced with this instance's connection.
            sql.Connection = connDB
            Try
                sql.ExecuteNonQuery()
                ' The command is disposed after a successful run, so the caller must not run it
                ' again. After a failure the caller still owns it.
                sql.Dispose()
                Try
                    RaiseEvent eventExecuteNonQuery(ExecuteNonQueryMessage.executeNonQueryOk, New DbMessage(DbMessage.message.executeNonQueryOk))
                Catch exp As System.Exception
                End Try

                Return ExecuteNonQueryMessage.executeNonQueryOk
            Catch exp As System.Exception
                Try
                    RaiseEvent eventExecuteNonQuery(ExecuteNonQueryMessage.executeNonQueryError, New DbMessage(DbMessage.message.executeNonQueryError, exp.Message))
                Catch
                End Try
                ' The error is stored after the event here too, with the same effect for handlers.
                exceptionError = exp
                Return ExecuteNonQueryMessage.executeNonQueryError
            End Try
        Else
            Try
                RaiseEvent eventExecuteNonQuery(ExecuteNonQueryMessage.executeNonQueryErrorNotOpen, New DbMessage(DbMessage.message.executeNonQueryErrorNotOpen))
            Catch
            End Try
            Return ExecuteNonQueryMessage.executeNonQueryErrorNotOpen
        End If
    End Function

    ''' <summary>
    ''' controlla lo stato della connessione, scrive la query e mediante il command ritorna un datareader
    ''' </summary>
    ''' <param name="sql">il sql non scritto e caricato all'interno del db file, scritto a codice con la connessione al db gia' aperta</param>
    ''' <returns>nel caso la connessione al db non sia aperta ritornera nulla(Nothing) oppure se va tutto bene un  SqlCeDataReader oppure null(Nothing) nel caso ci sia qualche problema sullla connessione e query; inoltre invia un evento con esito positivo oppure no che dovrà essere gestito nell'utente</returns>
    ''' <remarks>ricordare che il DataReader e' una connessione sempre aperta al DB quindi alla chiusura del db deve essere disposta, altra cosa deve essere messo dentro un try</remarks>
    Public Function executeReader(ByRef sql As SqlCeCommand) As SqlCeDataReader
        ' No connection or no command returns Nothing without raising an event.
        If connDB Is Nothing Then Return Nothing
        If sql Is Nothing Then Return Nothing
        If connDB Is Nothing Then
            Try
                RaiseEvent eventExecuteQuery(ExecuteQueryMessage.executeQueryErrorNotOpen, New DbMessage(DbMessage.message.executeQueryErrorNotOpen))
            Catch exp As System.Exception
            End Try
            Return Nothing
        ElseIf connDB.State = ConnectionState.Open Then
            Try
                ' The command's own connection is replaced with this instance's connection.
                sql.Connection = connDB
                Dim reader As SqlCeDataReader = sql.ExecuteReader()
                Try
                    RaiseEvent eventExecuteQuery(ExecuteQueryMessage.executeQueryOk, New DbMessage(DbMessage.message.executeQueryOk))
                Catch exp As System.Exception
                End Try
                ' The reader is returned open and belongs to the caller, who must close it before
                ' closeConnectionDB, since it reads through connDB.
                Return reader
            Catch exp As System.Exception
                RaiseEvent eventExecuteQuery(ExecuteQueryMessage.executeQueryError, New DbMessage(DbMessage.message.executeQueryError, exp.Message))
                Return Nothing
            End Try
        End If
        Try
            RaiseEvent eventExecuteQuery(ExecuteQueryMessage.executeQueryErrorNotOpen, New DbMessage(DbMessage.message.executeQueryErrorNotOpen))
        Catch
        End Try
        Return Nothing
    End Function

#Region "crate table"

    ''' <summary>
    ''' crea le tabelle prese dai file
    ''' </summary>
    ''' <param name="dataTable">dato da mettere con una colonna o piu righe</param>
    ''' <returns>effettuare lo scambio solo con la connessinoe aperta</returns>
    ''' <remarks>controllare che la connessione al db sia aperta, ritorna un messaggio d'avviso nella'uscita; ricordarsi di mandare in dataTable tutti i messaggi; puo' inviare un evento che dovra essere gestito nell'utente</remarks>
    Public Function createTables(ByRef dataTable() As String) As CreateTablesMessage
        ' There are two separate checks: no connection gives createTablesErrorConnection and a
        ' Closed one gives createTablesErrorState. Any other state goes on to run the scripts.
        If connDB Is Nothing Then
            exceptionError = New Exception("connection not started")
            Try
                RaiseEvent eventCreateTables(CreateTablesMessage.createTablesErrorConnection, New DbMessage(DbMessage.message.createTablesErrorConnection))
            Catch exp As System.Exception
            End Try
            Return CreateTablesMessage.createTablesErrorConnection
        End If
        If connDB.State = ConnectionState.Closed Then
            exceptionError = New Exception("file closed")
            Try
                RaiseEvent eventCreateTables(CreateTablesMessage.createTablesErrorState, New DbMessage(DbMessage.message.createTablesErrorState))
            Catch exp As System.Exception
            End Try
            Return CreateTablesMessage.createTablesErrorState
        End If

        ' One command runs every script in array order on the current connection.
        Dim command As New SqlCeCommand("", connDB)

        Dim result As Boolean = True
        ' No transaction is opened here. When one script fails, the scripts before it stay applied
        ' and the rest are skipped.
        For Each sqlstring As String In dataTable
            command.CommandText = sqlstring
            Try
                command.ExecuteNonQuery()
            Catch exp As System.Exception
                result = False
                command.Dispose()
                Dim messages As String
                messages = exp.Message & vbCrLf & "Sql script:" & sqlstring
                ' The stored error carries the failing script after the engine message, while the
                ' event carries only the engine message.
                exceptionError = New Exception(messages)
                Try
                    RaiseEvent eventCreateTables(CreateTablesMessage.createTablesErrorSql, New DbMessage(DbMessage.message.createTablesErrorSql, exp.Message))
                Catch
                End Try
                Return CreateTablesMessage.createTablesErrorSql
            End Try
        Next
        command.Dispose()
        If result Then
            Try
                RaiseEvent eventCreateTables(CreateTablesMessage.createTablesOk, New DbMessage(DbMessage.message.createTablesOk))
            Catch exp As System.Exception
            End Try
            Return CreateTablesMessage.createTablesOk
        Else
            Return CreateTablesMessage.createTablesError
        End If
    End Function

#End Region

#Region "[PROVVISORIE!!!] getVariabile"

    ''' <summary>
    ''' funzione provvisoria solo debug info
    ''' </summary>
    Public Function getVariable(data As Byte) As String
        ' Compares a Byte against DbMessage.message codes. Codes without a case, such as
        ' createTablesErrorConnection, createTablesErrorState and executeNonQueryErrorNotOpen,
        ' give "sconosciuto" just like unknown ones.
        Select Case data
            Case DbMessage.message.openOk
                Return "openOk"
            Case DbMessage.message.openError
                Return "openError"
            Case DbMessage.message.closeOk
                Return "closeOk"
            Case DbMessage.message.closeError
                Return "closeError"
            Case DbMessage.message.createOk
                Return "createOk"
            Case DbMessage.message.createError
                Return "createError"
            Case DbMessage.message.executeQueryOk
                Return "executeQueryOk"
            Case DbMessage.message.executeQueryError
                Return "executeQueryError"
            Case DbMessage.message.executeQueryErrorNotOpen
                Return "executeQueryErrorNotOpen"
            Case DbMessage.message.executeNonQueryOk
                Return "executeNonQueryOk"
            Case DbMessage.message.executeNonQueryError
                Return "executeNonQueryError"
            Case DbMessage.message.createTablesOk
                Return "createTablesOk"
            Case DbMessage.message.createTablesErrorSql
                Return "createTablesErrorSql"
            Case DbMessage.message.createTablesError
                Return "createTablesError"
        End Select
        Return "sconosciuto"
    End Function

#End Region

#Region "view table"

    ''' <summary>
    ''' mostra sullo schermo la table data
    ''' </summary>
    ''' <param name="table">tabella o vista da mostarre sullo schermo del db</param>
    ''' <remarks>scrive sullo schermo i dati della tabella, debug only</remarks>
    Public Shared Sub viewTable(ByRef table As DataTable)
        ' Writes a header line of column names, then one line per row. Each cell is preceded by "
        ' | " and each line ends with " | ".
        For parameter As Integer = 0 To table.Columns.Count - 1
            Console.Write(" | " & table.Columns(parameter).ColumnName)
        Next
        Console.WriteLine(" | ")
        For vertical As Integer = 0 To table.Rows.Count - 1
            For parameter As Integer = 0 To table.Columns.Count - 1
                Console.Write(" | " & table.Rows(vertical).Item(parameter))
            Next
            Console.WriteLine(" | ")
        Next
    End Sub

#End Region

#Region "setting variables"

    ''' <summary>
    ''' nuova password salvata nella variabile, se non valida ritorna null
    ''' </summary>
    Public WriteOnly Property _setPassword() As String
        Set(ByVal value As String)
            Me.password = value
        End Set
    End Property

    ''' <summary>
    ''' The setters only store values; they take effect at the next loadDataConfiguration.
    ''' </summary>
    Public WriteOnly Property _maximumDatabaseSize() As String
        Set(ByVal value As String)
            ' UInteger.TryParse writes 0 when parsing fails, so text such as "-1" or "abc" clears
            ' an earlier value. loadDataConfiguration then returns MaximumDatabaseSizeNotValid if
            ' that option is set.
            UInteger.TryParse(value, Me.maximumDatabaseSize)
        End Set
    End Property

    Public WriteOnly Property _maximumBufferSize() As UInteger
        Set(ByVal value As UInteger)
            Me.maximumBufferSize = value
        End Set
    End Property

    Public WriteOnly Property _specifyingTheMaximumTempFileSize() As UInteger
        Set(ByVal value As UInteger)
            Me.specifyingTheMaximumTempFileSize = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the path neither revokes a grant nor reopens the connection. It is read by the next
    ''' loadDataConfiguration.
    ''' </summary>
    Public WriteOnly Property _pathFile() As String
        Set(ByVal value As String)
            dbFile = value
        End Set
    End Property

#End Region

#Region "old code"

    ''' <summary>
    ''' Values start at 1 and are passed straight to the DbMessage constructor in
    ''' loadDataConfiguration.
    ''' </summary>
    Public Enum LoadDataConfigurationMessage
        PathDbFileNothing = 1
        PathDbFileAlreadyPresent
        PathDbFileError
        PathDbFileNotExist
        PasswordNotValid
        MaximumDatabaseSizeNotValid
        MaximumBufferSizeNotValid
        SpecifyingTheMaximumTempFileSizeNotValid
        loadCompletedNoErrors
    End Enum
    ''' <summary>
    ''' OpenDb starts at 1, so an unset globalFilter (0) matches no member and blocks both
    ''' openConnectionDB and createNewDB.
    ''' </summary>
    Public Enum LoadDataFilter
        OpenDb = 1
        NewDb
        noFilter
    End Enum
    Public Enum ConnectionDb
        StandardConnection = 1
        EncryptionConnection
    End Enum
    ''' <summary>
    ''' These are bit flags combined with Or. For example, MaximumDatabaseSize Or ExclusiveAccess =
    ''' 5 appends both Max Database Size and File Mode = Exclusive.
    ''' </summary>
    Public Enum ConnectionDbOption
        NoOptionDefault = 0
        MaximumDatabaseSize = 1
        MaximumBufferSize = 2
        ExclusiveAccess = 4
        ReadOnlyAccess = 8
        ExclusiveButSharedForReading = 16
        SpecifyingTheMaximumTempFileSize = 32
    End Enum
    ''' <summary>
    ''' openOk is 0, the default of the type, so an uninitialised OpenConnectionDbMessage reads as
    ''' openOk.
    ''' </summary>
    Public Enum OpenConnectionDbMessage
        openOk
        openError
        openDbStateNotValid
    End Enum
    Public Enum CloseConnectionDbMessage
        closeOk = DbMessage.message.closeOk
        ''' <summary>
        ''' closedAlready is handed directly to the DbMessage constructor in closeConnectionDB, so 3
        ''' is read there as a message code.
        ''' </summary>
        closedAlready = 3
        closeError = DbMessage.message.closeError
    End Enum
    Public Enum CreateNewDbMessage
        CreateOk = DbMessage.message.createOk
        CreateError = DbMessage.message.createError
        ''' <summary>
        ''' CreateDbNotValid and CreateDbStateNotValid take the value of createError plus 1 and plus
        ''' 2.
        ''' </summary>
        CreateDbNotValid
        CreateDbStateNotValid
    End Enum
    Public Enum ExecuteQueryMessage
        executeQueryOk = DbMessage.message.executeQueryOk
        executeQueryError = DbMessage.message.executeQueryError
        executeQueryErrorNotOpen = DbMessage.message.executeQueryErrorNotOpen
    End Enum
    Public Enum ExecuteNonQueryMessage
        executeNonQueryOk = DbMessage.message.executeNonQueryOk
        executeNonQueryError = DbMessage.message.executeNonQueryError
        executeNonQueryErrorNotOpen = DbMessage.message.executeNonQueryErrorNotOpen
        ''' <summary>
        ''' executeNonQueryErrorSql takes the value of executeNonQueryErrorNotOpen plus 1.
        ''' </summary>
        executeNonQueryErrorSql
    End Enum
    Public Enum CreateTablesMessage
        createTablesErrorConnection = DbMessage.message.createTablesErrorConnection
        createTablesErrorState = DbMessage.message.createTablesErrorState
        createTablesErrorSql = DbMessage.message.createTablesErrorSql
        createTablesOk = DbMessage.message.createTablesOk
        createTablesError = DbMessage.message.createTablesError
    End Enum
#End Region

End Class
