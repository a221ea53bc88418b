' Talks to a family of HID readers. H680Communication extends ManagementHID with packet send and
' receive, and with discovery that asks each found device for its plant and work ids. The nested
' H680Packet builds request payloads and decodes replies. A caller gets a packet from
' getPacketCommand and fills it with a set method. It then calls sendPacket and receivePacket on
' an open connection and reads the reply with the get method that matches the command. sendPacket
' splits the buffer into frames with a four-byte header, and receivePacket joins reply frames back
' into the same buffer, where most decoders read byte 2 as a status. Base attach and remove events
' become H680DevInfo lists only between enableHandler and disableHandler.
Option Explicit On

Imports HidDLL
Imports HidDataProtocol
Imports DataUtility

Public Class H680Communication
    Inherits ManagementHID
    ''' <summary>
    ''' Last exception seen. It is copied from the base _exception after each open or close, and set
    ''' when sendPacket or receivePacket catch one. A later success does not clear it. It is read
    ''' through _getErrorMessage.
    ''' </summary>
    Dim exception As Exception


#Region "Media Event"
    ''' <summary>
    ''' Raised by the attach handler with the devices that answered the id query; the list can be
    ''' empty.
    ''' </summary>
    Public Event myDeviceAttached(ByRef hid As List(Of H680DevInfo))
    Public Event myDeviceRemoved(ByRef hid As List(Of H680DevInfo))
    ''' <summary>
    ''' True while the two base-event handlers are attached. enableHandler and disableHandler test
    ''' it, so each handler is added at most once and removed only when it was added.
    ''' </summary>
    Private enDisEvents As Boolean = False

#End Region

    ''' <summary>
    ''' Results of sendPacket, in the order its checks run: Nothing, a packet already filled by a
    ''' reply, no device, closed connection, then write failure or success.
    ''' </summary>
    Enum SendPacketMessage As Integer
        packetNotValid = 0
        packetNotComplies
        deviceNotSelected
        connectionNotOpen
        sendError
        sendOk
    End Enum

    ''' <summary>
    ''' Results of receivePacket. readError covers both a faultRead from the device and any
    ''' exception thrown while reading or joining frames.
    ''' </summary>
    Enum ReceivePacketMessage As Integer
        packetNotValid = 0
        deviceNotSelected
        connectionNotOpen
        readError
        readOk
    End Enum

    Enum ConnectionMessageState As Integer
        connectionOpened = 0
        connectionClosed
        connectionError
    End Enum


    ''' <summary>
    ''' Written into bytes 0 and 1 of every packet header: the report id and the packet mode.
    ''' </summary>
    Private Const idReport As Byte = 0
    Private Const idPacketMode As Byte = 1


    ''' <summary>
    ''' Passes vendor id, product id and handle to ManagementHID. The attach and remove handlers
    ''' stay detached until enableHandler is called.
    ''' </summary>
    Public Sub New(ByVal myVendID As String, ByVal myProdID As String, ByVal handle As IntPtr)
        MyBase.New(myVendID, myProdID, handle)
        enDisEvents = False
    End Sub


    ''' <summary>
    ''' Outside this assembly, packets are created only here, since H680Packet's constructor is
    ''' Protected Friend. The new packet holds just its six-byte header, plus two extra bytes on
    ''' writeUserTempKey.
    ''' </summary>
    Public Shared Function getPacketCommand(ByRef type As MainCommand) As H680Packet
        Return New H680Packet(type)
    End Function

    ''' <summary>
    ''' Copies the base class's _exception into exception after each attempt, whether it succeeded
    ''' or not.
    ''' </summary>
    Overloads Function openConnection() As HidDLL.ManagementHID.MessageConnection
        Dim msgOpen As MessageConnection = MyBase.openConnection()
        exception = _exception
        Return msgOpen
    End Function

    Overloads Function closeConnection() As HidDLL.ManagementHID.MessageConnection
        Dim msgClose As MessageConnection = MyBase.closeConnection()
        exception = _exception
        Return msgClose
    End Function


    ''' <summary>
    ''' Lists the attached readers that answer a getWorkIdReader query. Each device from the base
    ''' search is made the managed device in turn, then opened, queried and closed. A device that
    ''' does not open with okReadWrite, or gives no matching reply, is left out. _rfidManaged is not
    ''' restored, so afterwards it points at the last device in the base list.
    ''' </summary>
    Public Function FindTheHid() As List(Of H680DevInfo)

        Dim myDeviceDetected As List(Of DeviceInfo) = MyBase.FindTheHid()


        Dim deviceDetected As New List(Of H680DevInfo)

        For Each hid As DeviceInfo In myDeviceDetected

            Dim idrom As UInt32
            Dim infoID As UInt16
            ' Each device is selected as the managed one before its connection is opened and
            ' queried.
            _rfidManaged = hid

            Dim pe As H680Packet
            Dim res As ReceivePacketMessage
            Dim trs As SendPacketMessage


            If MyBase.openConnection() = MessageConnection.okReadWrite Then

                pe = getPacketCommand(MainCommand.getWorkIdReader)
                ' trs and res are not tested. Whether the device is listed rests only on
                ' getSectWorkIdPlant's command check over what the packet holds.
                trs = sendPacket(pe)
                res = receivePacket(pe)


                ' idrom receives the four-byte plant id from reply bytes 4 to 7, and infoID the
                ' two-byte work id from bytes 2 and 3.
                If pe.getSectWorkIdPlant(idrom, infoID) = H680Packet.SectWorkIdPlantResponse.validMessage Then
                    deviceDetected.Add(New H680DevInfo(hid, idrom, infoID))
                End If

                MyBase.closeConnection()

            End If

        Next

        Return deviceDetected
    End Function

    ''' <summary>
    ''' Calling it again while attached returns at once, so base events never reach a handler twice.
    ''' </summary>
    Public Sub enableHandler()

        If enDisEvents = True Then
            Exit Sub
        End If

        AddHandler MyBase.myDeviceAttached, AddressOf H680Communication_myDeviceAttached
        AddHandler MyBase.myDeviceRemoved, AddressOf H680Communication_myDeviceRemoved
        enDisEvents = True
    End Sub

    ''' <summary>
    ''' Returns at once when nothing is attached. Otherwise it detaches both handlers, so base
    ''' events stop producing H680 events.
    ''' </summary>
    Public Sub disableHandler()
        If enDisEvents = False Then
            Exit Sub
        End If

        RemoveHandler MyBase.myDeviceAttached, AddressOf H680Communication_myDeviceAttached
        RemoveHandler MyBase.myDeviceRemoved, AddressOf H680Communication_myDeviceRemoved

        enDisEvents = False
    End Sub

    ''' <summary>
    ''' Turns the base list into reader entries by querying each device. A device that cannot be
    ''' opened or does not answer is left out, so the raised list can be shorter than the one
    ''' received, or empty. A reader already managed stays managed, and open if it was.
    ''' </summary>
    Private Sub H680Communication_myDeviceAttached(ByRef hid As List(Of DeviceInfo))


        Dim deviceDetected As New List(Of H680DevInfo)
        ' The loop below selects each new device in turn, so the current selection and open state
        ' are saved here and restored after it. If nothing was managed before, _rfidManaged is
        ' left on the last device queried.
        Dim managed As DeviceInfo = _rfidManaged
        Dim wasOpen As Boolean = (getConnectionState() = ConnectionMessageState.connectionOpened)

        For Each hidDet As DeviceInfo In hid

            Dim idrom As UInt32
            Dim infoID As UInt16
            _rfidManaged = hidDet

            Dim pe As H680Packet
            Dim res As ReceivePacketMessage
            Dim trs As SendPacketMessage


            If MyBase.openConnection() = MessageConnection.okReadWrite Then

                pe = getPacketCommand(MainCommand.getWorkIdReader)
                trs = sendPacket(pe)
                res = receivePacket(pe)


                If pe.getSectWorkIdPlant(idrom, infoID) = H680Packet.SectWorkIdPlantResponse.validMessage Then
                    deviceDetected.Add(New H680DevInfo(hidDet, idrom, infoID))
                End If

                MyBase.closeConnection()

            End If
        Next

        If managed IsNot Nothing Then _rfidManaged = managed
        ' Each query above ends with closeConnection, so a connection that was open on entry is
        ' reopened here on the restored device.
        If wasOpen Then MyBase.openConnection()

        RaiseEvent myDeviceAttached(deviceDetected)

    End Sub

    ''' <summary>
    ''' Same query as on attach. A removed device that no longer opens is reported without its ids
    ''' (0); one that still opens is reported only if it answers. A reader already managed stays
    ''' managed, and open if it was.
    ''' </summary>
    Private Sub H680Communication_myDeviceRemoved(ByRef hid As List(Of DeviceInfo))

        Dim deviceDetected As New List(Of H680DevInfo)
        ' Selection and open state are saved and restored around the loop, as in the attach
        ' handler.
        Dim managed As DeviceInfo = _rfidManaged
        Dim wasOpen As Boolean = (getConnectionState() = ConnectionMessageState.connectionOpened)

        For Each hidDet As DeviceInfo In hid

            Dim idrom As UInt32
            Dim infoID As UInt16
            _rfidManaged = hidDet

            Dim pe As H680Packet
            Dim res As ReceivePacketMessage
            Dim trs As SendPacketMessage


            If MyBase.openConnection() = MessageConnection.okReadWrite Then

                pe = getPacketCommand(MainCommand.getWorkIdReader)
                trs = sendPacket(pe)
                res = receivePacket(pe)


                If pe.getSectWorkIdPlant(idrom, infoID) = H680Packet.SectWorkIdPlantResponse.validMessage Then
                    deviceDetected.Add(New H680DevInfo(hidDet, idrom, infoID))
                End If

                MyBase.closeConnection()

            Else
                deviceDetected.Add(New H680DevInfo(hidDet, 0, 0))
            End If
        Next

        If managed IsNot Nothing Then _rfidManaged = managed
        If wasOpen Then MyBase.openConnection()

        RaiseEvent myDeviceRemoved(deviceDetected)


    End Sub

    ''' <summary>
    ''' Returns the base state as ConnectionMessageState. sendPacket and receivePacket refuse only
    ''' on connectionClosed, so connectionError does not stop them.
    ''' </summary>
    Overloads Function getConnectionState() As ConnectionMessageState
        Return MyBase.getConnectionState()
    End Function


    ''' <summary>
    ''' Splits the packet into frames with startDataToSend and writes them in order. A packet whose
    ''' answer is nonzero has already been filled by receivePacket and is refused. So a packet can
    ''' be sent only until a reply has been loaded into it.
    ''' </summary>
    Public Overloads Function sendPacket(ByRef packet As H680Packet) As SendPacketMessage
        If packet Is Nothing Then
            Return SendPacketMessage.packetNotValid
        End If

        If packet.answer <> 0 Then
            Return SendPacketMessage.packetNotComplies
        End If

        If rfidManaged Is Nothing Then
            Return SendPacketMessage.deviceNotSelected
        End If

        If getConnectionState() = ConnectionMessageState.connectionClosed Then
            Return SendPacketMessage.connectionNotOpen
        End If

        Try
            ' writeDataSize is the full frame length given to startDataToSend. For example, 65
            ' gives frames of 65 bytes, each carrying up to 60 payload bytes.
            Dim lenBufferOut As Integer = rfidManaged.deviceCapabilities(HidDeviceCapabilites.writeDataSize)

            Dim listHidPacket As List(Of Byte()) = packet.startDataToSend(lenBufferOut)

            If listHidPacket IsNot Nothing Then
                ' Writing stops at the first faultWrite, so the frames before it have already gone
                ' out. Only faultWrite counts as a failure.
                For Each dataOut() As Byte In listHidPacket.ToArray
                    If writeData(dataOut) = MessageConnection.faultWrite Then
                        Return SendPacketMessage.sendError
                    End If
                Next
            End If

            Return SendPacketMessage.sendOk

        Catch ex As Exception
            exception = ex
            Return SendPacketMessage.sendError
        End Try

    End Function

    ''' <summary>
    ''' Reads frames of the device's read size until the last frame arrives. It then hands them to
    ''' startDataToReceive, which rebuilds the packet buffer and marks the packet as answered.
    ''' </summary>
    Public Overloads Function receivePacket(ByRef packet As H680Packet) As ReceivePacketMessage
        If packet Is Nothing Then
            Return ReceivePacketMessage.packetNotValid
        End If

        If rfidManaged Is Nothing Then
            Return ReceivePacketMessage.deviceNotSelected
        End If

        If getConnectionState() = ConnectionMessageState.connectionClosed Then
            Return ReceivePacketMessage.connectionNotOpen
        End If

        Dim datas As New List(Of Byte())
        Dim res As MessageConnection

        Try
            If rfidManaged Is Nothing Then
                Return ReceivePacketMessage.deviceNotSelected
            End If


            ' dataIn gets readDataSize bytes, the same length later given to startDataToReceive as
            ' the frame size.
            Dim dim1 As Integer = rfidManaged.deviceCapabilities(HidDeviceCapabilites.readDataSize) - 1


            Dim dataIn(0 To dim1) As Byte
            res = MessageConnection.okReadWrite

            ' Reads until a frame's index (byte 2) reaches its count (byte 3) or a read fails.
            ' A failed read leaves the packet unanswered.
            Do
                res = Me.readData(dataIn)

                If res = MessageConnection.okRead Then
                    ' dataIn is reused by every read, so each stored frame is a copy.
                    datas.Add(dataIn.Clone)
                End If

            Loop While (dataIn(2) < dataIn(3) And res <> MessageConnection.faultRead)

            If res = MessageConnection.faultRead Then
                Return ReceivePacketMessage.readError
            End If

            ' Frames are joined in the order they were read; the index in byte 2 is not used to
            ' reorder them.
            packet.startDataToReceive(rfidManaged.deviceCapabilities(HidDeviceCapabilites.readDataSize), datas)

            Return ReceivePacketMessage.readOk
        Catch ex As Exception
            exception = ex
            Return ReceivePacketMessage.readError
        End Try

    End Function

    ''' <summary>
    ''' Gets or sets _rfidManaged directly, the same field the discovery loops overwrite. No
    ''' connection is opened or closed.
    ''' </summary>
    Public Property _deviceManaged As DeviceInfo
        Get
            Return _rfidManaged
        End Get
        Set(ByVal value As DeviceInfo)
            _rfidManaged = value
        End Set
    End Property

    Public ReadOnly Property _getErrorMessage As Exception
        Get
            Return exception
        End Get
    End Property

    ''' <summary>
    ''' Holds one request or reply in dataBuffer. Before sending, it is the six-byte header, with
    ''' bytes 4 and 5 carrying the command, followed by what a set method appended. After
    ''' receivePacket, it is the joined reply payload, so the command sits at bytes 0 and 1 and the
    ''' get methods read from byte 2 on. Each get method first checks the command and returns
    ''' notValidMessage, leaving its outputs unset, when it differs.
    ''' </summary>
    Public Class H680Packet
