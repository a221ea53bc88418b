Imports System.IO
Imports Xunit
Imports Program = EntryPoint

''' <summary>
''' The reader screens (002) against the simulated reader: Lettore sends the setup, ConfigureClock,
''' LogSd with ViewLog, UpdatingForm, OperationSummary and Info, each opened as the menu opens it.
''' </summary>
Public Class ReaderScreensTests : Inherits ProgramStart

    ''' <summary>
    ''' The culture is captured when the instance is built, before the constructor switches it to
    ''' Italian, so Dispose can put back whatever the test runner had.
    ''' </summary>
    Private ReadOnly oldCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    ''' <summary>
    ''' The program started in a fresh folder with a new working database and the simulated reader
    ''' chosen in Lettore, which opens the communication with it.
    ''' </summary>
    Public Sub New()
        ' The base constructor makes the temporary folder, points the current folder and
        ' HIDDLL_DIR at it, and starts the message-box timer, all before the program starts.
        MyBase.New("reader")
        ' ViewLog reads the stored log dates with the decimal comma of the Italian locale that the
        ' README's start sets.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        ' The attached-reader list is shared and static, so it is emptied before start; otherwise
        ' readers found during an earlier test would still be listed and the start's watch would
        ' not be the only thing filling it.
        Program.ShareData.deviceAttachedList.Clear()
        start()
        ' The working database is created inside the temporary folder, so the base Dispose deletes
        ' it along with everything else.
        Program.ShareData.dbGestione.newDbUser(Path.Combine(folder, "work.sdf"))
        ' Drops the captions of any boxes raised while starting and creating the database, so each
        ' test's assertions see only its own messages.
        messages.Clear()
    End Sub

    Public Overrides Sub Dispose()
        ' The base Dispose runs first: it finishes the program while the Italian culture is still
        ' in effect, then the culture is restored.
        MyBase.Dispose()
        Threading.Thread.CurrentThread.CurrentCulture = oldCulture
    End Sub

    ''' <summary>Lettore as the menu opens it, with the simulated reader chosen.</summary>
    Private Function openReader() As Program.Lettore
        ' The call with True opens the screen as the menu would; the call with False returns the
        ' Lettore form that the test then drives.
        Program.ShareForms.Reader(True)
        Dim form As Program.Lettore = Program.ShareForms.Reader(False)
        ' Index 0 is the first reader the start's watch listed, which here is the simulated one.
        form.readerList.SelectedIndex = 0
        Return form
    End Function

    <Fact>
    Public Sub SetupBuiltFromTheWorkingDbReachesTheReaderAndReadsBackEqual()
        ' In the fresh database the first reader gets id 0, and that is the id the reader reports
        ' back further down.
        Assert.Equal(0US, Program.SqlTBReaderList.newReaderList("Ingresso", "Porta principale"))
        Program.SqlTBResources.addResDefault(0)
        Dim form As Program.Lettore = openReader()
        form.readerDb.SelectedIndex = 0
        form.sendSetup.PerformClick()
        Assert.Equal("Setup inviato e salvato: il lettore lo rilegge uguale.", form.setupState.Text)
        ' These are the values read back from the reader after the setup: reader id 0 and the
        ' working database's plant id.
        Assert.Equal("0", form.idReaderRead.Text)
        Assert.Equal(CStr(Program.ShareData.publicIdPlant), form.idPlantRead.Text)
        ' The reader saved it to flash and now answers with the plant id of the working database.
        Dim found As List(Of H680Protocol.H680DevInfo) = Program.ShareData.h680P.FindTheHid()
        ' A new device enumeration shows that the plant id now comes from the reader itself, not
        ' from the form.
        Assert.Equal(Program.ShareData.publicIdPlant, found(0).idPlant)
        Assert.Empty(messages)
    End Sub
    <Fact>
    Public Sub InfoFirmwareShowsTheReleaseOfTheReader()
        ' The reader is opened first so InfoFirmware has a connection to ask the release from.
        openReader()
        Program.ShareForms.InfoFirmware().Show()
        Dim form As Program.InfoFirmware = Program.ShareForms.InfoFirmware()
        Assert.Equal("FW 1.00", form.releaseTxt.Text.Trim())
        Assert.Equal("1", form.firmMajor.Text)
    End Sub

    <Fact>
    Public Sub ClockIsSetToThePcTimeAndReadBack()
        openReader()
        ' The reader's clock is put on a known past time, so the form's first reading can be told
        ' apart from the PC time.
        Program.ShareCommunicationDev.setRealTimeClock(New DateTime(2020, 1, 2, 3, 4, 5))
        Dim form As Program.ConfigureClock = Program.ShareForms.ConfigureClock()
        form.Show()
        ' With the it-IT culture the short date is 02/01/2020, and the field must begin with it.
        Assert.StartsWith(New DateTime(2020, 1, 2).ToString("d"), form.clockReader.Text)
        form.setClock.PerformClick()
        ' After Imposta, the clock read back, parsed with the same culture, lies between one
        ' second ahead of and three seconds behind the PC time.
        Assert.InRange((DateTime.Now - DateTime.Parse(form.clockReader.Text)).TotalSeconds, -1, 3)
    End Sub

    <Fact>
    Public Sub SdLogIsDownloadedIntoTheWorkingDbAndShownInViewLog()
        ' Class "1" is the calendar that the card carries, so ViewLog can later show its name.
        Program.SqlTBClassList.addNewClassList(New String() {"1", "Ingresso libero", "True", "False", "False", "False", "False", "0", "0"})
        ' The reader works service 1, which the program writes into sector 3 of the card: credit 25,
        ' calendar 1.
        Program.SqlTBReaderList.newReaderList("Ingresso", "Porta principale")
        Program.SqlTBResources.addResDefault(0)
        Program.ShareSql.updateData_DeviceResources(0, H680Protocol.SetupCommand.sect_block_work, "1")
        Dim reader As Program.Lettore = openReader()
        reader.readerDb.SelectedIndex = 0
        reader.sendSetup.PerformClick()
        ' The card image is 16*48 + 16*6 = 864 bytes, indexes 0 to 863.
        Dim card(16 * 48 + 16 * 6 - 1) As Byte
        ' The card number goes into the first four bytes, little-endian, matching the
        ' card_11223344.bin name.
        BitConverter.GetBytes(&H11223344).CopyTo(card, 0)
        ' Sector 3 starts at 3*48 = 144, so the Int32 credit 25 takes bytes 160 to 163 and the
        ' calendar byte sits at 164.
        BitConverter.GetBytes(25).CopyTo(card, 3 * 48 + 16)
        card(3 * 48 + 20) = 1
        File.WriteAllBytes(Path.Combine(folder, "card_11223344.bin"), card)
        ' A card read in stand-alone goes into the reader's SD log.
        File.WriteAllText(Path.Combine(folder, "card"), "11223344")
        Program.ShareForms.LogSdCard(True)
        Dim form As Program.LogSd = Program.ShareForms.LogSdCard(False)
        form.downloadLog.PerformClick()

        ' Exactly one download event, holding one card row: card number &H11223344, credit 25,
        ' calendar 1.
        Dim events As DataTable = Program.SqlTBEventSdLog.selectEventSdLog()
        Assert.Equal(1, events.Rows.Count)
        Dim rows As DataTable = Program.SqlTBDataSdLog.selectEventSdLog(CStr(events.Rows(0)("Id")))
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal(&H11223344L, CLng(rows.Rows(0)("CN")))
        Assert.Equal({"25", "1"}, {CStr(rows.Rows(0)("CR")), CStr(rows.Rows(0)("CL"))})
        ' The reader's log was cleaned, and ViewLog shows the event with the calendar's name.
        Assert.Equal(0L, New FileInfo(Path.Combine(folder, "sdlog.txt")).Length)
        ' The download leaves ViewLog open; the call with False fetches that form.
        Dim view As Program.ViewLog = Program.ShareForms.ViewLog(False)
        Assert.True(view.Visible)
        Assert.Equal("Ingresso libero", view.DataLog.Rows(0).Cells(3).Value)
        ' LogSd's own event list also shows the single downloaded event.
        Assert.Equal(1, form.eventList.Rows.Count)
        Assert.Empty(messages)
    End Sub
    <Fact>
    Public Sub FirmwareFileSentInBlocksReachesTheReaderWhole()
        Dim file As String = Path.Combine(folder, "update.bin")
        ' The file starts with targetUpgrade and then has 1000 bytes with values 0 to 250 that
        ' repeat every 251 bytes, so a block out of place or sent twice changes the bytes
        ' compared.
        Dim data As New List(Of Byte)(Text.Encoding.ASCII.GetBytes(Program.ShareData.targetUpgrade))
        data.AddRange(Enumerable.Range(0, 1000).Select(Function(i) CByte(i Mod 251)))
        IO.File.WriteAllBytes(file, data.ToArray())
        openReader()
        Dim form As Program.UpdatingForm = Program.ShareForms.UpdatingForm(False)
        Assert.True(form.sendFirmwareFile(file))
        ' The simulated reader writes what it receives to firmware.bin, which has to match the
        ' sent file byte for byte, header included.
        Assert.Equal(data.ToArray(), IO.File.ReadAllBytes(Path.Combine(folder, "firmware.bin")))
        Assert.True(form.Visible)
        ' A full progress bar shows that every block was counted as sent.
        Assert.Equal(form.updateProgress.Maximum, form.updateProgress.Value)
        Assert.Equal(file, form.pathText.Text)
    End Sub

    <Fact>
    Public Sub AFileThatIsNotFirmwareIsRefused()
        Dim file As String = Path.Combine(folder, "notes.txt")
        ' Unlike the valid file in the previous test, this text does not begin with targetUpgrade.
        IO.File.WriteAllText(file, "not an update")
        openReader()
        Assert.False(Program.ShareForms.UpdatingForm(False).sendFirmwareFile(file))
        ' Lets the message-box timer run, so the box's caption is recorded before messages is
        ' checked.
        Application.DoEvents()
        Assert.Equal(New String() {"File non valido"}, messages.ToArray())
        ' The refused file never reaches the reader, so firmware.bin is not created.
        Assert.False(IO.File.Exists(Path.Combine(folder, "firmware.bin")))
    End Sub
    <Fact>
    Public Sub OperationSummaryShowsTheLoggedOperationsOfEachCard()
        ' 287454020 is &H11223344 written in decimal, the same card number used elsewhere in these
        ' tests.
        Program.ShareSql.addNewCard(New String() {"287454020", "0", "", "", "", ""})
        ' Builds a field table with the columns of the operation-card table; the one row holds
        ' field credit, type Int32, value 500 for operation op1.
        Dim fields As New DataTable
        For Each c As String In Program.GestioneDb.Table_OperationCard._AllColumnsName
            fields.Columns.Add(c)
        Next
        fields.Rows.Add("op1", "0", "credit", "Int32", "500")
        Program.ShareSql.addNewTraceCard(New String() {"287454020", "op1", "0", "01/02/2024 10:00:00"}, fields)

        Program.ShareForms.OperationSummary(True)
        Dim form As Program.OperationSummary = Program.ShareForms.OperationSummary(False)
        Assert.Equal(New Object() {"287454020"}, form.cardList.Items.Cast(Of Object).ToArray())
        form.cardList.SelectedIndex = 0
        ' The first operation listed for the card is newCard.
        Assert.Equal("newCard", form.operations.Rows(0).Cells(1).Value)
        ' Setting the current cell is what fills the details grid, whose column 4 shows the 500
        ' stored with the trace.
        form.operations.CurrentCell = form.operations.Rows(0).Cells(1)
        Assert.Equal("500", form.details.Rows(0).Cells(4).Value)
    End Sub

    <Fact>
    Public Sub InfoShowsTheProgramNameAndVersion()
        Program.ShareForms.Info(True)
        Dim form As Program.Info = Program.ShareForms.Info(False)
        Assert.Equal(main.nameForm, form.appName.Text)
        Assert.Equal("Versione 01.00.00.00", form.appVersion.Text)
    End Sub

    <Fact>
    Public Sub WithTheReaderUnpluggedTheSetupIsNotSent()
        ' The "unplugged" file in the reader's folder makes the simulated reader report itself as
        ' absent.
        File.WriteAllText(Path.Combine(folder, "unplugged"), "")
        ' The start's watch sees the reader go and empties the list.
        Dim until As DateTime = DateTime.Now.AddSeconds(5)
        ' Waits at most 5 seconds, polling every 50 ms with DoEvents, because the watch runs on
        ' the UI thread and needs messages to be pumped to see the removal.
        While Program.ShareData.deviceAttachedList.Count > 0 And DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Program.ShareForms.Reader(True)
        Dim form As Program.Lettore = Program.ShareForms.Reader(False)
        ' With no reader listed nothing can be selected, so sending the setup only brings up the
        ' "Seleziona lettore" box.
        Assert.Equal(0, form.readerList.Items.Count)
        form.sendSetup.PerformClick()
        Application.DoEvents()
        Assert.Equal(New String() {"Seleziona lettore"}, messages.ToArray())
    End Sub

    <Fact>
    Public Sub WithoutTheSdCardTheLogIsNotDownloaded()
        ' The "nosd" file makes the simulated reader answer as if it had no SD card.
        File.WriteAllText(Path.Combine(folder, "nosd"), "")
        openReader()
        Program.ShareForms.LogSdCard(True)
        Dim form As Program.LogSd = Program.ShareForms.LogSdCard(False)
        form.downloadLog.PerformClick()
        Application.DoEvents()
        Assert.Equal(New String() {"Scheda SD"}, messages.ToArray())
        Assert.Equal("Scheda SD non pronta o lettore non collegato", form.sdState.Text)
        ' A failed download stores no event.
        Assert.Equal(0, Program.SqlTBEventSdLog.selectEventSdLog().Rows.Count)
    End Sub
End Class
