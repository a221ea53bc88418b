Imports System.IO
Imports Xunit
Imports H680Protocol
Imports H680Protocol.HidDataProtocol
Imports Packet = H680Protocol.H680Communication.H680Packet

''' <summary>
''' 006 against the simulated reader of the HidDLL stand-in; each test has its own reader folder.
''' </summary>
Public Class H680ProtocolTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance per test, so each test gets its own folder, which Dispose
    ''' deletes again.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "h680test_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' HIDDLL_DIR points the reader library at this folder, where a file named "unplugged"
        ' makes the reader absent, as later tests do.
        Environment.SetEnvironmentVariable("HIDDLL_DIR", dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dir, True)
    End Sub

    Private Function openReader() As H680Communication
        Dim h As New H680Communication("04D8", "F2A1", IntPtr.Zero)
        ' The first device found goes into _deviceManaged before openConnection, which has to
        ' report okReadWrite.
        h._deviceManaged = h.FindTheHid()(0)
        Assert.Equal(HidDLL.ManagementHID.MessageConnection.okReadWrite, h.openConnection())
        Return h
    End Function

    ''' <summary>
    ''' Builds the packet for the command and lets fill set its request data. It then sends the
    ''' packet, reads the reply into the same packet and returns it.
    ''' </summary>
    Private Function exchange(ByVal h As H680Communication, ByVal cmd As MainCommand, Optional ByVal fill As Action(Of Packet) = Nothing) As Packet
        Dim p As Packet = H680Communication.getPacketCommand(cmd)
        If fill IsNot Nothing Then fill(p)
        Assert.Equal(H680Communication.SendPacketMessage.sendOk, h.sendPacket(p))
        Assert.Equal(H680Communication.ReceivePacketMessage.readOk, h.receivePacket(p))
        Return p
    End Function

    <Fact>
    Public Sub SetupRamIsReadBackAcrossFrames()
        Dim h As H680Communication = openReader()
        Dim data(299) As Byte
        For i As Integer = 0 To data.Length - 1
            data(i) = CByte(i Mod 251)
        Next
        ' 237 bytes: command, address, size and data fill three frames and 62 bytes of a fourth.
        exchange(h, MainCommand.writeSetupDataRam, Sub(x) x.setWriteSetupDataRam(50, 287, data))
        Dim res As RemoteResultStatus, back() As Byte = Nothing
        ' Reading 237 bytes from address 50 must return data(50) to data(286): values 50 to 250,
        ' then 0 to 35 once i Mod 251 wraps at index 251.
        Dim p As Packet = exchange(h, MainCommand.readSetupDataRam, Sub(x) x.setReadSetupDataRam(50, 237))
        Assert.Equal(Packet.ReadSetupDataRamResponse.validMessage, p.getReadSetupDataRam(res, back))
        Assert.Equal(data.Skip(50).Take(237).ToArray(), back)
    End Sub

    <Fact>
    Public Sub PacketsAreRefusedWithoutDeviceOrConnection()
        Dim h As New H680Communication("04D8", "F2A1", IntPtr.Zero)
        ' The refusals come in order: with no selected device both directions give
        ' deviceNotSelected, a selected but unopened device gives connectionNotOpen, and a Nothing
        ' packet gives packetNotValid.
        Assert.Equal(H680Communication.SendPacketMessage.deviceNotSelected, h.sendPacket(H680Communication.getPacketCommand(MainCommand.getStatusDisplay)))
        Assert.Equal(H680Communication.ReceivePacketMessage.deviceNotSelected, h.receivePacket(H680Communication.getPacketCommand(MainCommand.getStatusDisplay)))
        h._deviceManaged = h.FindTheHid()(0)
        Assert.Equal(H680Communication.SendPacketMessage.connectionNotOpen, h.sendPacket(H680Communication.getPacketCommand(MainCommand.getStatusDisplay)))
        Assert.Equal(H680Communication.ConnectionMessageState.connectionClosed, h.getConnectionState())
        Assert.Equal(H680Communication.SendPacketMessage.packetNotValid, h.sendPacket(Nothing))

        File.WriteAllText(Path.Combine(dir, "unplugged"), "")
        ' With the reader unplugged, opening fails with faultOpen, the state turns to
        ' connectionError with a message set, and no device is found.
        Assert.Equal(HidDLL.ManagementHID.MessageConnection.faultOpen, h.openConnection())
        Assert.Equal(H680Communication.ConnectionMessageState.connectionError, h.getConnectionState())
        Assert.NotNull(h._getErrorMessage)
        Assert.Empty(h.FindTheHid())
    End Sub

    <Fact>
    Public Sub ReplyForAnotherCommandIsNotValid()
        Dim h As H680Communication = openReader()
        Dim p As Packet = exchange(h, MainCommand.getRealTimeClock)
        Dim res As RemoteResultStatus, row1 As String = Nothing, row2 As String = Nothing
        ' A real-time-clock reply is passed to the parsers of other replies, and each rejects it
        ' as notValidMessage.
        Assert.Equal(Packet.DisplayStatusMessage.notValidMessage, p.getDisplayStatusMessage(row1, row2))
        Assert.Equal(Packet.SetDataTimeClockMessage.notValidMessage, p.getSetDataTimeClockMessage(res))
        ' Un pacchetto già con la risposta non si rimanda, e senza risposte in coda non si legge nulla.
        Assert.Equal(H680Communication.SendPacketMessage.packetNotComplies, h.sendPacket(p))
        Dim q As Packet = H680Communication.getPacketCommand(MainCommand.getStatusDisplay)
        Assert.Equal(H680Communication.ReceivePacketMessage.readError, h.receivePacket(q))
        Assert.Equal(Packet.DisplayStatusMessage.notValidMessage, q.getDisplayStatusMessage(row1, row2))
    End Sub

    <Fact>
    Public Sub AnUnpluggedReaderIsReportedRemoved()
        ' Unlike the other tests, the handle is not zero here, and enableHandler runs before the
        ' reader is unplugged.
        Dim h As New H680Communication("04D8", "F2A1", New IntPtr(1))
        Dim reader As String = h.FindTheHid()(0).devicePathName
        Dim removed As List(Of H680DevInfo) = Nothing
        AddHandler h.myDeviceRemoved, Sub(ByRef hid As List(Of H680DevInfo)) removed = hid
        h.enableHandler()
        File.WriteAllText(Path.Combine(dir, "unplugged"), "")
        Dim limit As DateTime = DateTime.Now.AddSeconds(5)
        ' Windows messages are pumped for up to five seconds while waiting for the removal event.
        While removed Is Nothing AndAlso DateTime.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        ' The event lists exactly one device, the one found before unplugging.
        Assert.Equal(reader, removed.Single().devicePathName)
    End Sub
End Class