#Region "DataTypePacketReceive"

        ''' <summary>
        ''' Each get method returns its own two-valued enum. validMessage only means the reply's
        ''' command bytes matched, not that the device reported success.
        ''' </summary>
        Enum DisplayStatusMessage As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum RemoteModeStatusMessage As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum StandAloneStatusMessage As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum TestRTXModeMessage As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum SetDataTimeClockMessage As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum GetDataTimeClockMessage As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum DeviceStatusData As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum CardSectorsData As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum WriteUserTempKey As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum DownloadCardSectors As Integer
            validMessage = 0
            notValidMessage
        End Enum

        ''' <summary>
        ''' Read from reply byte 3 by getWriteBlockData and getWriteKeyCard.
        ''' </summary>
        Enum WriteBlockDataResult As Integer
            failure = 0
            successfully
        End Enum

        Enum WriteKeyCardResult As Integer
            failure = 0
            successfully
        End Enum

        Enum WriteBlockData As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum WriteKeyCard As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum RestartPn532 As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum DownloadCardId As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum StartCardId As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum ReleaseFirmware As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum WriteSetupDataRamResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum ReadSetupDataRamResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum SaveSetupFlashResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum GetStatusSdCardResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum GetStatusSendFirmwareResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum GetStatusStartUpdateResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum SectWorkIdPlantResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum ReadInfoFileLogResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum TransferDataLogResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum CleanLogFileResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum TestModeStatusMessage As Integer
            validMessage = 0
            notValidMessage
        End Enum

        Enum DataTestingResponse As Integer
            validMessage = 0
            notValidMessage
        End Enum

#End Region

        ''' <summary>
        ''' Created only for writeUserTempKey packets. It holds the keys added by
        ''' setWriteUserTempKeyValue, one per row, in the order they are sent.
        ''' </summary>
        Dim tableTemp As DataTable

        ''' <summary>
        ''' Frame header length. The report id, packet mode, frame index and frame count come before
        ''' each frame's payload.
        ''' </summary>
        Const forwardHeader As Byte = 4

        ''' <summary>
        ''' dataBuffer is the working buffer and dataHead the six-byte header: report id, mode,
        ''' frame index, frame count, then two command bytes. After initDataBuffer both names refer
        ''' to the same array until a ReDim Preserve replaces dataBuffer with a larger copy. So
        ''' appends never alter dataHead, but writes to dataBuffer before any append do.
        ''' </summary>
        Dim dataBuffer(0 To 5) As Byte
        Dim dataHead(0 To 5) As Byte

        ''' <summary>
        ''' Stays 0 until startDataToReceive sets it to Byte.MaxValue; sendPacket refuses a packet
        ''' where it is nonzero.
        ''' </summary>
        Protected Friend answer As Byte

        Dim packetType As MainCommand


        Protected Friend Sub New(ByRef type As MainCommand)
            packetType = type
            answer = 0
            dataHead(0) = idReport
            dataHead(1) = idPacketMode
            dataHead(2) = 1
            dataHead(3) = 1
            ' Only the low two bytes of the command are kept, in BitConverter's machine byte order
            ' (low byte first on little-endian hardware). getPacketCommand reads them back in the
            ' same order.
            Array.Copy(BitConverter.GetBytes(CInt(type)), 0, dataHead, 4, 2)
            dataBuffer = dataHead
            initPacketFromType()
        End Sub

        ''' <summary>
        ''' Only writeUserTempKey needs setup: two zero bytes after the header for the sector range,
        ''' and the key table. Other commands keep the bare header.
        ''' </summary>
        Private Sub initPacketFromType()

            Select Case packetType
                Case MainCommand.writeUserTempKey
                    ReDim Preserve dataBuffer(0 To 7)
                    tableTemp = New DataTable("temp")
                    tableTemp.Columns.Add("nuk")
            End Select

        End Sub

        Protected Friend Function startDataToSend(ByVal lenBuffer As Integer) As List(Of Byte())
            Dim lenNetData As Integer
            Dim listData As New List(Of Byte())
            ' Each frame carries lenBuffer minus the four header bytes minus one, e.g. 60 payload
            ' bytes in a 65-byte frame. The payload starts at buffer index 4, so the command bytes
            ' go out as the first payload bytes.
            lenNetData = lenBuffer - forwardHeader - 1
            Dim beginPos As Integer = forwardHeader
            Dim lenData As Integer
            Dim posInit As Integer


            ' Byte 3 holds the frame count, so a packet can span at most 255 frames. A buffer that
            ' fits in one frame's payload is sent as a single frame.
            If dataBuffer.Length - forwardHeader > lenNetData Then
                ' Ceiling division of the payload length by the frame capacity. A 126-byte payload
                ' with 60 bytes per frame gives 2, plus 1 for the remainder of 6, so 3 frames of
                ' 60, 60 and 6 bytes.
                dataBuffer(3) = (dataBuffer.Length - forwardHeader) \ lenNetData
                If (dataBuffer.Length - forwardHeader) Mod lenNetData <> 0 Then
                    dataBuffer(3) += 1
                End If
            Else
                dataBuffer(3) = 1
            End If

            ' ReDim Preserve makes a new array of frame length holding the header and first bytes
            ' of dataBuffer, so the frames never share storage with dataBuffer.
            Dim dataSends() As Byte = dataBuffer
            ReDim Preserve dataSends(0 To lenBuffer - 1)
            dataSends(2) = 1

            ' Byte 2 of each frame counts from 1 up to the frame count. Each pass copies the next
            ' slice of payload behind the header and stores a copy, since dataSends is reused.
            While dataSends(2) <= dataBuffer(3)
                lenData = dataBuffer.Length - beginPos
                posInit = forwardHeader
                If lenData > lenNetData Then
                    lenData = lenNetData
                End If

                Array.Copy(dataBuffer, beginPos, dataSends, posInit, lenData)
                beginPos += lenData
                listData.Add(dataSends.Clone)
                dataSends(2) += 1
            End While

            Return listData
        End Function

        ''' <summary>
        ''' Drops each reply frame's four header bytes and joins lenBuffer minus five bytes from
        ''' each, so bytes 0 and 1 become the command that led the first frame's payload. The buffer
        ''' is sized lenList times lenBuffer: two 65-byte frames give a 130-byte buffer with the
        ''' first 120 bytes filled and zeros after.
        ''' </summary>
        Protected Friend Sub startDataToReceive(ByVal lenBuffer As Integer, ByRef list As List(Of Byte()))
            Dim lenNetData As Integer = lenBuffer - forwardHeader - 1
            Dim dataReceive() As Byte
            Dim count As Integer = 0
            Dim lenList As Integer = list.Count
            Dim posCpy As Integer = 0
            ReDim dataBuffer(0 To lenList * lenBuffer - 1)

            While count < lenList
                dataReceive = list.Item(count)
                Array.Copy(dataReceive, 4, dataBuffer, posCpy, lenNetData)
                posCpy += lenNetData
                count += 1
            End While
            ' Marks the packet as answered; sendPacket refuses it from now on.
            answer = Byte.MaxValue

        End Sub

#Region "OutMessage"
        ''' <summary>
        ''' Sends 32 characters for the display. row1 is aligned left and row2 aligned right, each
        ''' in 16 via GenerateData.alignmentDataString. Each char goes in as its code, so a char
        ''' above 255 overflows in setDataMessage.
        ''' </summary>
        Public Sub setDataMessageRemoteMode(ByRef row1 As String, ByRef row2 As String)
            Dim rowAll As String = GenerateData.alignmentDataString(row1, 16, GenerateData.AlignmentString.left) _
                                    & GenerateData.alignmentDataString(row2, 16, GenerateData.AlignmentString.right)


            initDataBuffer()

            setDataMessage(rowAll.ToArray)
        End Sub

        ''' <summary>
        ''' Seven BCD bytes, as getTimeClockData reads them back: second, minute, hour, day of week
        ''' (Sunday is 0), day, month, then the last two digits of the year, so 2024 sends &amp;H24.
        ''' </summary>
        Public Sub setDataTimeClock(ByRef data As DateTime)
            Dim val(0 To 6) As Byte

            ' The decimal digits are read as hex: 45 minutes gives &H45, the byte 69.
            val(0) = CByte("&H" & data.Second)
            val(1) = CByte("&H" & data.Minute)
            val(2) = CByte("&H" & data.Hour)
            val(3) = CByte(data.DayOfWeek)
            val(4) = CByte("&H" & data.Day)
            val(5) = CByte("&H" & data.Month)
            val(6) = CByte("&H" & Mid(CStr(data.Year), 3, 2))

            initDataBuffer()
            setDataMessage(val)
        End Sub

        Public Sub setCardSectorsData(ByRef startRc As RangeCardSectors, ByRef stopRc As RangeCardSectors, ByVal timer As ClearTimerPresenceCard)
            Dim val(0 To 2) As Byte

            ' Enum values pass through their decimal text into a byte, so a member outside 0 to
            ' 255 throws. The payload is start sector, stop sector, timer.
            val(0) = Byte.Parse([Enum].Format(GetType(RangeCardSectors), startRc, "d"), System.Globalization.NumberStyles.Integer)
            val(1) = Byte.Parse([Enum].Format(GetType(RangeCardSectors), stopRc, "d"), System.Globalization.NumberStyles.Integer)
            val(2) = Byte.Parse([Enum].Format(GetType(ClearTimerPresenceCard), timer, "d"), System.Globalization.NumberStyles.Integer)

            initDataBuffer()
            setDataMessage(val)

        End Sub
        ''' <summary>
        ''' Queues one key for setWriteUserTempKeyRange. A key that is not exactly 12 characters, or
        ''' fails GenerateData.checkHexData, is dropped without notice. tableTemp exists only on
        ''' writeUserTempKey packets, so on any other packet a 12-character key ends in a
        ''' NullReferenceException at NewRow.
        ''' </summary>
        Public Sub setWriteUserTempKeyValue(ByRef newUKey As String)

            If newUKey.Length <> 12 Then
                Exit Sub
            End If

            Dim row As DataRow = tableTemp.NewRow

            If Not GenerateData.checkHexData(newUKey) Then
                Exit Sub
            Else
                row.Item(0) = newUKey
                tableTemp.Rows.Add(row)
            End If

        End Sub

        ''' <summary>
        ''' Needs exactly one queued key per sector in the range, e.g. sectors 2 to 4 need 3 keys;
        ''' otherwise the buffer is left as it was. The payload is start and stop sector in bytes 6
        ''' and 7, then each key converted by GenerateData.convertHexStringDataByte, in queue order.
        ''' The keys stay queued after the call.
        ''' </summary>
        Public Sub setWriteUserTempKeyRange(ByVal startRc As RangeCardSectors, ByVal stopRc As RangeCardSectors)
            Dim val() As Byte
            Dim count As Integer = 0
            Dim nSector As Integer = stopRc - startRc + 1


            If nSector <> tableTemp.Rows.Count Then
                Exit Sub
            End If

            ' initDataBuffer drops anything appended before. ReDim Preserve then copies the header
            ' into a new 8-byte array, so dataHead is unchanged.
            initDataBuffer()
            ReDim Preserve dataBuffer(0 To 7)

            dataBuffer(6) = Byte.Parse([Enum].Format(GetType(RangeCardSectors), startRc, "d"), System.Globalization.NumberStyles.Integer)
            dataBuffer(7) = Byte.Parse([Enum].Format(GetType(RangeCardSectors), stopRc, "d"), System.Globalization.NumberStyles.Integer)

            While count < nSector

                Dim rowd As DataRow = tableTemp.Rows.Item(count)
                Dim val1 As String = rowd.Item(0)
                val = GenerateData.convertHexStringDataByte(val1)
                rowd.Item(0) = val1
                setDataMessage(val)
                count += 1
            End While

        End Sub

        ''' <summary>
        ''' Lowers stopRc until (stop - start) * 48 fits in 256, i.e. at most 5 sectors apart: start
        ''' 0 and stop 9 become 0 and 5. stopRc is ByRef, so the caller's value changes too. That
        ''' same range then tells getDownloadCardSectors how many 48-byte blocks to read.
        ''' </summary>
        Public Sub setDownloadCardSectors(ByRef startRc As RangeCardSectors, ByRef stopRc As RangeCardSectors)
            Dim val(0 To 1) As Byte

            While (stopRc - startRc) * 48 > 256
                stopRc -= 1
            End While
            val(0) = Byte.Parse([Enum].Format(GetType(RangeCardSectors), startRc, "d"), System.Globalization.NumberStyles.Integer)
            val(1) = Byte.Parse([Enum].Format(GetType(RangeCardSectors), stopRc, "d"), System.Globalization.NumberStyles.Integer)

            initDataBuffer()
            setDataMessage(val)
        End Sub

        ''' <summary>
        ''' Sends up to three 16-character rows into consecutive blocks of one sector. Each string
        ''' is padded with NUL chars or cut to 16 characters. Since row is the same array as value,
        ''' the caller's strings are changed in place.
        ''' </summary>
        Public Sub setWriteBlockData(ByRef sector As RangeCardSectors, ByRef block As RangeCardBlock, ByRef value() As String)
            Dim valx1, valx2, valx3 As Byte
            Dim count As Integer
            Dim countx As Integer = 0

            For i As Integer = 0 To value.Length - 1
                Dim row() As String = value

                If row(i).Length <> 16 Then
                    If row(i).Length < 16 Then
                        row(i) = row(i) + New String(vbNullChar, 16 - row(i).Length)
                    Else
                        row(i) = row(i).Substring(0, 16)
                    End If
                End If
            Next


            count = value.Length

            valx2 = Byte.Parse([Enum].Format(GetType(RangeCardSectors), sector, "d"), System.Globalization.NumberStyles.Integer)
            valx3 = Byte.Parse(count, System.Globalization.NumberStyles.Integer)
            If valx3 <> value.Length Then
                Exit Sub
            End If

            ' Sector and block share one byte, sector times 4 plus block: sector 5 block 1 gives
            ' 21. Bits shifted past the byte are lost, so sector values from 64 up wrap.
            valx2 = valx2 << 2

            valx1 = Byte.Parse([Enum].Format(GetType(RangeCardBlock), block, "d"), System.Globalization.NumberStyles.Integer)

            ' The starting block plus the row count may not pass 3: block 0 takes up to three
            ' rows, block 2 only one. When it does pass 3, nothing is written to the buffer.
            If Byte.Parse(count, System.Globalization.NumberStyles.Integer) + valx1 > 3 Then
                Exit Sub
            End If

            If valx3 <> value.Length Then
                Exit Sub
            End If

            valx2 = valx2 + valx1
            initDataBuffer()

            ' The payload is the sector-block byte, the row count, then 16 chars per row.
            setDataMessage(New Byte() {valx2, valx3})

            While countx < value.Length
                setDataMessage(value(countx).ToCharArray)
                countx += 1
            End While

        End Sub

        ''' <summary>
        ''' Each of the four keys must be exactly 12 characters, or the call returns without
        ''' touching the buffer. The old user and factory keys are combined with
        ''' GenerateData.xorOperation, and so is the new pair. The payload is the sector byte, the
        ''' old combination, the new combination, then the fixed bytes &amp;H55 and &amp;HAA.
        ''' </summary>
        Public Sub setWriteKeyCard(ByRef sector As RangeCardSectors, ByRef oldUserKey As String, ByRef newUserKey As String, ByRef oldFacKey As String, ByRef newFacKey As String)
            Dim valx1() As Byte
            Dim valx11 As Byte
            Dim valx12() As Byte
            Dim valx2() As Byte
            Dim valx3() As Byte


            If oldUserKey.Length <> 12 Then
                Exit Sub
            End If
            If oldFacKey.Length <> 12 Then
                Exit Sub
            End If
            If newUserKey.Length <> 12 Then
                Exit Sub
            End If
            If newFacKey.Length <> 12 Then
                Exit Sub
            End If

            valx1 = GenerateData.convertHexStringDataByte(oldUserKey)
            valx2 = GenerateData.convertHexStringDataByte(oldFacKey)
            valx3 = GenerateData.xorOperation(valx1, valx2)

            valx1 = GenerateData.convertHexStringDataByte(newUserKey)
            valx2 = GenerateData.convertHexStringDataByte(newFacKey)
            valx12 = GenerateData.xorOperation(valx1, valx2)

            valx11 = Byte.Parse([Enum].Format(GetType(RangeCardSectors), sector, "d"), System.Globalization.NumberStyles.Integer)


            initDataBuffer()

            setDataMessage(New Byte() {valx11})

            setDataMessage(valx3)
            setDataMessage(valx12)

            setDataMessage(New Byte() {&H55, &HAA})

        End Sub

        Public Sub setStatusPn532(ByRef onOff As StatusPn532)
            Dim val1 As Byte

            val1 = Byte.Parse([Enum].Format(GetType(StatusPn532), onOff, "d"), System.Globalization.NumberStyles.Integer)

            initDataBuffer()
            setDataMessage(New Byte() {val1})
        End Sub

        Public Sub setStartCardId(ByVal timer As ClearTimerPresenceCard)
            Dim val1 As Byte

            val1 = Byte.Parse([Enum].Format(GetType(ClearTimerPresenceCard), timer, "d"), System.Globalization.NumberStyles.Integer)

            initDataBuffer()
            setDataMessage(New Byte() {val1})
        End Sub

        ''' <summary>
        ''' The payload is the start address low byte, high byte, the byte count, then value(inizio)
        ''' to value(fine - 1), so value is indexed by device address. For example, inizio 16 and
        ''' fine 20 give 16, 0, 4 and four data bytes. A count above 253 is refused without changing
        ''' the buffer.
        ''' </summary>
        Public Sub setWriteSetupDataRam(ByVal inizio As UInt16, ByVal fine As UInt16, ByRef value() As Byte)
            Dim size As Integer = fine - inizio

            If size + 2 > 255 Then
                Exit Sub
            End If

            Dim ptr(0 To size + 2) As Byte
            ptr(0) = CByte(inizio And &HFF)
            ptr(1) = CByte((inizio And &HFF00) >> 8)
            ptr(2) = CByte(size)
            Array.Copy(value, inizio, ptr, 3, ptr.Length - 3)
            initDataBuffer()
            setDataMessage(ptr)
        End Sub

        ''' <summary>
        ''' The payload is the start address low and high byte, then the length, capped at 248 like
        ''' the length getReadSetupDataRam accepts.
        ''' </summary>
        Public Sub setReadSetupDataRam(ByVal inizio As UInt16, ByVal len As UInt16)
            Dim ptr(0 To 2) As Byte

            If (len > &HF8) Then 'solo 248 byte
                len = &HF8
            End If

            ptr(0) = CByte(inizio And &HFF)
            ptr(1) = CByte((inizio And &HFF00) >> 8)
            ptr(2) = CByte(len)

            initDataBuffer()
            setDataMessage(ptr)
        End Sub

        ''' <summary>
        ''' The payload is the four bytes of address plus inizio, low byte first, then the count,
        ''' then value(inizio) to value(fine - 1). Counts above 251 are refused. For example,
        ''' address &amp;H8000, inizio &amp;H100 and fine &amp;H1F0 target &amp;H8100, giving 00 81
        ''' 00 00, then count 240.
        ''' </summary>
        Public Sub setUpdateFirmware(ByVal address As UInt32, ByVal inizio As UInt32, ByVal fine As UInt32, ByRef value() As Byte)
            Dim size As Integer
            size = fine - inizio
            Dim indrizzo As UInt32 = address + inizio


            If (size + 4) > 255 Then
                Exit Sub
            End If

            Dim ptr(0 To size + 4) As Byte
            ptr(0) = CByte(indrizzo And &HFFUI)
            ptr(1) = CByte((indrizzo And &HFF00UI) >> 8)
            ptr(2) = CByte((indrizzo And &HFF0000UI) >> 16)
            ptr(3) = CByte((indrizzo And &HFF000000UI) >> 24)
            ptr(4) = CByte(size)
            Array.Copy(value, inizio, ptr, 5, ptr.Length - 5)
            initDataBuffer()
            setDataMessage(ptr)
        End Sub

        ''' <summary>
        ''' Unlike most set methods, it does not call initDataBuffer, so the byte 1 is appended to
        ''' whatever the buffer holds; each call adds another.
        ''' </summary>
        Public Sub setGetInfoFileLog()
            Dim val(0 To 0) As Byte
            val(0) = 1
            setDataMessage(val)
        End Sub

        ''' <summary>
        ''' len is capped at 250 and is ByRef, so the caller's value is capped as well. posStart
        ''' goes in high byte first, the opposite of the address order in the setup and firmware
        ''' calls: &amp;H12345 gives 00 01 23 45, then len. There is no initDataBuffer here either,
        ''' so it appends to the current buffer.
        ''' </summary>
        Public Sub setReadDataLogger(ByVal posStart As UInt32, ByRef len As Byte)
            Dim val(0 To 4) As Byte

            If (len > &HFA) Then
                len = &HFA
            End If

            val(3) = CByte(posStart And &HFFUI)
            posStart = posStart >> 8
            val(2) = CByte(posStart And &HFFUI)
            posStart = posStart >> 8
            val(1) = CByte(posStart And &HFFUI)
            posStart = posStart >> 8
            val(0) = CByte(posStart And &HFFUI)
            val(4) = len

            setDataMessage(val)

        End Sub
