' Wraps each request to the H680 card reader in one function. Each function builds a packet for a
' MainCommand with H680Communication.getPacketCommand and fills its request data with a setter. It
' then sends the packet and receives the reply through the shared h680P connection, and parses the
' reply with the matching getter into a Boolean, a status or data. Most functions first require
' h680P to report connectionOpened and otherwise return False or Nothing. Some features use more
' than one packet in order, as transferDataLog does with readDataLog followed by transferDataLog.
Imports H680Protocol

Module ShareCommunicationDev
    ''' <summary>
    ''' Sends the standAlone command and returns True only when the reply parses as a valid
    ''' StandAloneStatusMessage that carries REMOTE_RESULT_STAND_ALONE_MODE. No connection, an
    ''' invalid reply or any other status all give False.
    ''' </summary>
    Function standAlone() As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.standAlone
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(cmd)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            ' receivePacket is given the same packet p, and the getter afterwards reads the reply
            ' back from p, so this call must come after sendPacket and before any getter on p.
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            ' result is only an output of the getter and means something only when res is
            ' validMessage, which is why the status test is nested inside the validity test.
            Dim res As H680Communication.H680Packet.StandAloneStatusMessage = p.getStandAloneStatusMessage(result)

            If res = H680Communication.H680Packet.StandAloneStatusMessage.validMessage Then
                If result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_STAND_ALONE_MODE Then
                    Return True
                End If
            End If

        End If
        Return False
    End Function

    ''' <summary>
    ''' Sends remoteMode with the two text rows row1 and row2 and returns True only for a valid
    ''' reply reporting REMOTE_RESULT_STOP. It is the only function here that shows
    ''' MessBoxReader.connectionNotValid when the connection is not open, before returning False.
    ''' </summary>
    Function remoteMode(ByRef row1 As String, ByRef row2 As String) As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.remoteMode
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(cmd)
            ' The rows are placed on p before sendPacket, so they travel in the request that is
            ' sent.
            p.setDataMessageRemoteMode(row1, row2)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            Dim res As H680Communication.H680Packet.RemoteModeStatusMessage = p.getRemoteModeStatusMessage(result)
            If res = H680Communication.H680Packet.RemoteModeStatusMessage.validMessage Then
                If result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_STOP Then
                    Return True
                End If
            End If
        Else
            MessBoxReader.connectionNotValid()
        End If
        Return False
    End Function
    ''' <summary>
    ''' Polls the device status with getDeviceStatusData and returns True when the reply is valid
    ''' and its status is either REMOTE_RESULT_READ_ID_OK or REMOTE_RESULT_READ_OK. Of the six
    ''' values the getter fills, only result decides the answer.
    ''' </summary>
    Function isReadCard() As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.getDeviceStatusData
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(cmd)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim stato As HidDataProtocol.StatusStandAlone
            Dim result As HidDataProtocol.RemoteResultStatus
            Dim id As HidDataProtocol.Pn532IdStato
            Dim idErr As HidDataProtocol.Pn532IdError
            Dim cmdPn532 As HidDataProtocol.Pn532Command
            Dim presenceCard As HidDataProtocol.PresenceCard
            Dim res As H680Communication.H680Packet.DeviceStatusData = p.getDeviceStatusData(stato, result, id, cmdPn532, idErr, presenceCard)
            If res = H680Communication.H680Packet.DeviceStatusData.validMessage Then
                ' FASE PRELEVAMENTO DATI DA PACCHETTO RICEVUTO
                If result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_READ_ID_OK Or result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_READ_OK Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Sends the same getDeviceStatusData request as isReadCard but decides on another field: True
    ''' only when presenceCard is CardIsPresent, whatever result holds. Each call makes its own
    ''' round trip, so calling isReadCard and then isCardPresent reads two separate status replies.
    ''' </summary>
    Function isCardPresent() As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.getDeviceStatusData
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(cmd)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim stato As HidDataProtocol.StatusStandAlone
            Dim result As HidDataProtocol.RemoteResultStatus
            Dim id As HidDataProtocol.Pn532IdStato
            Dim idErr As HidDataProtocol.Pn532IdError
            Dim cmdPn532 As HidDataProtocol.Pn532Command
            Dim presenceCard As HidDataProtocol.PresenceCard
            Dim res As H680Communication.H680Packet.DeviceStatusData = p.getDeviceStatusData(stato, result, id, cmdPn532, idErr, presenceCard)
            If res = H680Communication.H680Packet.DeviceStatusData.validMessage Then
                ' FASE PRELEVAMENTO DATI DA PACCHETTO RICEVUTO
                If presenceCard = HidDataProtocol.PresenceCard.CardIsPresent Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns the raw status from the reply. REMOTE_RESULT_STOP also comes back when there is no
    ''' connection or the reply cannot be parsed, so callers cannot tell those cases from a real
    ''' REMOTE_RESULT_STOP reply.
    ''' </summary>
    Function isWriteCard() As HidDataProtocol.RemoteResultStatus
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.getDeviceStatusData
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(cmd)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim stato As HidDataProtocol.StatusStandAlone
            Dim result As HidDataProtocol.RemoteResultStatus
            Dim id As HidDataProtocol.Pn532IdStato
            Dim idErr As HidDataProtocol.Pn532IdError
            Dim cmdPn532 As HidDataProtocol.Pn532Command
            Dim presenceCard As HidDataProtocol.PresenceCard
            Dim res As H680Communication.H680Packet.DeviceStatusData = p.getDeviceStatusData(stato, result, id, cmdPn532, idErr, presenceCard)
            ' Unlike isReadCard and isCardPresent, the status is returned as it came, so the
            ' caller decides which values count as success.
            If res = H680Communication.H680Packet.DeviceStatusData.validMessage Then
                ' FASE PRELEVAMENTO DATI DA PACCHETTO RICEVUTO
                Return result
            End If
        End If
        Return HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_STOP


    End Function
    ''' <summary>
    ''' Sends writeCardSectors with value for the given sector and block, set on p by
    ''' setWriteBlockData before sending. It goes straight to sendPacket without the
    ''' connectionOpened test used by most functions here. True depends only on the reply parsing as
    ''' a valid WriteBlockData.
    ''' </summary>
    Function writeSector(ByVal sector As HidDataProtocol.RangeCardSectors, ByVal blocco As HidDataProtocol.RangeCardBlock, ByRef value() As String) As Boolean
        Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.writeCardSectors
        Dim p As H680Communication.H680Packet
        p = H680Protocol.H680Communication.getPacketCommand(cmd)
        p.setWriteBlockData(sector, blocco, value)
        Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
        Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
        Dim result As HidDataProtocol.RemoteResultStatus
        Dim res As H680Communication.H680Packet.WriteBlockDataResult

        ' getWriteBlockData fills result and res as outputs; only state decides the return value.
        Dim state As H680Communication.H680Packet.WriteBlockData = p.getWriteBlockData(result, res)
        If state = H680Communication.H680Packet.WriteBlockData.validMessage Then
            res = H680Communication.H680Packet.WriteBlockDataResult.successfully
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Returns True whenever the reply parses, whether or not the status is REMOTE_RESULT_READ_OK. Timer
    ''' ClearTimerPresenceCard.reset is always sent with the range.
    ''' </summary>
    Function readSector(ByVal sector1 As HidDataProtocol.RangeCardSectors, ByVal sector2 As HidDataProtocol.RangeCardSectors) As Boolean

        ' Requests the sector range sector1 to sector2 with readCardSectors and, like writeSector,
        ' sends without testing the connection state first.
        Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.readCardSectors
        Dim p As H680Communication.H680Packet
        p = H680Protocol.H680Communication.getPacketCommand(cmd)
        'sector
        p.setCardSectorsData(sector1, sector2, HidDataProtocol.ClearTimerPresenceCard.reset)
        Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
        Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
        Dim result As HidDataProtocol.RemoteResultStatus
        Dim res As H680Communication.H680Packet.CardSectorsData = p.getCardSectorsData(result)

        If res = H680Communication.H680Packet.CardSectorsData.validMessage Then
            If result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_READ_OK Then
                Return True
            Else
                Return True
            End If
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Fetches the content of sectors sector1 to sector2 with downloadCardSectors, again without a
    ''' connection test. The getter is given the same range and fills listArr. The list is returned
    ''' only on a valid reply, otherwise Nothing, so callers must test for Nothing before using it.
    ''' </summary>
    Function downloadSector(ByVal sector1 As HidDataProtocol.RangeCardSectors, ByVal sector2 As HidDataProtocol.RangeCardSectors) As Generic.List(Of Byte())
        Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.downloadCardSectors
        Dim p As H680Communication.H680Packet
        p = H680Protocol.H680Communication.getPacketCommand(cmd)
        'sector
        p.setDownloadCardSectors(sector1, sector2)
        Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
        Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
        Dim result As HidDataProtocol.RemoteResultStatus
        ' listArr is created before parsing so the getter has a list to fill; on an invalid reply
        ' Nothing is returned instead of the list.
        Dim listArr As New Generic.List(Of Byte())
        Dim res As H680Communication.H680Packet.DownloadCardSectors = p.getDownloadCardSectors(sector1, sector2, listArr, result)

        If res = H680Communication.H680Packet.DownloadCardSectors.validMessage Then

            Return listArr
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Sends downloadCardId and returns the UInt32 id as decimal text; for example, an id of 1234
    ''' gives "1234". With no open connection it returns Nothing.
    ''' </summary>
    Function downloadIdKey() As String
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.downloadCardId
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(cmd)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            ' id starts at 0, so if the getter leaves it unset the returned text is "0".
            Dim id As UInt32
            Dim res As H680Communication.H680Packet.DownloadCardId = p.getDownloadCardId(id, result)
            Return id.ToString
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Sends startReadCardId with the presence-timer option timer, placed on p by setStartCardId.
    ''' True when the reply parses as a valid StartCardId, whatever result holds.
    ''' </summary>
    Function startIdReadKey(ByRef timer As HidDataProtocol.ClearTimerPresenceCard) As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.startReadCardId
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(cmd)
            p.setStartCardId(timer)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            Dim st As H680Communication.H680Packet.StartCardId = p.getStartCardId(result)
            If st = H680Communication.H680Packet.StartCardId.validMessage Then
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Cambia la chiave di un settore della card: il lettore si autentica con la chiave utente XOR
    ''' la chiave impianto attuali e scrive le nuove. L'esito si legge poi con isWriteCard.
    ''' </summary>
    Function writeBlockKey(ByVal sector As HidDataProtocol.RangeCardSectors, ByVal oldUserKey As String, ByVal newUserKey As String, ByVal oldFacKey As String, ByVal newFacKey As String) As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.writeBlockKey)
            ' All four keys for the one sector go into a single request, so the old and new pairs
            ' are sent together.
            p.setWriteKeyCard(sector, oldUserKey, newUserKey, oldFacKey, newFacKey)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            Dim succ As H680Communication.H680Packet.WriteBlockDataResult
            ' True means only that the reply parsed as a valid WriteKeyCard; result and succ are
            ' filled but take no part in the return.
            Return p.getWriteKeyCard(result, succ) = H680Communication.H680Packet.WriteKeyCard.validMessage
        End If
        Return False
    End Function

    ''' <summary>
    ''' Da' al lettore la chiave utente con cui leggere e scrivere i settori da startRc a stopRc.
    ''' </summary>
    Function writeUserTempKey(ByVal startRc As HidDataProtocol.RangeCardSectors, ByVal stopRc As HidDataProtocol.RangeCardSectors, ByVal userKey As String) As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.writeUserTempKey)
            ' setWriteUserTempKeyValue is called once per sector in the range, so startRc 2 and
            ' stopRc 4 add userKey three times; with stopRc below startRc the loop does not run
            ' and no key is added.
            For sector As Integer = startRc To stopRc
                p.setWriteUserTempKeyValue(userKey)
            Next
            p.setWriteUserTempKeyRange(startRc, stopRc)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            ' This getter has no status output, so True means only a valid reply.
            Return p.getWriteUserTempKey() = H680Communication.H680Packet.WriteUserTempKey.validMessage
        End If
        Return False
    End Function
    ''' <summary>
    ''' True when the log-info reply parses; count takes the size in bytes of the log file.
    ''' </summary>
    Function startReadDataLog(ByRef count As UInt32) As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.getReadInfoFileLog
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(cmd)
            p.setGetInfoFileLog()
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            ' The return depends only on the reply being valid, not on stateSdCard, so a valid
            ' reply gives True whatever SD state it reports, with count as parsed.
            Dim stateSdCard As H680Protocol.HidDataProtocol.StatusSdCard = HidDataProtocol.StatusSdCard.SD_NO_PRESENCE
            Dim result As H680Communication.H680Packet.ReadInfoFileLogResponse = p.getReadInfoFileLog(stateSdCard, count)

            If result = H680Communication.H680Packet.ReadInfoFileLogResponse.validMessage Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' True only when the reader reports SD_READY. Status starts as SD_NO_PRESENCE, so a reply that
    ''' leaves it unset reads as not ready.
    ''' </summary>
    Public Function isSdCardReady() As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.checkStatusSD
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(cmd)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim status As HidDataProtocol.StatusSdCard = HidDataProtocol.StatusSdCard.SD_NO_PRESENCE
            Dim res As H680Communication.H680Packet.GetStatusSdCardResponse = p.getStatusSdCard(status)
            If res = H680Communication.H680Packet.GetStatusSdCardResponse.validMessage Then
                If status = HidDataProtocol.StatusSdCard.SD_READY Then
                    Return True
                End If
            End If

        End If
        Return False
    End Function

    ''' <summary>
    ''' Sends cleanLogFile and parses the reply with getCleanLogFile, which yields the same
    ''' GetStatusSdCardResponse type as isSdCardReady. True only for a valid reply reporting
    ''' SD_READY.
    ''' </summary>
    Function cleanDataLog() As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim cmd As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.cleanLogFile
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(cmd)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            ' Status starts as a value other than SD_READY, so a reply that leaves it unset
            ' gives False.
            Dim status As HidDataProtocol.StatusSdCard = HidDataProtocol.StatusSdCard.SD_NO_PRESENCE
            Dim res As H680Communication.H680Packet.GetStatusSdCardResponse = p.getCleanLogFile(status)
            If res = H680Communication.H680Packet.GetStatusSdCardResponse.validMessage Then
                If status = HidDataProtocol.StatusSdCard.SD_READY Then
                    Return True
                End If
            End If

        End If
        Return False
    End Function

    ''' <summary>
    ''' Scarica len byte del log da posStart: readDataLog prepara il blocco, transferDataLog lo
    ''' trasferisce. Nothing quando non c'e' connessione o la risposta non e' valida.
    ''' </summary>
    Function transferDataLog(ByVal posStart As UInt32, ByVal len As Byte) As Char()
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.readDataLog)
            ' len is a Byte, so each request covers at most 255 bytes from posStart.
            p.setReadDataLogger(posStart, len)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            ' p is replaced by a new transferDataLog packet, so the readDataLog reply is not
            ' parsed and only this second reply supplies status and dataLog.
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.transferDataLog)
            sendMess = h680P.sendPacket(p)
            receiveMess = h680P.receivePacket(p)
            Dim status As HidDataProtocol.StatusSdCard = HidDataProtocol.StatusSdCard.SD_NO_PRESENCE
            ' dataLog starts as Nothing and is returned only for a valid reply with SD_READY, so
            ' every failure reaches the caller as Nothing.
            Dim dataLog() As Char = Nothing
            If p.getTransferDataLog(status, dataLog) = H680Communication.H680Packet.TransferDataLogResponse.validMessage Then
                If status = HidDataProtocol.StatusSdCard.SD_READY Then
                    Return dataLog
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Scrive nella RAM di setup del lettore i byte di value da inizio a fine (escluso).
    ''' </summary>
    Function writeSetupDataRam(ByVal inizio As UInt16, ByVal fine As UInt16, ByRef value() As Byte) As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.writeSetupDataRam)
            p.setWriteSetupDataRam(inizio, fine, value)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            ' A valid reply alone is not enough: True needs REMOTE_RESULT_WRITE_OK, and a valid
            ' reply with any other status returns False.
            If p.getWriteSetupDataRam(result) = H680Communication.H680Packet.WriteSetupDataRamResponse.validMessage Then
                Return result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_WRITE_OK
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Legge len byte (al piu' 248) della RAM di setup da inizio; Nothing se la risposta non e' valida.
    ''' </summary>
    Function readSetupDataRam(ByVal inizio As UInt16, ByVal len As UInt16) As Byte()
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.readSetupDataRam)
            p.setReadSetupDataRam(inizio, len)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            Dim data() As Byte = Nothing
            ' data stays Nothing until the getter fills it; result is filled, but only the parse
            ' outcome decides whether data is returned.
            If p.getReadSetupDataRam(result, data) = H680Communication.H680Packet.ReadSetupDataRamResponse.validMessage Then
                Return data
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Salva nella flash del lettore il setup che ha nella RAM.
    ''' </summary>
    Function saveSetupFlash() As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.saveSetupFlash)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            ' Same success rule as writeSetupDataRam: a valid reply that also reports
            ' REMOTE_RESULT_WRITE_OK.
            If p.getSaveSetupFlash(result) = H680Communication.H680Packet.SaveSetupFlashResponse.validMessage Then
                Return result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_WRITE_OK
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Imposta l'orologio del lettore.
    ''' </summary>
    Function setRealTimeClock(ByVal clock As DateTime) As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.setRealTimeClock)
            p.setDataTimeClock(clock)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            ' Unlike saveSetupFlash, success here is only a valid reply; result is not compared.
            Return p.getSetDataTimeClockMessage(result) = H680Communication.H680Packet.SetDataTimeClockMessage.validMessage
        End If
        Return False
    End Function

    ''' <summary>
    ''' Legge in clock l'orologio del lettore.
    ''' </summary>
    Function getRealTimeClock(ByRef clock As DateTime) As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.getRealTimeClock)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            ' clock is written by the getter; when the connection is not open it keeps the
            ' caller's value, so it should be used only after a True return.
            Return p.getGetDataTimeClockMessage(clock, result) = H680Communication.H680Packet.GetDataTimeClockMessage.validMessage
        End If
        Return False
    End Function

    ''' <summary>
    ''' Invia al lettore i byte di value da inizio a fine (escluso), all'indirizzo inizio.
    ''' </summary>
    Function sendFirmware(ByVal inizio As UInt32, ByVal fine As UInt32, ByRef value() As Byte) As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.sendFirmware)
            ' inizio and fine are UInt32 here, so they can go above 65535, unlike the UInt16
            ' bounds of writeSetupDataRam; the leading 0 is passed unchanged.
            p.setUpdateFirmware(0, inizio, fine, value)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            ' True needs both a valid reply and REMOTE_RESULT_WRITE_OK, as in writeSetupDataRam.
            If p.getStatusSendFirmware(result) = H680Communication.H680Packet.GetStatusSendFirmwareResponse.validMessage Then
                Return result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_WRITE_OK
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Chiede al lettore di installare il firmware ricevuto.
    ''' </summary>
    Function startUpdate() As Boolean
        If h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim p As H680Communication.H680Packet
            p = H680Protocol.H680Communication.getPacketCommand(HidDataProtocol.MainCommand.startUpdate)
            Dim sendMess As H680Communication.SendPacketMessage = h680P.sendPacket(p)
            Dim receiveMess As H680Communication.ReceivePacketMessage = h680P.receivePacket(p)
            Dim result As HidDataProtocol.RemoteResultStatus
            ' Same success rule as sendFirmware: a valid reply that reports
            ' REMOTE_RESULT_WRITE_OK.
            If p.getStatusStartUpdate(result) = H680Communication.H680Packet.GetStatusStartUpdateResponse.validMessage Then
                Return result = HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_WRITE_OK
            End If
        End If
        Return False
    End Function
End Module
