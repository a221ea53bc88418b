' Stand-in for the outside HidDLL library: the H680 reader itself, simulated, behind ManagementHID.
' It answers the frames H680Packet sends (report id, mode, frame index, frame count, then 60 bytes:
' command low/high and payload) keeping its own state; replies echo the command and carry 60 bytes
' a frame.
'
' How a person uses it (folder: environment variable HIDDLL_DIR, otherwise <temp>/HidDLL):
'   card       text file with the id (hex, e.g. 1A2B3C4D) of the card in the reader's field;
'              missing, empty or "none" = no card. Edit it to present another card or take it away.
'   card_<ID>.bin  the card's memory (16 sectors x 3 blocks x 16 bytes, then 16 sector keys x 6 bytes),
'              made on first presentation with the id in sector 0 block 0.
'   unplugged  when this file exists the reader is unplugged (not found, not opened).
'   nosd       when this file exists the reader has no SD card.
'   flash.bin  the setup saved to flash; sdlog.txt the SD log (one line per card read in stand-alone:
'              date time;reader;card id;credit;rule;1 when the rule is enabled in the setup).
'   firmware.bin  the last firmware installed: the blocks received, whole, when the update starts.
Imports System.IO
Imports System.Text

Namespace HID

    Public Class SimulatedReader

        Public Const reportLength As Integer = 65
        Private Const frameData As Integer = 60
        ''' <summary>Dimensione della RAM di setup del lettore.</summary>
        Public Const setupSize As Integer = 2048

        ' Codici comando (quelli di HidDataProtocol.MainCommand in H680Protocol)
        Private Const cmdRemote As Integer = &H3E9, cmdStandAlone As Integer = &H3EA
        Private Const cmdSetClock As Integer = &H3EC, cmdGetClock As Integer = &H3ED
        Private Const cmdStatus As Integer = &H3EE, cmdReadSectors As Integer = &H3EF, cmdTempKey As Integer = &H3F0
        Private Const cmdDownload As Integer = &H3F1, cmdWriteSectors As Integer = &H3F2, cmdWriteKey As Integer = &H3F3
        Private Const cmdDownloadId As Integer = &H3F5, cmdStartReadId As Integer = &H3F6
        Private Const cmdRelease As Integer = &H3F7, cmdWriteRam As Integer = &H3FD, cmdSaveFlash As Integer = &H3FE
        Private Const cmdReadRam As Integer = &H3FF, cmdStatusSD As Integer = &H400, cmdSendFirmware As Integer = &H401
        Private Const cmdStartUpdate As Integer = &H402, cmdWorkId As Integer = &H403, cmdInfoLog As Integer = &H405
        Private Const cmdReadLog As Integer = &H406, cmdTransferLog As Integer = &H407, cmdCleanLog As Integer = &H408

        ' RemoteResultStatus
        Private Const rStop As Byte = 0, rStartRead As Byte = 1, rReadOk As Byte = 3, rErrorAuth As Byte = 4
        Private Const rWriteOk As Byte = 6, rWriteError As Byte = 7, rWriteBusy As Byte = 8
        Private Const rWriteKeyBusy As Byte = 9, rStartReadId As Byte = 10, rReadIdOk As Byte = 12, rStandAlone As Byte = 13
        ' StatusSdCard
        Private Const sdNoPresence As Byte = 0, sdReady As Byte = 4, sdStartReadLog As Byte = 7
        ' Offsets nel setup (come li dispone la libreria RfidSetup): id_reader 0-1, id_plant 4-7, big-endian
        Private Const posIdReader As Integer = 0, posIdPlant As Integer = 4
        ' sect_block_work (il servizio del lettore) all'8; rule[0] al 393, 31 byte per regola, enabled dopo i 16 della descrizione
        Private Const posSectWork As Integer = 8, posRules As Integer = 393, lenRule As Integer = 31

        Private Shared readers As New Dictionary(Of String, SimulatedReader)

        Public ReadOnly path As String
        Private request As New List(Of Byte)
        Private replies As New Queue(Of Byte())

        Private remote As Boolean = False
        Private status As Byte = rStop
        Private pending As Integer = 0          ' comando dell'operazione sulla card in attesa di una card
        Private opData() As Byte
        Private servedId As String = Nothing     ' in stand-alone: card già registrata nel log
        Private lastId As UInteger
        Private readBuffer(16 * 48 - 1) As Byte
        Private pn532Step As Byte = 14, pn532Cmd As Byte = 0, pn532Err As Byte = 0
        Private clockOffset As TimeSpan = TimeSpan.Zero
        Private ram(setupSize - 1) As Byte
        Private firmware As New SortedDictionary(Of UInteger, Byte())
        Private releaseMajor As Byte = 1, releaseMinor As Byte = 0
        Private logChunk() As Byte = New Byte() {}

        Private Sub New(ByVal path As String)
            Me.path = path
            Dim f As String = IO.Path.Combine(folder(), "flash.bin")
            If File.Exists(f) Then
                Dim b() As Byte = File.ReadAllBytes(f)
                Array.Copy(b, ram, Math.Min(b.Length, ram.Length))
            End If
        End Sub

#Region "Collegamento"
        Public Shared Function folder() As String
            Dim f As String = Environment.GetEnvironmentVariable("HIDDLL_DIR")
            If String.IsNullOrEmpty(f) Then f = IO.Path.Combine(IO.Path.GetTempPath(), "HidDLL")
            Directory.CreateDirectory(f)
            Return f
        End Function

        Public ReadOnly Property plugged As Boolean
            Get
                Return Not File.Exists(IO.Path.Combine(folder(), "unplugged"))
            End Get
        End Property

        ''' <summary>
        ''' Lettori collegati: uno, con il vendor e product id cercati, se non è staccato.
        ''' </summary>
        Public Shared Function pluggedReaders(ByVal vendorId As String, ByVal productId As String) As List(Of SimulatedReader)
            Dim list As New List(Of SimulatedReader)
            Dim p As String = String.Format("\\?\hid#vid_{0}&pid_{1}#sim#{2}", vendorId, productId, folder().GetHashCode().ToString("x8"))
            SyncLock readers
                If Not readers.ContainsKey(p) Then readers(p) = New SimulatedReader(p)
                If readers(p).plugged Then list.Add(readers(p))
            End SyncLock
            Return list
        End Function

        Public Shared Function open(ByVal path As String) As SimulatedReader
            SyncLock readers
                If readers.ContainsKey(path) AndAlso readers(path).plugged Then Return readers(path)
            End SyncLock
            Return Nothing
        End Function

        ''' <summary>
        ''' Un report dal PC: i dati dei frame (byte 4-63) si accodano finché l'indice (byte 2)
        ''' raggiunge il numero di frame (byte 3), poi il comando viene eseguito.
        ''' </summary>
        Public Sub receiveReport(ByVal data() As Byte)
            SyncLock Me
                If data(2) <= 1 Then request.Clear()
                For i As Integer = 4 To Math.Min(data.Length, 4 + frameData) - 1
                    request.Add(data(i))
                Next
                If data(2) >= data(3) Then
                    Dim reply() As Byte = execute(request.ToArray())
                    request.Clear()
                    Dim count As Integer = Math.Max(1, CInt(Math.Ceiling(reply.Length / frameData)))
                    For n As Integer = 0 To count - 1
                        Dim frame(reportLength - 1) As Byte
                        frame(1) = 1
                        frame(2) = CByte(n + 1)
                        frame(3) = CByte(count)
                        Array.Copy(reply, n * frameData, frame, 4, Math.Min(frameData, reply.Length - n * frameData))
                        replies.Enqueue(frame)
                    Next
                End If
            End SyncLock
        End Sub

        Public Function sendReport() As Byte()
            SyncLock Me
                If replies.Count = 0 Then Return Nothing
                Return replies.Dequeue()
            End SyncLock
        End Function
