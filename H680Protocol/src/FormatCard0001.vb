Imports System.Windows.Forms
Imports DataUtility.ExtractData
Public Class FormatCard0001
    Private sector0() As Byte
    Private sector1() As Byte
    ''' <summary>
    ''' The arrays are kept by reference, not copied, so the setters write straight into the
    ''' buffers the caller passed in. A Nothing sector makes the readers return 0 or Nothing.
    ''' </summary>
    Public Sub New(ByVal sec0() As Byte, ByVal sec1() As Byte)
        sector0 = sec0
        sector1 = sec1
    End Sub
    ''' <summary>
    ''' Estrae il codice della carta
    ''' </summary>
    ''' <returns>Ritorna il codice della carta</returns>
    Public Function getIdCard() As UInt32
        Dim idCard As UInt32 = 0
        If sector0 Is Nothing Then
            Return 0
        End If
        ' card(3) has 4 elements, so the length check in extract4ByteFromCard passes.
        Dim card(3) As Byte
        Array.Copy(sector0, 0, card, 0, 4)
        idCard = extract4ByteFromCard(card)
        Return idCard
    End Function
    ''' <summary>
    ''' Estrae il credito della carta
    ''' </summary>
    ''' <returns>Ritorna il valore intero positivo che rappresenta l'attuale credito della carta</returns>
    ''' <remarks>
    ''' This is the main data for the card-user. On this key there is the balance for 
    '''   every user until present. If is a user with a limited count for some 
    '''   periodic time this value must be initialized and a some day next end the script
    '''   that reset this counter.
    ''' </remarks>
    Public Function getDataCredit() As UInt32
        Dim creditCardCount As UInt32 = 0
        If sector0 Is Nothing Then
            Return 0
        End If
        Dim creditCard(3) As Byte
        Array.Copy(sector0, 16, creditCard, 0, 4)
        creditCardCount = extract4ByteFromCard(creditCard)
        Return creditCardCount
    End Function
    ''' <summary>
    ''' Inizializza il contatore della carta virtuale, sovrascrivendo il contatore attuale.
    ''' </summary>
    ''' <remarks>Il formato della variabile d'ingresso è di 4 bytes</remarks>
    Public Sub setDataCredit(ByVal credit As UInt32)
        If sector0 Is Nothing Then
            ' A missing sector is created as 48 zero bytes, which is three 16-byte blocks.
            ' Sector 0 layout: id 0-3, credit 16-19, rule 20, start date 21-25, stop date
            ' 26-30, daily credit 34-35, credit-day date 37-41, warning date 42-46.
            ReDim sector0(47)
        End If
        ' For example, 1000 gives "000003E8". The text must end up least significant byte
        ' first at offset 16, because that is how getDataCredit reads it back.
        Dim strData As String = String.Format("{0:X8}", credit)
        strData = swapStringData(strData, 2)
        Dim datas() As Byte = fromStringToByteConvert(strData)
        Array.Copy(datas, 0, sector0, 16, 4)
    End Sub
    ''' <summary>
    ''' Ritorna la variable che indica il byte di regola impostato per la carta
    ''' </summary>
    ''' <returns>Il valore di ritorno è il numero intero di 32 bits che rappresenta il byte di regola</returns>
    Public Function getDataRule() As UInt32
        If sector0 Is Nothing Then
            Return 0
        End If
        ' Reads the rule byte as BCD: &H12 gives 12. A byte with a hex digit above 9 cannot be
        ' converted by CUInt.
        Return CUInt(Hex(sector0(20)))
    End Function
    ''' <summary>
    ''' Estrae la data di inizio utilizzo della carta
    ''' </summary>
    ''' <returns>Ritorna una stringa contenente la data</returns>
    ''' <remarks>
    ''' Initial DD/MM/YY: This is date to reset the card-user: the date is a datetime 
    '''   and consume 5 bytes.        
    ''' </remarks>
    Public Function getInitDate() As String
        If sector0 Is Nothing Then
            Return Nothing
        End If
        Dim dateCard(4) As Byte
        Array.Copy(sector0, 21, dateCard, 0, 5)
        ' A date that cannot be parsed returns Nothing instead of throwing.
        Try
            Return Convert.ToDateTime(extract5ByteFromCard(dateCard))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Estrae la data di stop utilizzo della carta, questa data comprende al suo interno l'ora e i minuti della scadenza
    ''' </summary>
    ''' <returns>Ritorna una stringa contenente le informazioni della data stop</returns>
    ''' <remarks>
    ''' STOP DD/MM/YY: This is the last date of the expiry-date for the card. In this date will be 
    '''   normally present HH:MM. When the downloader execute the 
    '''   download-procedure of the info and some hours differs from the present 
    '''   hours and the HH:MM differs to the expiry-date this downloader pick up 
    '''   from the card and rewrite only the HH:MM information for the next 
    '''   operation.
    ''' </remarks>
    Public Function getStopDate() As String
        If sector0 Is Nothing Then
            Return Nothing
        End If
        Dim dateCard(4) As Byte
        Array.Copy(sector0, 26, dateCard, 0, 5)
        Try
            ' Convert.ToDateTime parses the text with the current culture. The function
            ' returns String, so the DateTime is converted back to text.
            Return Convert.ToDateTime(extract5ByteFromCard(dateCard))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Imposta la data di scadenza
    ''' </summary>
    ''' <remarks>Il formato della data di ingresso è di tipo DateTimePicker</remarks>
    Public Sub setStopDate(ByRef dataTime As DateTimePicker)
        If sector0 Is Nothing Then
            ReDim sector0(47)
        End If
        ' Builds the BCD text in card order: minute, hour, day, month, two-digit year. For
        ' example, 14:30 on 05/03/2024 gives "3014050324", which becomes the bytes 30 14 05 03
        ' 24.
        Dim strData As String = ""
        strData = String.Format("{0:00}", dataTime.Value.Minute)
        strData &= String.Format("{0:00}", dataTime.Value.Hour)
        strData &= String.Format("{0:00}", dataTime.Value.Day)
        strData &= String.Format("{0:00}", dataTime.Value.Month)
        ' The year is formatted as four digits, such as "2024", and Mid keeps only "24".
        strData &= Mid(String.Format("{0:00}", dataTime.Value.Year), 3, 2)
        Dim datas() As Byte = fromStringToByteConvert(strData)
        Array.Copy(datas, 0, sector0, 26, 5)
    End Sub
    ''' <summary>
    ''' Estrae il giorno di aggiunta del Contatore alla carta
    ''' </summary>
    ''' <returns>Ritorna una stringa contenete la data</returns>
    ''' <remarks>
    ''' Last count-adding DD/MM/YY: This date is added in every card now and it describe 
    '''   that the card is already adding the count for this date.
    ''' </remarks>
    Public Function extractCreditDayDate() As String
        If sector0 Is Nothing Then
            Return Nothing
        End If
        Dim dateCard(4) As Byte
        Array.Copy(sector0, 37, dateCard, 0, 5)
        Try
            Return Convert.ToDateTime(extract5ByteFromCard(dateCard))
        Catch ex As Exception
            ' If the date cannot be parsed, the current time is returned, not Nothing.
            Return Now
        End Try
    End Function
    ''' <summary>
    '''  Estrae il giorno di segnalazione del messaggio automatico del credito a zero
    ''' </summary>
    ''' <returns>Ritorna una stringa contenente il giorno di segnalazione</returns>
    Public Function getWarningDayDate() As String
        If sector0 Is Nothing Then
            Return Nothing
        End If
        Dim dateCard(4) As Byte
        Array.Copy(sector0, 42, dateCard, 0, 5)
        ' There is no Try here, so an unparsable date raises its exception to the caller.
        ' Where a Try exists, extractCreditDayDate falls back to Now and the other readers
        ' return Nothing.
        Return Convert.ToDateTime(extract5ByteFromCard(dateCard))
    End Function
    ''' <summary>
    ''' Imposta il giorno di segnalazione del messaggio automatico del credito a zero
    ''' </summary>
    ''' <remarks>Il formato della data di ingresso è di tipo DateTimePicker</remarks>
    Public Sub setWarningDayDate(ByRef dataTime As DateTimePicker)
        If sector0 Is Nothing Then
            ReDim sector0(47)
        End If
        Dim strData As String = ""
        strData = String.Format("{0:00}", dataTime.Value.Minute)
        strData &= String.Format("{0:00}", dataTime.Value.Hour)
        strData &= String.Format("{0:00}", dataTime.Value.Day)
        strData &= String.Format("{0:00}", dataTime.Value.Month)
        strData &= Mid(String.Format("{0:00}", dataTime.Value.Year), 3, 2)
        Dim datas() As Byte = fromStringToByteConvert(strData)
        Array.Copy(datas, 0, sector0, 42, 5)
    End Sub
    ''' <summary>
    ''' Estra dalla carta il valore da aggiungere (o rimuovere) giornalmente dalla carta
    ''' </summary>
    Public Function extractCreditDay() As UInt32
        If sector0 Is Nothing Then
            Return 0
        End If
        Dim creditAdd(1) As Byte
        Array.Copy(sector0, 34, creditAdd, 0, 2)
        ' Little-endian, 2 bytes at offsets 34-35. For example, E8 03 gives 1000.
        Dim creditAdwd As UInt32 = creditAdd(1)
        creditAdwd = creditAdwd << 8
        creditAdwd = creditAdwd + creditAdd(0)
        Return creditAdwd
    End Function
    ''' <summary>
    ''' Estrae il nome scritto nella prima parte del settore della prima pagine
    ''' </summary>
    ''' <returns>Ritorna una stringa Nome</returns>
    Public Function extractUserName() As String
        If sector1 Is Nothing Then
            Return Nothing
        End If
        Dim dataName(15) As Char
        ' Each byte becomes the character with the same code. Trim removes whitespace padding
        ' around the text.
        Array.Copy(sector1, 0, dataName, 0, 16)
        Return New String(dataName).Trim
    End Function
    ''' <summary>
    ''' Estrae il cognome scritto nella prima parte del settore della prima pagine
    ''' </summary>
    Public Function extractSurname() As String
        If sector1 Is Nothing Then
            Return Nothing
        End If
        Dim sursName(15) As Char
        Array.Copy(sector1, 16, sursName, 0, 16)
        Return New String(sursName).Trim
    End Function
    ''' <summary>
    ''' Estrae il messaggio di 16 carattere inserito nel quarto settore della prima pagina
    ''' </summary>
    Public Function extractWarningMessage() As String
        If sector1 Is Nothing Then
            Return Nothing
        End If
        Dim message(15) As Char
        Array.Copy(sector1, 32, message, 0, 16)
        Return New String(message).Trim
    End Function
    ''' <summary>
    ''' Estrae informazioni certe dato il settore e numero di blocco
    ''' </summary>
    ''' <param name="sect">Settore di riferimento</param>
    ''' <param name="block">Blocco del settore</param>
    Public Function getDataSector(ByVal sect As HidDataProtocol.RangeCardSectors, ByVal block As HidDataProtocol.RangeCardBlock) As String
        ' If the sector or block matches no case, the buffer stays at 16 zero bytes. The
        ' result is therefore always 16 characters long.
        Dim bufferElaborates(15) As Byte
        Dim messageLoad As String = ""
        Select Case sect
            Case HidDataProtocol.RangeCardSectors.Sector_0
                ' A missing sector returns Nothing rather than a zero-filled block.
                If sector0 Is Nothing Then Return Nothing
                Select Case block
                    Case HidDataProtocol.RangeCardBlock.Block_0
                        Array.Copy(sector0, 0, bufferElaborates, 0, 16)
                    Case HidDataProtocol.RangeCardBlock.Block_1
                        Array.Copy(sector0, 16, bufferElaborates, 0, 16)
                    Case HidDataProtocol.RangeCardBlock.Block_2
                        Array.Copy(sector0, 32, bufferElaborates, 0, 16)
                End Select
            Case HidDataProtocol.RangeCardSectors.Sector_1
                If sector1 Is Nothing Then Return Nothing
                Select Case block
                    Case HidDataProtocol.RangeCardBlock.Block_0
                        Array.Copy(sector1, 0, bufferElaborates, 0, 16)
                    Case HidDataProtocol.RangeCardBlock.Block_1
                        Array.Copy(sector1, 16, bufferElaborates, 0, 16)
                    Case HidDataProtocol.RangeCardBlock.Block_2
                        Array.Copy(sector1, 32, bufferElaborates, 0, 16)
                End Select
        End Select
        Dim MessageLenght As UInt16 = CUShort(bufferElaborates.Length)
        For i As UInt16 = 0 To CUShort(MessageLenght - 1)
            ' ChrW maps each byte to the character with the same code, so the raw block comes
            ' back one character per byte.
            messageLoad &= ChrW(bufferElaborates(i))
        Next
        Return messageLoad
    End Function
    'Functions privates for components utility object
    'Extract 4 byte from a sector of card in HEX format
    Private Function extract4ByteFromCard(ByRef dataBuffer() As Byte) As UInt32
        ' Anything other than exactly 4 bytes yields 0.
        If dataBuffer.Length <> 4 Then Return 0
        ' Little-endian: the bytes 01 02 03 04 give &H04030201.
        Dim card As UInt32 = dataBuffer(3)
        card = card << 8
        card = card + dataBuffer(2)
        card = card << 8
        card = card + dataBuffer(1)
        card = card << 8
        card = card + dataBuffer(0)
        Return card
    End Function
    'Extract the dateTime or dateAdd from a sector of a key
    'In the order follow this rule:
    ' dataBuffer(0) = minutes
    ' dataBuffer(1) = hours
    ' dataBuffer(2) = day
    ' dataBuffer(3) = month
    ' dataBuffer(4) = year
    Private Function extract5ByteFromCard(ByRef dataBuffer() As Byte) As String
        ' Dates are kept as BCD, one byte per field: the hex digits of each byte are its
        ' decimal digits. So Hex(&H25) gives "25". Hex drops leading zeros, so &H05 becomes
        ' "5". The result looks like "5/3/24 14:30".
        Dim tmpInfo As String = ""
        tmpInfo = Hex(dataBuffer(2)) & "/"
        tmpInfo &= Hex(dataBuffer(3)) & "/"
        tmpInfo &= Hex(dataBuffer(4)) & " "
        tmpInfo &= Hex(dataBuffer(1)) & ":"
        tmpInfo &= Hex(dataBuffer(0))
        Return tmpInfo
    End Function
    Private Function fromStringToByteConvert(ByRef data As String) As Byte()
        ' Two hex characters make one byte. For example, 10 characters give an upper bound of
        ' 4, which means 5 bytes. The input is expected to be of even length and made only of
        ' hex digits.
        Dim datas(CInt(data.Length / 2 - 1)) As Byte
        Dim j As UInt16 = 0
        Dim udata As UInt16 = CUShort(data.Length)
        For i As UInt16 = 0 To udata - 1 Step 2
            ' Val("&h30") gives 48, so each pair is read as hex.
            datas(j) = CByte(Val("&h" & data.Substring(i, 2)))
            j = j + 1
        Next
        Return datas
    End Function
End Class
