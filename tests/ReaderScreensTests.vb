Imports System.IO
Imports Xunit
Imports Program = EntryPoint

''' <summary>
''' The reader screens (002) against the simulated reader: Lettore sends the setup, ConfigureClock,
''' LogSd with ViewLog, UpdatingForm, OperationSummary and Info, each opened as the menu opens it.
''' </summary>
Public Class ReaderScreensTests : Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "reader" & Guid.NewGuid().ToString("N"))
    Private ReadOnly oldDirectory As String = Environment.CurrentDirectory
    Private ReadOnly oldHid As String = Environment.GetEnvironmentVariable("HIDDLL_DIR")
    Private ReadOnly messages As New List(Of String)
    Private WithEvents closer As New Timer With {.Interval = 200}
    Private ReadOnly main As Program.EntryPoint

    ''' <summary>
    ''' The program started in a fresh folder with a new working database and the simulated reader
    ''' chosen in Lettore, which opens the communication with it.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        Environment.SetEnvironmentVariable("HIDDLL_DIR", folder)
        closer.Start()
        Program.ShareData.deviceAttachedList.Clear()
        main = New Program.EntryPoint
        main.Show()
        Application.DoEvents()
        Program.ShareData.dbGestione.newDbUser(Path.Combine(folder, "work.sdf"))
        messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Stop()
        ' The reader watch of this start stays behind: it must not reach later starts.
        Program.ShareData.h680P.disableHandler()
        Program.ShareData.h680P.closeConnection()
        main.Close()
        main.Dispose()
        Array.Clear(Program.ShareForms.forms, 0, Program.ShareForms.forms.Length)
        Environment.CurrentDirectory = oldDirectory
        Environment.SetEnvironmentVariable("HIDDLL_DIR", oldHid)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>Closes the message boxes the screens show, keeping their captions.</summary>
    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" Then
                messages.Add(f.Text)
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Lettore as the menu opens it, with the simulated reader chosen.</summary>
    Private Function openReader() As Program.Lettore
        Program.ShareForms.Reader(True)
        Dim form As Program.Lettore = Program.ShareForms.Reader(False)
        form.readerList.SelectedIndex = 0
        Return form
    End Function

    <Fact>
    Public Sub SetupBuiltFromTheWorkingDbReachesTheReaderAndReadsBackEqual()
        Assert.Equal(0US, Program.SqlTBReaderList.newReaderList("Ingresso", "Porta principale"))
        Program.SqlTBResources.addResDefault(0)
        Dim form As Program.Lettore = openReader()
        form.readerDb.SelectedIndex = 0
        form.sendSetup.PerformClick()
        Assert.Equal("Setup inviato e salvato: il lettore lo rilegge uguale.", form.setupState.Text)
        Assert.Equal("0", form.idReaderRead.Text)
        Assert.Equal(CStr(Program.ShareData.publicIdPlant), form.idPlantRead.Text)
        ' The reader saved it to flash and now answers with the plant id of the working database.
        Dim found As List(Of H680Protocol.H680DevInfo) = Program.ShareData.h680P.FindTheHid()
        Assert.Equal(Program.ShareData.publicIdPlant, found(0).idPlant)
        Assert.Empty(messages)
    End Sub
    <Fact>
    Public Sub ClockIsSetToThePcTimeAndReadBack()
        openReader()
        Program.ShareCommunicationDev.setRealTimeClock(New DateTime(2020, 1, 2, 3, 4, 5))
        Dim form As Program.ConfigureClock = Program.ShareForms.ConfigureClock()
        form.Show()
        Assert.StartsWith(New DateTime(2020, 1, 2).ToString("d"), form.clockReader.Text)
        form.setClock.PerformClick()
        Assert.InRange((DateTime.Now - DateTime.Parse(form.clockReader.Text)).TotalSeconds, -1, 3)
    End Sub

    <Fact>
    Public Sub SdLogIsDownloadedIntoTheWorkingDbAndShownInViewLog()
        Program.SqlTBClassList.addNewClassList(New String() {"0", "Ingresso libero", "True", "False", "False", "False", "False", "0", "0"})
        ' A card read in stand-alone goes into the reader's SD log.
        File.WriteAllText(Path.Combine(folder, "card"), "11223344")
        openReader()
        Program.ShareForms.LogSdCard(True)
        Dim form As Program.LogSd = Program.ShareForms.LogSdCard(False)
        form.downloadLog.PerformClick()

        Dim events As DataTable = Program.SqlTBEventSdLog.selectEventSdLog()
        Assert.Equal(1, events.Rows.Count)
        Dim rows As DataTable = Program.SqlTBDataSdLog.selectEventSdLog(CStr(events.Rows(0)("Id")))
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal(&H11223344L, CLng(rows.Rows(0)("CN")))
        ' The reader's log was cleaned, and ViewLog shows the event with the calendar's name.
        Assert.Equal(0L, New FileInfo(Path.Combine(folder, "sdlog.txt")).Length)
        Dim view As Program.ViewLog = Program.ShareForms.ViewLog(False)
        Assert.True(view.Visible)
        Assert.Equal("Ingresso libero", view.DataLog.Rows(0).Cells(3).Value)
        Assert.Equal(1, form.eventList.Rows.Count)
        Assert.Empty(messages)
    End Sub
End Class