#End Region

#Region "Card nel campo"
        ''' <summary>Id (testo esadecimale) della card nel campo, Nothing se non c'è.</summary>
        Private Function cardInField() As String
            Dim f As String = IO.Path.Combine(folder(), "card")
            If Not File.Exists(f) Then Return Nothing
            Dim t As String = File.ReadAllText(f).Trim().ToUpperInvariant()
            Dim id As UInteger
            If t = "" OrElse Not UInteger.TryParse(t, Globalization.NumberStyles.HexNumber, Nothing, id) Then Return Nothing
            Return id.ToString("X8")
        End Function

        Private Function cardFile(ByVal id As String) As String
            Return IO.Path.Combine(folder(), "card_" & id & ".bin")
        End Function

        ''' <summary>Memoria della card: 768 byte di dati e 96 di chiavi.</summary>
        Private Function loadCard(ByVal id As String) As Byte()
            If File.Exists(cardFile(id)) Then Return File.ReadAllBytes(cardFile(id))
            Dim card(16 * 48 + 16 * 6 - 1) As Byte
            Array.Copy(BitConverter.GetBytes(UInteger.Parse(id, Globalization.NumberStyles.HexNumber)), card, 4)
            File.WriteAllBytes(cardFile(id), card)
            Return card
        End Function

        ''' <summary>
        ''' Porta avanti l'operazione in attesa quando c'è una card da servire; in stand-alone
        ''' ogni card presentata viene registrata nel log della SD.
        ''' </summary>
        Private Sub advance()
            Dim id As String = cardInField()
            If id Is Nothing Then servedId = Nothing : Return
            If Not remote Then
                If id <> servedId Then appendLog(id)
                servedId = id
                Return
            End If
            If pending = 0 Then Return
            Dim card() As Byte = loadCard(id)
            Select Case pending
                Case cmdStartReadId
                    Array.Copy(card, readBuffer, readBuffer.Length)
                    lastId = UInteger.Parse(id, Globalization.NumberStyles.HexNumber)
                    done(rReadIdOk, 2, 21)
                Case cmdReadSectors
                    Array.Copy(card, opData(0) * 48, readBuffer, opData(0) * 48, (opData(1) - opData(0) + 1) * 48)
                    lastId = UInteger.Parse(id, Globalization.NumberStyles.HexNumber)
                    done(rReadOk, 4, 21)
                Case cmdWriteSectors
                    Dim sector As Integer = opData(0) >> 2, block As Integer = opData(0) And 3
                    If sector = 0 AndAlso block = 0 Then
                        pn532Err = 5 ' PN532_ERR_BLOCK_ONLY_RD: blocco del costruttore
                        done(rWriteError, 10, 23)
                    Else
                        Array.Copy(opData, 2, card, sector * 48 + block * 16, opData(1) * 16)
                        Array.Copy(opData, 2, readBuffer, sector * 48 + block * 16, opData(1) * 16)
                        File.WriteAllBytes(cardFile(id), card)
                        done(rWriteOk, 5, 23)
                    End If
                Case cmdWriteKey
                    Dim pos As Integer = 768 + opData(0) * 6
                    Dim same As Boolean = True
                    For i As Integer = 0 To 5
                        same = same And card(pos + i) = opData(1 + i)
                    Next
                    If same Then
                        Array.Copy(opData, 7, card, pos, 6)
                        File.WriteAllBytes(cardFile(id), card)
                        done(rWriteOk, 8, 23)
                    Else
                        pn532Err = 2 ' PN532_ERR_AUTH
                        done(rErrorAuth, 10, 15)
                    End If
            End Select
        End Sub

        '''<summary>Azzera il timer di presenza: dimentica la card letta prima.</summary>
        Private Sub clearRead()
            lastId = 0
            Array.Clear(readBuffer, 0, readBuffer.Length)
        End Sub

        Private Sub done(ByVal result As Byte, ByVal command As Byte, ByVal stepPn532 As Byte)
            status = result
            pn532Cmd = command
            pn532Step = stepPn532
            pending = 0
        End Sub

        ''' <summary>Avvia un'operazione sulla card: sarà eseguita alla prima card servibile.</summary>
        Private Function start(ByVal command As Integer, ByVal data() As Byte, ByVal result As Byte) As Byte
            If Not remote Then Return rStandAlone
            pending = command
            opData = data
            status = result
            pn532Err = 0
            pn532Step = 16 ' PN532_STEP_START_DETECT
            advance()
            Return status
        End Function