#End Region

#Region "OutTestMessage"

        ''' <summary>
        ''' Valid only on testMode packets; otherwise it throws. Both rows are aligned left, unlike
        ''' setDataMessageRemoteMode.
        ''' </summary>
        Public Sub setDataMessageTestMode(ByRef row1 As String, ByRef row2 As String)
            If packetType = MainCommand.testMode Then


                Dim rowAll As String = GenerateData.alignmentDataString(row1, 16, GenerateData.AlignmentString.left) _
                                        & GenerateData.alignmentDataString(row2, 16, GenerateData.AlignmentString.left)

                initDataBuffer()
                setDataMessage(rowAll.ToArray)
            Else
                Throw New Exception("Call not for this packet")
            End If
        End Sub

        ''' <summary>
        ''' On a packet other than dataTesting it does nothing and does not throw. The first byte is
        ''' the status. Only TEST_WRITE_DATA adds data, which must be exactly two bytes or the call
        ''' throws before the buffer is touched.
        ''' </summary>
        Public Sub setDataTesting(ByRef data() As Byte, trs As TestResultStatus)
            Dim val() As Byte

            If packetType = MainCommand.dataTesting Then
                ReDim val(0 To 0)
                val(0) = trs

                Select Case trs
                    Case TestResultStatus.TEST_WRITE_DATA
                        If data Is Nothing Then
                            Throw New Exception("Errore!")
                        End If
                        If data.Length = 2 Then
                            ReDim Preserve val(0 To 2)
                            val(1) = data(0)
                            val(2) = data(1)
                        Else
                            Throw New Exception("Errore!")
                        End If

                End Select

                initDataBuffer()

                setDataMessage(val)
            End If
        End Sub

        ''' <summary>
        ''' Like setDataTesting, but TEST_WRITE_DATA also needs two rows, sent after the three bytes
        ''' as 32 left-aligned chars. Any other status, or another packet type, leaves the buffer as
        ''' it was.
        ''' </summary>
        Public Sub setDataTestingDisplay(ByRef data() As Byte, trs As TestResultStatus, ByRef rows() As String)
            Dim val() As Byte

            If packetType = MainCommand.dataTesting Then
                ReDim val(0 To 0)
                val(0) = trs

                Select Case trs
                    Case TestResultStatus.TEST_WRITE_DATA
                        If (data Is Nothing) Or (rows Is Nothing) Then
                            Throw New Exception("Errore!")
                        End If
                        If (data.Length = 2) And (rows.Length = 2) Then
                            ReDim Preserve val(0 To 2)
                            val(1) = data(0)
                            val(2) = data(1)

                            initDataBuffer()
                            setDataMessage(val)

                            Dim rowAll As String = GenerateData.alignmentDataString(rows(0), 16, GenerateData.AlignmentString.left) _
                                        & GenerateData.alignmentDataString(rows(1), 16, GenerateData.AlignmentString.left)

                            setDataMessage(rowAll.ToCharArray)
                        Else
                            Throw New Exception("Errore!")
                        End If

                End Select

            End If
        End Sub

