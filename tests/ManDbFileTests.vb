Imports System.IO
Imports Xunit
Imports Program = EntryPoint

''' <summary>
''' The working database screen ManDbFile ("Archivio", 002) with NameFormDb, opened at the start
''' or from the menu: "Nuovo file", "Seleziona file" and "Conferma", with the folder and file
''' dialogs answered as a user would.
''' </summary>
Public Class ManDbFileTests : Inherits ProgramStart

    ''' <summary>
    ''' Holds the description of every delivered envelope; the handler runs on the postman's thread,
    ''' hence the lock.
    ''' </summary>
    Private ReadOnly letters As New List(Of Object)

    Public Sub New()
        MyBase.New("mandb")
        ' Each test begins with the program already started.
        start()
    End Sub

    ''' <summary>Answers the folder and file dialogs with the path set on them beforehand.</summary>
    Protected Overrides Sub otherForm(f As Form)
        ' Only dialogs from the Windows Forms assembly are answered; the program's own forms are
        ' left alone.
        If f.GetType().Assembly Is GetType(Form).Assembly Then
            ' A folder dialog confirms with "OK" and a file dialog with "Open", and either one
            ' returns the path set beforehand.
            buttons(f).First(Function(b) b.Text = "OK" OrElse b.Text = "Open").PerformClick()
        End If
    End Sub

    Private Function buttons(c As Control) As IEnumerable(Of Button)
        ' Searches the whole control tree, taking direct buttons first and then those of every
        ' child.
        Return c.Controls.OfType(Of Button)().Concat(c.Controls.Cast(Of Control)().SelectMany(AddressOf buttons))
    End Function

    Private Sub mailbox(ByRef message As GlobalEvents.Envelope)
        SyncLock letters
            letters.Add(message.DataDescriptionMessage)
        End SyncLock
    End Sub

    ''' <summary>Each start has its own post office: its letters are kept.</summary>
    Protected Overrides Function start() As Program.EntryPoint
        MyBase.start()
        ' The handler is added again after every start, so letters sent after a restart are still
        ' collected.
        AddHandler Program.ShareData.PostMan.PutIntoMailbox, AddressOf mailbox
        Return main
    End Function

    ''' <summary>ManDbFile as the menu opens it.</summary>
    Private Function screen() As Program.ManDbFile
        ' The screen is fetched through ShareForms twice, first with True and then with False, and
        ' the second result is the form the tests drive.
        Program.ShareForms.ManDbFile(True)
        Return Program.ShareForms.ManDbFile(False)
    End Function

    ''' <summary>"Nuovo file": the test folder in the folder dialog, then the name and OK in NameFormDb.</summary>
    Private Function newFile(name As String) As Program.ManDbFile
        Dim form As Program.ManDbFile = screen()
        ' The folder is preset so that otherForm's OK click returns it from the folder dialog.
        form.FolderDialog.SelectedPath = folder
        form.toolsButtonNewDB.PerformClick()
        ' NameFormDb must be open after "Nuovo file". It has one text box for the name, and its
        ' confirm button carries an ampersand access key.
        Dim nameForm As Program.NameFormDb = Program.ShareForms._nameFormDb
        Assert.True(nameForm.Visible)
        nameForm.Controls.OfType(Of TextBox)().Single().Text = name
        nameForm.Controls.OfType(Of Button)().First(Function(b) b.Text = "&Conferma").PerformClick()
        Return form
    End Function

    ''' <summary>"Seleziona file" with the file dialog answered with path, then "Conferma".</summary>
    Private Function chooseFile(path As String) As Program.ManDbFile
        Dim form As Program.ManDbFile = screen()
        ' The file name is preset so that otherForm's Open click returns it, and "Conferma" then
        ' applies the choice.
        form.FileDialog.FileName = path
        form.toolsButtonBrowserFolder.PerformClick()
        form.toolsButtonOk.PerformClick()
        Return form
    End Function

    Private Function count(table As String) As Integer
        ' The table text is appended to the query as it is, so it may carry a where clause such as
        ' "ReaderList where Id = 20"; the count is read from the first cell.
        Return Program.ShareData.dbGestione._userDB.executeQuery("select count(*) from " & table, "t").Tables("t").Rows(0)(0)
    End Function

    ''' <summary>A working database created and confirmed, so it is the one in use.</summary>
    Private Function inUse() As String
        newFile("lavoro.sdf").toolsButtonOk.PerformClick()
        messages.Clear()
        ' Messages are cleared so later assertions see only what follows. The path is built with a
        ' backslash to match how the screen shows it.
        Return folder & "\lavoro.sdf"
    End Function

    <Fact>
    Public Sub NuovoFileCreatesEveryTableAndTheDefaults()
        Dim form As Program.ManDbFile = newFile("lavoro.sdf")
        ' Creating the file shows a single message captioned "Db creato", and the path box shows
        ' the new file.
        Assert.Equal(New String() {"Db creato"}, messages.ToArray())
        Assert.Equal(folder & "\lavoro.sdf", form.toolsUrlDB.Text)
        Assert.True(File.Exists(Path.Combine(folder, "lavoro.sdf")))
        Dim tables As DataTable = Program.ShareData.dbGestione._userDB.executeQuery("select TABLE_NAME from INFORMATION_SCHEMA.TABLES", "t").Tables("t")
        ' All 22 table names are compared after an ordinal case-insensitive sort, so ClassList
        ' comes before CLCLRelations.
        Assert.Equal(New String() {"CardList", "ClassList", "CLCLRelations", "Component", "DataSdLog", "EventSdLog", "Form", "Images",
                                   "LoggerCard", "OperationCard", "Parameters", "RangeTime", "ReaderList", "ReaderLoggerRelations",
                                   "Resources", "RRRelations", "ServiceClassRelations", "ServiceList", "ServiceReaderRelations",
                                   "UserCardRelations", "UserList", "ValuesData"},
                     tables.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase).ToArray())
        ' defaultNewDB: parameters with signature and version, reader 20 with its resources, the Wizard and report tabs.
        Assert.True(Program.ShareData.checkSignature())
        Assert.Equal(CStr(Program.ShareData.publicIdPlant), Program.SqlTBParameters.loadParameter(Program.GestioneDb.User_Setup.IdPlant))
        Assert.Equal(Program.ShareData.db_version, Program.SqlTBParameters.loadParameter(Program.GestioneDb.User_Setup.IdVersionDb))
        ' Besides reader 20 and its resources, the defaults hold 3 Form rows and 7 Component rows.
        Assert.Equal(1, count("ReaderList where Id = 20"))
        Assert.True(count("Resources where Id_reader = 20") > 0)
        Assert.Equal(3, count("Form"))
        Assert.Equal(7, count("Component"))
    End Sub

    <Fact>
    Public Sub ConfermaOpensTheNewFileAndTheNextStartOpensItAgain()
        Dim form As Program.ManDbFile = newFile("lavoro.sdf")
        Assert.Equal("&Conferma", form.toolsButtonOk.Text)
        Assert.Equal("&Chiudi", form.toolsButtonClose.Text)
        form.toolsButtonOk.PerformClick()
        Dim path As String = folder & "\lavoro.sdf"
        Assert.Equal(main.nameForm & " file di lavoro: " & path, main.Text)
        Assert.False(form.Visible)
        Assert.Equal(path, Program.ShareData.dbGestione.getUserDbPath())
        Assert.True(Program.ShareData.checkSignature())
        ' The DataBaseChanged letter comes from the postman's thread, so the test polls for up to
        ' five seconds.
        Dim limit As DateTime = DateTime.Now.AddSeconds(5)
        While DateTime.Now < limit AndAlso Not letters.Contains(Program.ShareData.DataCommandMessage.DataBaseChanged)
            Threading.Thread.Sleep(50)
        End While
        Assert.Contains(Program.ShareData.DataCommandMessage.DataBaseChanged, letters)
        finish()
        start()
        Assert.Equal(main.nameForm & " file di lavoro: " & path, main.Text)
        Assert.Equal(ConnectionState.Open, Program.ShareData.dbGestione._userDB._State)
        ' After the restart the file opens again, and the message list still holds only the
        ' earlier "Db creato", so reopening shows no message.
        Assert.Equal(New String() {"Db creato"}, messages.ToArray())
    End Sub

    <Fact>
    Public Sub SelezionaFileOpensAnExistingDatabase()
        inUse()
        Dim other As String = Path.Combine(folder, "altro.sdf")
        ' newDbUser makes the second file outside the screen. Zeroing publicIdPlant shows whether
        ' opening that file reads the plant id back.
        Program.ShareData.dbGestione.newDbUser(other)
        Dim plant As UInteger = Program.ShareData.publicIdPlant
        Program.ShareData.publicIdPlant = 0
        chooseFile(other)
        Assert.Equal(main.nameForm & " file di lavoro: " & other, main.Text)
        Assert.Equal(other, Program.ShareData.dbGestione.getUserDbPath())
        ' checkOpenDb read the plant id of the chosen file.
        Assert.Equal(plant, Program.ShareData.publicIdPlant)
        ' A valid file opens without any message.
        Assert.Empty(messages)
    End Sub

    ''' <summary>
    ''' A mistake keeps the database in use open and named in the title and in the application
    ''' database, with the plant id read from it.
    ''' </summary>
    Private Sub assertStillInUse(path As String, plant As UInteger)
        Assert.Equal(main.nameForm & " file di lavoro: " & path, main.Text)
        Assert.Equal(path, Program.ShareData.dbGestione.getUserDbPath())
        Assert.Equal(ConnectionState.Open, Program.ShareData.dbGestione._userDB._State)
        Assert.Equal(CStr(plant), Program.SqlTBParameters.loadParameter(Program.GestioneDb.User_Setup.IdPlant))
        Assert.True(Program.ShareData.checkSignature())
    End Sub

    ''' <summary>
    ''' An empty name and the name of an existing file both fail, with captions that differ only by
    ''' the final "!".
    ''' </summary>
    <Theory>
    <InlineData("", "Errore creazione file")>
    <InlineData("lavoro.sdf", "Errore creazione file!")>
    Public Sub AnEmptyOrExistingNameIsRefused(name As String, caption As String)
        Dim path As String = inUse()
        Dim plant As UInteger = Program.ShareData.publicIdPlant
        Dim form As Program.ManDbFile = newFile(name)
        Assert.Equal(New String() {caption}, messages.ToArray())
        ' The box is back on the file in use and the screen takes commands again.
        Assert.Equal(path, form.toolsUrlDB.Text)
        Assert.True(form.groupBoxDb.Enabled)
        assertStillInUse(path, plant)
    End Sub

    <Fact>
    Public Sub ChiudiOrClosingAfterNuovoFileKeepsTheFileInUse()
        Dim path As String = inUse()
        Dim plant As UInteger = Program.ShareData.publicIdPlant
        ' The file in use gains a second reader besides default reader 20. The count stays at 2
        ' after both "Chiudi" and closing the screen, so the new files never replaced it.
        Program.SqlTBReaderList.newReaderList("Tornello", "Ingresso")
        newFile("nuovo.sdf").toolsButtonClose.PerformClick()
        Assert.Equal(2, count("ReaderList"))
        newFile("altro.sdf").Close()
        Assert.Equal(2, count("ReaderList"))
        assertStillInUse(path, plant)
    End Sub

    <Fact>
    Public Sub ADatabaseWithAnotherSignatureIsRefused()
        Dim path As String = inUse()
        Dim plant As UInteger = Program.ShareData.publicIdPlant
        Dim other As String = IO.Path.Combine(folder, "altro.sdf")
        ' The signature change is made while altro.sdf is the open file, and openUserDb switches
        ' back to the file in use before the screen tries altro.sdf.
        Program.ShareData.dbGestione.newDbUser(other)
        Program.SqlTBParameters.updateDataParameters(CStr(Program.GestioneDb.User_Setup.IdDbSignature), "another")
        Program.ShareData.dbGestione.openUserDb(path)
        chooseFile(other)
        Assert.Equal(New String() {"Message"}, messages.ToArray())
        assertStillInUse(path, plant)
    End Sub

    <Fact>
    Public Sub AFileThatIsNoDatabaseIsRefused()
        Dim path As String = inUse()
        Dim plant As UInteger = Program.ShareData.publicIdPlant
        Dim other As String = IO.Path.Combine(folder, "testo.sdf")
        ' A text file with the .sdf extension is refused with the same "Message" as a wrong
        ' signature.
        File.WriteAllText(other, "testo")
        chooseFile(other)
        Assert.Equal(New String() {"Message"}, messages.ToArray())
        assertStillInUse(path, plant)
    End Sub
End Class