#End Region

#Region "SD e clock"
        Private Function sdStatus() As Byte
            If File.Exists(IO.Path.Combine(folder(), "nosd")) Then Return sdNoPresence
            Return sdReady
        End Function

        Private Function logFile() As String
            Return IO.Path.Combine(folder(), "sdlog.txt")
        End Function

        ''' <summary>
        ''' Una riga per card letta: data e ora;lettore;id card;credito;regola;esito. Credito (byte
        ''' 16-19) e regola (byte 20, BCD) vengono dal settore del servizio del lettore (sect_block_work
        ''' del setup): il programma scrive il servizio n nel settore n + 2. L'esito e' 1 quando quella
        ''' regola e' abilitata nel setup.
        ''' </summary>
        Private Sub appendLog(ByVal id As String)
            If sdStatus() <> sdReady Then Return
            Dim card() As Byte = loadCard(id)
            Dim work As Integer = (ram(posSectWork) + 2) * 48
            Dim rule As Integer = fromBcd(card(work + 20))
            Dim ok As Integer = If(rule < 32 AndAlso ram(posRules + rule * lenRule + 16) <> 0, 1, 0)
            File.AppendAllText(logFile(), String.Format("{0:dd/MM/yyyy HH:mm:ss};{1};{2};{3};{4};{5}" & vbCrLf, clock(), readerId(), id,
                                                        BitConverter.ToUInt32(card, work + 16), rule, ok), Encoding.ASCII)
        End Sub

        Private Function logBytes() As Byte()
            If Not File.Exists(logFile()) Then Return New Byte() {}
            Return File.ReadAllBytes(logFile())
        End Function

        Private Function clock() As DateTime
            Return DateTime.Now.Add(clockOffset)
        End Function

        Private Shared Function bcd(ByVal v As Integer) As Byte
            Return CByte((v \ 10) * 16 + v Mod 10)
        End Function

        Private Shared Function fromBcd(ByVal b As Byte) As Integer
            Return (b >> 4) * 10 + (b And 15)
        End Function

        Private Function readerId() As Integer
            Return ram(posIdReader) * 256 + ram(posIdReader + 1)
        End Function

        Private Function releaseTable() As Byte()
            ' major, minor, beta, debug, setup major, setup minor, testo (16)
            Dim txt As String = String.Format("FW {0}.{1:00}", releaseMajor, releaseMinor).PadRight(16)
            Dim t As New List(Of Byte)(New Byte() {releaseMajor, releaseMinor, 0, 0, 1, 0})
            t.AddRange(Encoding.ASCII.GetBytes(txt))
            Return t.ToArray()
        End Function