#End Region

#Region "InMessage"
        ''' <summary>
        ''' Reads row1 from reply bytes 2 to 17 and row2 from bytes 18 to 33, skipping carriage
        ''' return and line feed bytes.
        ''' </summary>
        Public Function getDisplayStatusMessage(ByRef row1 As String, ByRef row2 As String) As DisplayStatusMessage
            Dim command As Integer
            command = getPacketCommand()
            If command = MainCommand.getStatusDisplay Then
                getDataDisplay(row1, row2, 2, 32)
                Return DisplayStatusMessage.validMessage
            Else
                Return DisplayStatusMessage.notValidMessage
            End If
        End Function

        Public Function getRemoteModeStatusMessage(ByRef rrs As RemoteResultStatus) As RemoteModeStatusMessage

            If getPacketCommand() = MainCommand.remoteMode Then
                rrs = dataBuffer(2)
                Return RemoteModeStatusMessage.validMessage
            Else
                Return RemoteModeStatusMessage.notValidMessage
            End If
        End Function

        Public Function getStandAloneStatusMessage(ByRef rrs As RemoteResultStatus) As StandAloneStatusMessage

            If getPacketCommand() = MainCommand.standAlone Then
                rrs = dataBuffer(2)
                Return StandAloneStatusMessage.validMessage
            Else
                Return StandAloneStatusMessage.notValidMessage
            End If
        End Function

        Public Function getTestRTXModeMessage() As TestRTXModeMessage

            If getPacketCommand() = MainCommand.testRTXMode Then
                Return TestRTXModeMessage.validMessage
            Else
                Return TestRTXModeMessage.notValidMessage
            End If
        End Function

        Public Function getSetDataTimeClockMessage(ByRef rrs As RemoteResultStatus) As SetDataTimeClockMessage
            If getPacketCommand() = MainCommand.setRealTimeClock Then
                rrs = dataBuffer(2)
                Return SetDataTimeClockMessage.validMessage
            Else
                Return SetDataTimeClockMessage.notValidMessage
            End If
        End Function

        ''' <summary>
        ''' Byte 2 is the status; the date comes from the bytes getTimeClockData reads.
        ''' </summary>
        Public Function getGetDataTimeClockMessage(ByRef data As Date, ByRef rrs As RemoteResultStatus) As GetDataTimeClockMessage
            If getPacketCommand() = MainCommand.getRealTimeClock Then
                rrs = dataBuffer(2)
                data = getTimeClockData()
                Return GetDataTimeClockMessage.validMessage
            Else
                Return GetDataTimeClockMessage.notValidMessage
            End If
        End Function

        ''' <summary>
        ''' Reply bytes 2 to 7 fill the six outputs in parameter order.
        ''' </summary>
        Public Function getDeviceStatusData(ByRef ssa As StatusStandAlone, ByRef rrs As RemoteResultStatus, ByRef pn532I As Pn532IdStato, ByRef pn532C As Pn532Command, ByRef pn532ie As Pn532IdError, ByRef card As PresenceCard) As DeviceStatusData
            If getPacketCommand() = MainCommand.getDeviceStatusData Then
                ssa = dataBuffer(2)
                rrs = dataBuffer(3)
                pn532I = dataBuffer(4)
                pn532C = dataBuffer(5)
                pn532ie = dataBuffer(6)
                card = dataBuffer(7)
                Return DeviceStatusData.validMessage
            Else
                Return DeviceStatusData.notValidMessage
            End If
        End Function

        Public Function getCardSectorsData(ByRef rrs As RemoteResultStatus) As CardSectorsData
            If getPacketCommand() = MainCommand.readCardSectors Then
                rrs = dataBuffer(2)
                Return CardSectorsData.validMessage
            Else
                Return CardSectorsData.notValidMessage
            End If
        End Function

        Public Function getWriteUserTempKey() As WriteUserTempKey
            If getPacketCommand() = MainCommand.writeUserTempKey Then
                Return WriteUserTempKey.validMessage
            Else
                Return WriteUserTempKey.notValidMessage
            End If
        End Function

        ''' <summary>
        ''' Reads one 48-byte block per step, from startRc up to but not including stopRc, starting
        ''' at byte 3 after the status. Start 0 and stop 5 give five blocks from bytes 3 to 242.
        ''' data must be an existing list; the blocks are appended to it.
        ''' </summary>
        Public Function getDownloadCardSectors(ByVal startRc As RangeCardSectors, ByVal stopRc As RangeCardSectors, ByRef data As List(Of Byte()), ByRef rrs As RemoteResultStatus) As DownloadCardSectors
            If getPacketCommand() = MainCommand.downloadCardSectors Then
                rrs = dataBuffer(2)
                Dim start As Integer = 3
                Dim val() As Byte

                While startRc < stopRc
                    ReDim val(0 To 47)
                    Array.Copy(dataBuffer, start, val, 0, val.Length)
                    data.Add(val)
                    start += val.Length
                    startRc += 1
                End While

                Return DownloadCardSectors.validMessage

            Else
                Return DownloadCardSectors.notValidMessage
            End If
        End Function

        ''' <summary>
        ''' Byte 2 is the status and byte 3 the write result.
        ''' </summary>
        Public Function getWriteBlockData(ByRef res As RemoteResultStatus, ByRef succ As WriteBlockDataResult) As WriteBlockData
            If getPacketCommand() = MainCommand.writeCardSectors Then
                res = dataBuffer(2)
                succ = dataBuffer(3)
                Return WriteBlockData.validMessage
            Else
                Return WriteBlockData.notValidMessage
            End If
        End Function

        Public Function getWriteKeyCard(ByRef res As RemoteResultStatus, ByRef succ As WriteBlockDataResult) As WriteKeyCard
            If getPacketCommand() = MainCommand.writeBlockKey Then
                res = dataBuffer(2)
                succ = dataBuffer(3)
                Return WriteKeyCard.validMessage
            Else
                Return WriteKeyCard.notValidMessage
            End If
        End Function

        Public Function getStatusPn532(ByRef res As RemoteResultStatus) As RestartPn532
            If getPacketCommand() = MainCommand.statusPN532 Then
                res = dataBuffer(2)
                Return RestartPn532.validMessage
            Else
                Return RestartPn532.notValidMessage
            End If
        End Function

        Public Function getDownloadCardId(ByRef id As UInt32, ByRef rrs As RemoteResultStatus) As DownloadCardId
            If getPacketCommand() = MainCommand.downloadCardId Then
                rrs = dataBuffer(2)
                ' Bytes 3 to 6 are the id, low byte first: 78 56 34 12 gives &H12345678.
                id = dataBuffer(6)
                id <<= 8
                id = id + dataBuffer(5)
                id <<= 8
                id = id + dataBuffer(4)
                id <<= 8
                id = id + dataBuffer(3)
                Return DownloadCardId.validMessage
            Else
                Return DownloadCardId.notValidMessage
            End If
        End Function

        Public Function getStartCardId(ByRef res As RemoteResultStatus) As StartCardId
            If getPacketCommand() = MainCommand.startReadCardId Then
                res = dataBuffer(2)
                Return StartCardId.validMessage
            Else
                Return StartCardId.notValidMessage
            End If
        End Function

        ''' <summary>
        ''' Byte 5 gives the text length and the text starts at byte 6, each byte becoming the char
        ''' with that code. A length of 0 yields an empty array.
        ''' </summary>
        Public Function getReleaseFirmware(ByRef res As RemoteResultStatus, ByRef dataBin As Char()) As ReleaseFirmware
            Dim pos As Integer
            If getPacketCommand() = MainCommand.releaseFirmware Then
                res = dataBuffer(2)
                Dim lenData As Integer = dataBuffer(5) - 1
                ReDim dataBin(0 To lenData)
                pos = 6

                For j As Integer = 0 To lenData
                    dataBin(j) = ChrW(dataBuffer(pos))
                    pos += 1
                Next

                Return ReleaseFirmware.validMessage
            Else
                Return ReleaseFirmware.notValidMessage
            End If
        End Function

        Public Function getWriteSetupDataRam(ByRef res As RemoteResultStatus) As WriteSetupDataRamResponse
            If getPacketCommand() = MainCommand.writeSetupDataRam Then
                res = dataBuffer(2)
                Return WriteSetupDataRamResponse.validMessage
            Else
                Return WriteSetupDataRamResponse.notValidMessage
            End If
        End Function

        ''' <summary>
        ''' Byte 5 is the length and the data starts at byte 6. A length of 0 or above 248 gives
        ''' notValidMessage, though res is already set.
        ''' </summary>
        Public Function getReadSetupDataRam(ByRef res As RemoteResultStatus, ByRef dataBin() As Byte) As ReadSetupDataRamResponse
            Dim len As Byte
            If getPacketCommand() = MainCommand.readSetupDataRam Then
                res = dataBuffer(2)
                len = dataBuffer(5)
                If len > 0 And len <= &HF8 Then
                    ReDim dataBin(0 To len - 1)
                    Array.Copy(dataBuffer, 6, dataBin, 0, len)
                    Return ReadSetupDataRamResponse.validMessage
                Else
                    Return ReadSetupDataRamResponse.notValidMessage
                End If
            Else
                Return ReadSetupDataRamResponse.notValidMessage
            End If
        End Function

        Public Function getSaveSetupFlash(ByRef res As RemoteResultStatus) As SaveSetupFlashResponse
            If getPacketCommand() = MainCommand.saveSetupFlash Then
                res = dataBuffer(2)
                Return SaveSetupFlashResponse.validMessage
            Else
                Return SaveSetupFlashResponse.notValidMessage
            End If
        End Function

        Public Function getStatusSdCard(ByRef res As StatusSdCard) As GetStatusSdCardResponse
            If getPacketCommand() = MainCommand.checkStatusSD Then
                res = dataBuffer(2)
                Return GetStatusSdCardResponse.validMessage
            Else
                Return GetStatusSdCardResponse.notValidMessage
            End If
        End Function

        Public Function getStatusSendFirmware(ByRef res As RemoteResultStatus) As GetStatusSendFirmwareResponse
            If getPacketCommand() = MainCommand.sendFirmware Then
                res = dataBuffer(2)
                Return GetStatusSendFirmwareResponse.validMessage
            Else
                Return GetStatusSendFirmwareResponse.notValidMessage
            End If
        End Function

        Public Function getStatusStartUpdate(ByRef res As RemoteResultStatus) As GetStatusStartUpdateResponse
            If getPacketCommand() = MainCommand.startUpdate Then
                res = dataBuffer(2)
                Return GetStatusStartUpdateResponse.validMessage
            Else
                Return GetStatusStartUpdateResponse.notValidMessage
            End If
        End Function

        ''' <summary>
        ''' The work id comes from bytes 2 and 3 and the plant id from bytes 4 to 7, high byte first
        ''' in both. Bytes 00 05 00 00 01 2C give work id 5 and plant id 300.
        ''' </summary>
        Public Function getSectWorkIdPlant(ByRef idplant As UInt32, ByRef sectWork As UInt16) As SectWorkIdPlantResponse
            If getPacketCommand() = MainCommand.getWorkIdReader Then
                sectWork = dataBuffer(2)
                sectWork <<= &H8
                sectWork += dataBuffer(3)
                idplant = dataBuffer(4)
                idplant <<= &H8
                idplant += dataBuffer(5)
                idplant <<= &H8
                idplant += dataBuffer(6)
                idplant <<= &H8
                idplant += dataBuffer(7)
                Return SectWorkIdPlantResponse.validMessage
            Else
                Return SectWorkIdPlantResponse.notValidMessage
            End If
        End Function

        ''' <summary>
        ''' Byte 2 is the card status. Bytes 3 to 6 are the log size, high byte first, so 00 00 10
        ''' 00 gives 4096.
        ''' </summary>
        Public Function getReadInfoFileLog(ByRef statusSd As StatusSdCard, ByRef sizeFileLog As UInt32) As ReadInfoFileLogResponse
            If getPacketCommand() = MainCommand.getReadInfoFileLog Then
                statusSd = dataBuffer(2)
                sizeFileLog = 0
                Dim i As UInt16 = &H3
                Do
                    sizeFileLog <<= 8
                    sizeFileLog += dataBuffer(i)
                    i += 1
                Loop While i <= &H6

                Return ReadInfoFileLogResponse.validMessage
            Else
                Return ReadInfoFileLogResponse.notValidMessage
            End If
        End Function

        ''' <summary>
        ''' Byte 3 gives the number of log bytes, which start at byte 4 and become chars with the
        ''' same codes.
        ''' </summary>
        Public Function getTransferDataLog(ByRef statusSd As StatusSdCard, ByRef dataLog As Char()) As TransferDataLogResponse
            Dim i, k As UInt32
            Dim size As UInt32

            If getPacketCommand() = MainCommand.transferDataLog Then
                statusSd = dataBuffer(2)
                i = 4
                k = 0
                size = dataBuffer(3)
                ReDim dataLog(0 To size - 1)
                While (k < size)
                    dataLog(k) = ChrW(dataBuffer(i))
                    i += 1UI
                    k += 1UI
                End While
                Return TransferDataLogResponse.validMessage
            Else
                Return TransferDataLogResponse.notValidMessage
            End If
        End Function

        Public Function getCleanLogFile(ByRef statusSd As StatusSdCard) As CleanLogFileResponse
            If getPacketCommand() = MainCommand.cleanLogFile Then
                statusSd = dataBuffer(2)
                Return CleanLogFileResponse.validMessage
            Else
                Return CleanLogFileResponse.notValidMessage
            End If
        End Function

        Public Function getTestModeStatusMessage(ByRef trs As TestResultStatus) As TestModeStatusMessage
            If getPacketCommand() = MainCommand.testMode Then
                trs = dataBuffer(2)
                Return TestModeStatusMessage.validMessage
            Else
                Return TestModeStatusMessage.notValidMessage
            End If
        End Function

        ''' <summary>
        ''' data must already have room for two bytes; they are filled from reply bytes 3 and 4.
        ''' </summary>
        Public Function getDataTesting(ByRef statusDT As TestResultStatus, ByRef data() As Byte) As DataTestingResponse
            If getPacketCommand() = MainCommand.dataTesting Then
                statusDT = dataBuffer(2)
                data(0) = dataBuffer(3)
                data(1) = dataBuffer(4)
                Return DataTestingResponse.validMessage
            Else
                Return DataTestingResponse.notValidMessage
            End If
        End Function

#End Region

        ''' <summary>
        ''' len / 2 is a floating division whose result is converted back to Integer, so len 32
        ''' gives two rows of 16 bytes. Chr maps bytes above 127 through the system's ANSI code
        ''' page.
        ''' </summary>
        Private Sub getDataDisplay(ByRef row1 As String, ByRef row2 As String, ByVal start As Integer, ByVal len As Integer)
            Dim stop_len As Integer = start + len / 2

            row1 = ""
            row2 = ""

            While start < stop_len
                Dim val As Byte = dataBuffer(start)
                If (val <> 10 And val <> 13) Then
                    row1 = row1 + Chr(val)
                End If
                start += 1
            End While

            stop_len = start + len / 2

            While start < stop_len
                Dim val As Byte = dataBuffer(start)
                If (val <> 10 And val <> 13) Then
                    row2 = row2 + Chr(val)
                End If
                start += 1
            End While

        End Sub

        ''' <summary>
        ''' Reads bytes 0 and 1 as a signed 16-bit value. Until startDataToReceive runs, they hold
        ''' the report id 0 and mode 1. So on little-endian hardware an unanswered packet yields 256
        ''' rather than its command.
        ''' </summary>
        Private Function getPacketCommand() As Integer
            If dataBuffer.Length < 2 Then
                Return -1
            End If

            Return BitConverter.ToInt16(dataBuffer, 0)
        End Function

        ''' <summary>
        ''' Points dataBuffer back at the shared header array, discarding any payload. The next
        ''' append copies it, so appends do not change dataHead.
        ''' </summary>
        Private Sub initDataBuffer()
            dataBuffer = dataHead
        End Sub

        ''' <summary>
        ''' Appends chars after the current buffer end, one byte per char from AscW. A code above
        ''' 255 overflows the Byte and throws.
        ''' </summary>
        Private Sub setDataMessage(ByRef data() As Char)
            Dim pos As Integer = dataBuffer.Length

            ReDim Preserve dataBuffer(0 To data.Length + pos - 1)

            For i As Integer = 0 To data.Length - 1
                dataBuffer(pos) = AscW(data(i))
                pos += 1
            Next

        End Sub

        ''' <summary>
        ''' Appends the bytes after the current end. ReDim Preserve allocates a new array, so the
        ''' buffer stops sharing storage with dataHead.
        ''' </summary>
        Private Sub setDataMessage(ByRef data() As Byte)
            Dim pos As Integer = dataBuffer.Length

            ReDim Preserve dataBuffer(0 To data.Length + pos - 1)

            For i As Integer = 0 To data.Length - 1
                dataBuffer(pos) = data(i)
                pos += 1
            Next

        End Sub

        ''' <summary>
        ''' Each byte is printed as two hex digits and read back as a decimal number, so &amp;H59
        ''' becomes 59. The constructor takes year, month, day, hour, minute, second in that order,
        ''' whatever the variable names say. So byte 9 becomes the year after 2000, byte 8 the month, byte 7
        ''' the day, byte 5 the hour, byte 4 the minute and byte 3 the second. Byte 6 is not used.
        ''' </summary>
        Private Function getTimeClockData() As DateTime

            Dim Second As Byte = String.Format("{0:X2} ", dataBuffer(3))
            Dim Minute As Byte = String.Format("{0:X2} ", dataBuffer(4))
            Dim Hour As Byte = String.Format("{0:X2} ", dataBuffer(5))
            Dim Day As Byte = String.Format("{0:X2} ", dataBuffer(6))
            Dim Month As Byte = String.Format("{0:X2} ", dataBuffer(7))
            Dim Year As Byte = String.Format("{0:X2} ", dataBuffer(8))
            Dim MyYear As Byte = String.Format("{0:X2} ", dataBuffer(9))

            ' A value that is no valid date part, such as month 0, makes the DateTime constructor
            ' throw ArgumentOutOfRangeException.
            Dim myDateTime As New DateTime(2000 + MyYear, Year, Month, Hour, Minute, Second)

            Return myDateTime
        End Function

    End Class

End Class
