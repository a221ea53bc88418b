Imports System.IO
Imports Xunit
Imports Program = EntryPoint

''' <summary>
''' The program's start (002): the main window EntryPoint opens the application database, the
''' working database and the readers, as My.Application does when the program runs.
''' </summary>
Public Class EntryPointTests : Inherits ProgramStart

    Private ReadOnly work As String = Path.Combine(folder, "work.sdf")

    Public Sub New()
        MyBase.New("entry")
    End Sub

    ''' <summary>A working database made with newDbUser and stored as the one to open.</summary>
    Private Sub storeNewWorkingDb()
        start()
        Assert.Equal(Program.GestioneDb.NewDbUserMessage.createOk, Program.ShareData.dbGestione.newDbUser(work))
        Program.ShareData.dbGestione.setUserDbPath(work)
        finish()
    End Sub

    <Fact>
    Public Sub StartInAFreshFolderRestoresTheApplicationDb()
        start()
        Assert.True(File.Exists(Path.Combine(folder, "dbFile.sdf")))
        Assert.Equal(ConnectionState.Open, Program.ShareData.dbGestione._appliDB._State)
        Assert.Equal(New String() {"Roma", "RM", "00100"}, Program.SqlListCountry.selectListCountryByIstat("058091"))
        ' No working database yet: the title has no path and ManDbFile is open to choose one.
        Assert.Equal(main.nameForm, main.Text)
        Assert.Contains(main.MdiChildren, Function(f) TypeOf f Is Program.ManDbFile AndAlso f.Visible)
        finish()
    End Sub

    <Fact>
    Public Sub StartOpensAndChecksTheStoredWorkingDb()
        storeNewWorkingDb()
        Dim plant As UInteger = Program.ShareData.publicIdPlant
        Program.ShareData.publicIdPlant = 0
        start()
        Assert.Equal(main.nameForm & " file di lavoro: " & work, main.Text)
        Assert.Equal(ConnectionState.Open, Program.ShareData.dbGestione._userDB._State)
        ' checkOpenDb read the plant id back from the working database.
        Assert.Equal(plant, Program.ShareData.publicIdPlant)
        Assert.Empty(messages)
        finish()
    End Sub

    <Fact>
    Public Sub WindowPlaceAndSizeComeBackOnTheNextStart()
        start()
        main.Location = New Point(40, 30)
        main.Size = New Size(700, 520)
        finish()
        start()
        Assert.Equal(New Point(40, 30), main.Location)
        Assert.Equal(New Size(700, 520), main.Size)
        finish()
    End Sub

    <Fact>
    Public Sub StartFindsTheSimulatedReader()
        Program.ShareData.deviceAttachedList.Clear()
        start()
        Assert.Single(Program.ShareData.deviceAttachedList)
        Assert.Equal(16, Program.ShareData.sectList.Length)
        finish()
    End Sub

    Private Sub pumpUntil(done As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(5)
        While Not done() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    Private Sub PutIntoMailbox(ByRef message As GlobalEvents.Envelope)
        If message.isMessageForMe(Program.ShareData.DataCommandMessage.ConnDevices) Then
            SyncLock messages
                messages.Add("ConnDevices")
            End SyncLock
        End If
    End Sub

    <Fact>
    Public Sub UnpluggedAndPluggedReaderLeavesAndRejoinsTheList()
        Program.ShareData.deviceAttachedList.Clear()
        start()
        AddHandler Program.ShareData.PostMan.PutIntoMailbox, AddressOf PutIntoMailbox
        File.WriteAllText(Path.Combine(folder, "unplugged"), "")
        pumpUntil(Function() Program.ShareData.deviceAttachedList.Count = 0)
        Assert.Empty(Program.ShareData.deviceAttachedList)
        File.Delete(Path.Combine(folder, "unplugged"))
        pumpUntil(Function() Program.ShareData.deviceAttachedList.Count = 1)
        Assert.Single(Program.ShareData.deviceAttachedList)
        ' Each change reaches the open screens as a ConnDevices envelope.
        pumpUntil(Function() messages.Count = 2)
        Assert.Equal(New String() {"ConnDevices", "ConnDevices"}, messages.ToArray())
        finish()
    End Sub

    <Fact>
    Public Sub StartRefusesAWorkingDbWithAnotherSignature()
        storeNewWorkingDb()
        start()
        Program.SqlTBParameters.updateDataParameters(CStr(Program.GestioneDb.User_Setup.IdDbSignature), "another")
        Assert.False(Program.ShareData.checkSignature())
        finish()
        start()
        ' checkOpenDb refused it: its message, no path in the title, ManDbFile open instead.
        Assert.Equal(New String() {"Message"}, messages.ToArray())
        Assert.Equal(main.nameForm, main.Text)
        Assert.Contains(main.MdiChildren, Function(f) TypeOf f Is Program.ManDbFile AndAlso f.Visible)
        finish()
    End Sub
End Class