#End Region

        ''' <summary>
        ''' Esegue un comando (byte 0-1, low first, poi i dati) e restituisce la risposta: il comando
        ''' e i byte che i getter di H680Packet leggono dall'indice 2.
        ''' </summary>
        Private Function execute(ByVal req() As Byte) As Byte()
            Dim cmd As Integer = req(0) Or (CInt(req(1)) << 8)
            Dim p(Math.Max(0, req.Length - 2) + 300) As Byte
            Array.Copy(req, 2, p, 0, req.Length - 2)
            Dim r As New List(Of Byte)(New Byte() {req(0), req(1)})
            advance()
            Select Case cmd
                Case cmdRemote
                    remote = True
                    pending = 0
                    status = rStop
                    r.Add(status)
                Case cmdStandAlone
                    remote = False
                    pending = 0
                    r.Add(rStandAlone)
                Case cmdSetClock
                    Dim d As New DateTime(2000 + fromBcd(p(6)), fromBcd(p(5)), fromBcd(p(4)), fromBcd(p(2)), fromBcd(p(1)), fromBcd(p(0)))
                    clockOffset = d - DateTime.Now
                    r.Add(currentStatus())
                Case cmdGetClock
                    Dim d As DateTime = clock()
                    r.Add(currentStatus())
                    r.AddRange(New Byte() {bcd(d.Second), bcd(d.Minute), bcd(d.Hour), bcd(d.DayOfWeek), bcd(d.Day), bcd(d.Month), bcd(d.Year Mod 100)})
                Case cmdStatus
                    Dim present As Boolean = cardInField() IsNot Nothing
                    Dim ssa As Byte = 0 ' STAND_ALONE_START_UP in remoto
                    If Not remote Then ssa = If(present, CByte(4), CByte(2)) ' READ_OK / START_READ
                    r.AddRange(New Byte() {ssa, currentStatus(), pn532Step, pn532Cmd, pn532Err, If(present, CByte(1), CByte(0))})
                Case cmdReadSectors
                    If p(0) > p(1) OrElse p(1) > 15 Then
                        r.Add(rWriteError)
                    Else
                        If p(2) = 1 Then clearRead()
                        r.Add(start(cmd, New Byte() {p(0), p(1)}, rStartRead))
                    End If
                Case cmdTempKey
                    r.Add(currentStatus())
                Case cmdDownload
                    r.Add(currentStatus())
                    For s As Integer = p(0) To Math.Min(CInt(p(1)), 16) - 1
                        r.AddRange(New ArraySegment(Of Byte)(readBuffer, s * 48, 48))
                    Next
                Case cmdWriteSectors
                    Dim block As Integer = p(0) And 3
                    If p(1) < 1 OrElse block + p(1) > 3 Then
                        r.AddRange(New Byte() {rWriteError, 0})
                    Else
                        Dim data(2 + p(1) * 16 - 1) As Byte
                        Array.Copy(p, data, data.Length)
                        r.AddRange(New Byte() {start(cmd, data, rWriteBusy), 1})
                    End If
                Case cmdWriteKey
                    If p(0) > 15 OrElse p(13) <> &H55 OrElse p(14) <> &HAA Then
                        r.AddRange(New Byte() {rWriteError, 0})
                    Else
                        Dim data(12) As Byte
                        Array.Copy(p, data, 13)
                        r.AddRange(New Byte() {start(cmd, data, rWriteKeyBusy), 1})
                    End If
                Case cmdDownloadId
                    r.Add(currentStatus())
                    r.AddRange(BitConverter.GetBytes(lastId))
                Case cmdStartReadId
                    If p(0) = 1 Then clearRead()
                    r.Add(start(cmd, Nothing, rStartReadId))
                Case cmdRelease
                    Dim t() As Byte = releaseTable()
                    r.AddRange(New Byte() {currentStatus(), releaseMajor, releaseMinor, CByte(t.Length)})
                    r.AddRange(t)
                Case cmdWriteRam
                    Dim addr As Integer = p(0) Or (CInt(p(1)) << 8)
                    If addr + p(2) > setupSize Then
                        r.Add(rWriteError)
                    Else
                        Array.Copy(p, 3, ram, addr, p(2))
                        r.Add(rWriteOk)
                    End If
                Case cmdReadRam
                    Dim addr As Integer = p(0) Or (CInt(p(1)) << 8)
                    Dim len As Integer = Math.Min(CInt(p(2)), setupSize - addr)
                    If len <= 0 Then len = 0
                    r.AddRange(New Byte() {currentStatus(), p(0), p(1), CByte(len)})
                    If len > 0 Then r.AddRange(New ArraySegment(Of Byte)(ram, addr, len))
                Case cmdSaveFlash
                    File.WriteAllBytes(IO.Path.Combine(folder(), "flash.bin"), ram)
                    r.Add(rWriteOk)
                Case cmdStatusSD
                    r.Add(sdStatus())
                Case cmdSendFirmware
                    Dim addr As UInteger = BitConverter.ToUInt32(p, 0)
                    Dim chunk(p(4) - 1) As Byte
                    Array.Copy(p, 5, chunk, 0, chunk.Length)
                    firmware(addr) = chunk
                    r.Add(rWriteOk)
                Case cmdStartUpdate
                    ' I blocchi ricevuti devono formare un file senza buchi, dal primo indirizzo.
                    Dim image As New List(Of Byte)
                    For Each block As KeyValuePair(Of UInteger, Byte()) In firmware
                        If block.Key <> firmware.Keys.First() + image.Count Then image = Nothing : Exit For
                        image.AddRange(block.Value)
                    Next
                    If firmware.Count = 0 OrElse image Is Nothing Then
                        r.Add(rWriteError)
                    Else
                        ' Il nuovo firmware (firmware.bin) si installa e il lettore riparte in stand-alone.
                        File.WriteAllBytes(IO.Path.Combine(folder(), "firmware.bin"), image.ToArray())
                        firmware.Clear()
                        releaseMinor = CByte((releaseMinor + 1) Mod 100)
                        remote = False
                        pending = 0
                        r.Add(rWriteOk)
                    End If
                Case cmdWorkId
                    r.AddRange(New ArraySegment(Of Byte)(ram, posIdReader, 2))
                    r.AddRange(New ArraySegment(Of Byte)(ram, posIdPlant, 4))
                Case cmdInfoLog
                    r.Add(sdStatus())
                    Dim size As Integer = logBytes().Length
                    r.AddRange(New Byte() {CByte(size >> 24 And 255), CByte(size >> 16 And 255), CByte(size >> 8 And 255), CByte(size And 255)})
                Case cmdReadLog, cmdTransferLog
                    If p(4) > 0 Then
                        Dim posStart As Integer = (CInt(p(0)) << 24) Or (CInt(p(1)) << 16) Or (CInt(p(2)) << 8) Or p(3)
                        Dim all() As Byte = logBytes()
                        Dim len As Integer = Math.Max(0, Math.Min(CInt(p(4)), all.Length - posStart))
                        ReDim logChunk(len - 1)
                        If len > 0 Then Array.Copy(all, posStart, logChunk, 0, len)
                    End If
                    If sdStatus() <> sdReady Then
                        r.Add(sdStatus())
                    ElseIf cmd = cmdReadLog Then
                        r.Add(sdStartReadLog)
                    Else
                        r.AddRange(New Byte() {sdReady, CByte(logChunk.Length)})
                        r.AddRange(logChunk)
                    End If
                Case cmdCleanLog
                    If sdStatus() = sdReady Then File.WriteAllBytes(logFile(), New Byte() {})
                    r.Add(sdStatus())
                Case Else
                    ' Comando sconosciuto: risponde solo con il comando.
            End Select
            Return r.ToArray()
        End Function

        Private Function currentStatus() As Byte
            If Not remote Then Return rStandAlone
            Return status
        End Function

    End Class

End Namespace
