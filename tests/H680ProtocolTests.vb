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
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "h680test_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("HIDDLL_DIR", dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dir, True)
    End Sub

    Private Sub presentCard(ByVal id As String)
        File.WriteAllText(Path.Combine(dir, "card"), id)
    End Sub

    Private Function openReader() As H680Communication
        Dim h As New H680Communication("04D8", "F2A1", IntPtr.Zero)
        h._deviceManaged = h.FindTheHid()(0)
        Assert.Equal(HidDLL.ManagementHID.MessageConnection.okReadWrite, h.openConnection())
        Return h
    End Function

    Private Function exchange(ByVal h As H680Communication, ByVal cmd As MainCommand, Optional ByVal fill As Action(Of Packet) = Nothing) As Packet
        Dim p As Packet = H680Communication.getPacketCommand(cmd)
        If fill IsNot Nothing Then fill(p)
        Assert.Equal(H680Communication.SendPacketMessage.sendOk, h.sendPacket(p))
        Assert.Equal(H680Communication.ReceivePacketMessage.readOk, h.receivePacket(p))
        Return p
    End Function

    Private Function newSetup() As ManDataSetup
        ' ManDataSetup makes ./RfidMap: keep it in the test folder.
        Dim cur As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = dir
        Try
            Return New ManDataSetup()
        Finally
            Environment.CurrentDirectory = cur
        End Try
    End Function

    <Fact>
    Public Sub SetupSentToReaderGivesItsIdsWhenFound()
        Dim setup As ManDataSetup = newSetup()
        setup.writeSetup(New MessageSetup(SetupCommand.id_reader, ChrW(1) & ChrW(2)))
        setup.writeSetup(New MessageSetup(SetupCommand.id_plant, ChrW(0) & ChrW(0) & ChrW(1) & ChrW(0)))
        Dim image() As Byte = setup.readAllDataSetup().dataValueBytes
        Assert.Equal(setup.lengthDataSetup(), image.Length)

        Dim h As H680Communication = openReader()
        For start As Integer = 0 To image.Length - 1 Step 200
            Dim p As Packet = exchange(h, MainCommand.writeSetupDataRam, Sub(x) x.setWriteSetupDataRam(start, Math.Min(start + 200, image.Length), image))
            Dim res As RemoteResultStatus
            Assert.Equal(Packet.WriteSetupDataRamResponse.validMessage, p.getWriteSetupDataRam(res))
            Assert.Equal(RemoteResultStatus.REMOTE_RESULT_WRITE_OK, res)
        Next
        exchange(h, MainCommand.saveSetupFlash)
        h.closeConnection()

        Dim found As List(Of H680DevInfo) = h.FindTheHid()
        Assert.Equal(1, found.Count)
        Assert.Equal(258US, found(0).idReader)
        Assert.Equal(256UI, found(0).idPlant)
        Assert.True(found(0)._firstTime)
        Assert.Equal(65, found(0).deviceCapabilities(HidDLL.HidDeviceCapabilites.writeDataSize))
    End Sub

    <Fact>
    Public Sub CardSectorWrittenIsReadBack()
        presentCard("1A2B3C4D")
        Dim h As H680Communication = openReader()
        exchange(h, MainCommand.remoteMode, Sub(x) x.setDataMessageRemoteMode("Scrittura", "card"))
        Dim sector0(47) As Byte
        Dim card As New FormatCard0001(sector0, Nothing)
        card.setDataCredit(1000)
        Dim block1 As String = card.getDataSector(RangeCardSectors.Sector_0, RangeCardBlock.Block_1)

        Dim res As RemoteResultStatus, succ As Packet.WriteBlockDataResult
        Dim w As Packet = exchange(h, MainCommand.writeCardSectors, Sub(x) x.setWriteBlockData(RangeCardSectors.Sector_0, RangeCardBlock.Block_1, {block1}))
        Assert.Equal(Packet.WriteBlockData.validMessage, w.getWriteBlockData(res, succ))
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_WRITE_OK, res)
        Assert.Equal(Packet.WriteBlockDataResult.successfully, succ)

        Dim r As Packet = exchange(h, MainCommand.readCardSectors, Sub(x) x.setCardSectorsData(RangeCardSectors.Sector_0, RangeCardSectors.Sector_1, ClearTimerPresenceCard.reset))
        Assert.Equal(Packet.CardSectorsData.validMessage, r.getCardSectorsData(res))
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_READ_OK, res)
        Dim sectors As New List(Of Byte())
        Dim d As Packet = exchange(h, MainCommand.downloadCardSectors, Sub(x) x.setDownloadCardSectors(RangeCardSectors.Sector_0, RangeCardSectors.Sector_2))
        Assert.Equal(Packet.DownloadCardSectors.validMessage, d.getDownloadCardSectors(RangeCardSectors.Sector_0, RangeCardSectors.Sector_2, sectors, res))
        Assert.Equal(2, sectors.Count)
        Dim readBack As New FormatCard0001(sectors(0), sectors(1))
        Assert.Equal(&H1A2B3C4DUI, readBack.getIdCard())
        Assert.Equal(1000UI, readBack.getDataCredit())
    End Sub

    <Fact>
    Public Sub CardIdIsReadWhenCardIsPresented()
        Dim h As H680Communication = openReader()
        exchange(h, MainCommand.remoteMode, Sub(x) x.setDataMessageRemoteMode("Attesa lettura", "card"))
        Dim res As RemoteResultStatus
        exchange(h, MainCommand.startReadCardId, Sub(x) x.setStartCardId(ClearTimerPresenceCard.notReset)).getStartCardId(res)
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_START_READ_ID, res)

        Dim ssa As StatusStandAlone, st As Pn532IdStato, c As Pn532Command, er As Pn532IdError, card As PresenceCard
        exchange(h, MainCommand.getDeviceStatusData).getDeviceStatusData(ssa, res, st, c, er, card)
        Assert.Equal(PresenceCard.CardNotPresent, card)
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_START_READ_ID, res)

        presentCard("00C0FFEE")
        exchange(h, MainCommand.getDeviceStatusData).getDeviceStatusData(ssa, res, st, c, er, card)
        Assert.Equal(PresenceCard.CardIsPresent, card)
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_READ_ID_OK, res)
        Dim id As UInt32
        Assert.Equal(Packet.DownloadCardId.validMessage, exchange(h, MainCommand.downloadCardId).getDownloadCardId(id, res))
        Assert.Equal(&HC0FFEEUI, id)
    End Sub

    <Fact>
    Public Sub RemoteModeShowsTwoRowsUntilStandAlone()
        Dim h As H680Communication = openReader()
        Dim res As RemoteResultStatus, row1 As String = Nothing, row2 As String = Nothing
        Assert.Equal(Packet.RemoteModeStatusMessage.validMessage, exchange(h, MainCommand.remoteMode, Sub(x) x.setDataMessageRemoteMode("Riga uno", "Riga due")).getRemoteModeStatusMessage(res))
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_STOP, res)
        Assert.Equal(Packet.DisplayStatusMessage.validMessage, exchange(h, MainCommand.getStatusDisplay).getDisplayStatusMessage(row1, row2))
        Assert.Equal("Riga uno", row1.Trim())
        Assert.Equal("Riga due", row2.Trim())

        Assert.Equal(Packet.StandAloneStatusMessage.validMessage, exchange(h, MainCommand.standAlone).getStandAloneStatusMessage(res))
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_STAND_ALONE_MODE, res)
        exchange(h, MainCommand.getStatusDisplay).getDisplayStatusMessage(row1, row2)
        Assert.NotEqual("Riga uno", row1.Trim())
    End Sub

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
        Dim p As Packet = exchange(h, MainCommand.readSetupDataRam, Sub(x) x.setReadSetupDataRam(50, 237))
        Assert.Equal(Packet.ReadSetupDataRamResponse.validMessage, p.getReadSetupDataRam(res, back))
        Assert.Equal(data.Skip(50).Take(237).ToArray(), back)
    End Sub

    <Fact>
    Public Sub CardKeyChangesOnlyWithTheOldKey()
        presentCard("0000ABCD")
        Dim h As H680Communication = openReader()
        exchange(h, MainCommand.remoteMode, Sub(x) x.setDataMessageRemoteMode("Chiavi", ""))
        Dim res As RemoteResultStatus, succ As Packet.WriteBlockDataResult
        Dim fac As String = "FFFFFFFFFFFF", user As String = "A1B2C3D4E5F6"
        exchange(h, MainCommand.writeBlockKey, Sub(x) x.setWriteKeyCard(RangeCardSectors.Sector_2, fac, user, fac, fac)).getWriteKeyCard(res, succ)
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_WRITE_OK, res)
        exchange(h, MainCommand.writeBlockKey, Sub(x) x.setWriteKeyCard(RangeCardSectors.Sector_2, fac, fac, fac, fac)).getWriteKeyCard(res, succ)
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_ERROR_AUTH, res)
        exchange(h, MainCommand.writeBlockKey, Sub(x) x.setWriteKeyCard(RangeCardSectors.Sector_2, user, fac, fac, fac)).getWriteKeyCard(res, succ)
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_WRITE_OK, res)
    End Sub

    <Fact>
    Public Sub ClockSetIsReadBack()
        Dim h As H680Communication = openReader()
        Dim res As RemoteResultStatus, clock As Date
        Dim sent As New DateTime(2024, 3, 5, 14, 30, 45)
        Assert.Equal(Packet.SetDataTimeClockMessage.validMessage, exchange(h, MainCommand.setRealTimeClock, Sub(x) x.setDataTimeClock(sent)).getSetDataTimeClockMessage(res))
        Assert.Equal(Packet.GetDataTimeClockMessage.validMessage, exchange(h, MainCommand.getRealTimeClock).getGetDataTimeClockMessage(clock, res))
        Assert.InRange((clock - sent).TotalSeconds, 0, 2)
    End Sub

    <Fact>
    Public Sub FirmwareReleaseIsReadThroughTheSetupTable()
        Dim h As H680Communication = openReader()
        Dim res As RemoteResultStatus, release(0) As Char
        Assert.Equal(Packet.ReleaseFirmware.validMessage, exchange(h, MainCommand.releaseFirmware).getReleaseFirmware(res, release))
        Dim setup As ManDataSetup = newSetup()
        Assert.NotNull(setup.writeSetup(New MessageSetup(SetupCommand.Release.loadTableInfoDevice, New String(release))))
        Assert.Equal("1", setup.readSetup(New MessageSetup(SetupCommand.Release.releaseDeviceFirmwareMajor)).dataValueStringAsciiTable)
        Assert.Equal("FW 1.00", setup.readSetup(New MessageSetup(SetupCommand.Release.releaseDeviceTxTFirmware)).dataValueString.Trim())

        ' Dopo l'aggiornamento del firmware il lettore riparte con la release successiva.
        Dim image(99) As Byte
        exchange(h, MainCommand.sendFirmware, Sub(x) x.setUpdateFirmware(&H8000UI, 0, 100, image)).getStatusSendFirmware(res)
        Assert.Equal(RemoteResultStatus.REMOTE_RESULT_WRITE_OK, res)
        Assert.Equal(Packet.GetStatusStartUpdateResponse.validMessage, exchange(h, MainCommand.startUpdate).getStatusStartUpdate(res))
        exchange(h, MainCommand.releaseFirmware).getReleaseFirmware(res, release)
        setup.writeSetup(New MessageSetup(SetupCommand.Release.loadTableInfoDevice, New String(release)))
        Assert.Equal("1", setup.readSetup(New MessageSetup(SetupCommand.Release.releaseDeviceFirmwareMinor)).dataValueStringAsciiTable)
    End Sub

    <Fact>
    Public Sub SdLogIsReadAndCleaned()
        presentCard("11223344")
        Dim h As H680Communication = openReader()
        Dim sd As StatusSdCard, size As UInt32
        exchange(h, MainCommand.standAlone)
        Assert.Equal(Packet.GetStatusSdCardResponse.validMessage, exchange(h, MainCommand.checkStatusSD).getStatusSdCard(sd))
        Assert.Equal(StatusSdCard.SD_READY, sd)
        Assert.Equal(Packet.ReadInfoFileLogResponse.validMessage, exchange(h, MainCommand.getReadInfoFileLog, Sub(x) x.setGetInfoFileLog()).getReadInfoFileLog(sd, size))
        Assert.True(size > 0)
        Dim line() As Char = Nothing
        Assert.Equal(Packet.TransferDataLogResponse.validMessage, exchange(h, MainCommand.transferDataLog, Sub(x) x.setReadDataLogger(0, 200)).getTransferDataLog(sd, line))
        Assert.Contains("11223344", New String(line))

        Assert.Equal(Packet.CleanLogFileResponse.validMessage, exchange(h, MainCommand.cleanLogFile).getCleanLogFile(sd))
        exchange(h, MainCommand.getReadInfoFileLog, Sub(x) x.setGetInfoFileLog()).getReadInfoFileLog(sd, size)
        Assert.Equal(0UI, size)
    End Sub

    <Fact>
    Public Sub SetupFieldWrittenIsReadBack()
        Dim setup As ManDataSetup = newSetup()
        Dim key As String = SetupCommand.text_messages(0)
        Dim w As MessageSetup = setup.writeSetup(New MessageSetup(key, "Ingresso spento"))
        Assert.Equal(SetupCommand.DefinitionType.stringType, w.typeData)
        Assert.Equal("Ingresso spento", setup.readSetup(New MessageSetup(key)).dataValueString)
        Assert.Equal(SetupCommand.DefinitionType.shortTyte, setup.getDataType(SetupCommand.Rules.dataRule(SetupCommand.Rules.RulesPosition._3, SetupCommand.Rules.FieldValues.units_cost)).typeData)
        Assert.Null(setup.writeSetup(New MessageSetup("no_such_key", "x")))
        Assert.Null(setup.getDataType("no_such_key"))
    End Sub

    <Fact>
    Public Sub PacketsAreRefusedWithoutDeviceOrConnection()
        Dim h As New H680Communication("04D8", "F2A1", IntPtr.Zero)
        Assert.Equal(H680Communication.SendPacketMessage.deviceNotSelected, h.sendPacket(H680Communication.getPacketCommand(MainCommand.getStatusDisplay)))
        Assert.Equal(H680Communication.ReceivePacketMessage.deviceNotSelected, h.receivePacket(H680Communication.getPacketCommand(MainCommand.getStatusDisplay)))
        h._deviceManaged = h.FindTheHid()(0)
        Assert.Equal(H680Communication.SendPacketMessage.connectionNotOpen, h.sendPacket(H680Communication.getPacketCommand(MainCommand.getStatusDisplay)))
        Assert.Equal(H680Communication.ConnectionMessageState.connectionClosed, h.getConnectionState())
        Assert.Equal(H680Communication.SendPacketMessage.packetNotValid, h.sendPacket(Nothing))

        File.WriteAllText(Path.Combine(dir, "unplugged"), "")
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
        Assert.Equal(Packet.DisplayStatusMessage.notValidMessage, p.getDisplayStatusMessage(row1, row2))
        Assert.Equal(Packet.SetDataTimeClockMessage.notValidMessage, p.getSetDataTimeClockMessage(res))
        ' Un pacchetto già con la risposta non si rimanda, e senza risposte in coda non si legge nulla.
        Assert.Equal(H680Communication.SendPacketMessage.packetNotComplies, h.sendPacket(p))
        Dim q As Packet = H680Communication.getPacketCommand(MainCommand.getStatusDisplay)
        h.receivePacket(q)
        Assert.Equal(Packet.DisplayStatusMessage.notValidMessage, q.getDisplayStatusMessage(row1, row2))
    End Sub
End Class
