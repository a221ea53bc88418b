' Copies configuration kept in the database into an RFID reader's setup through rfidSetup, turning
' each stored value into the character string that a setup command key expects.
' loadDataFromDbIntoSetup drives the order: a full-length buffer first, then time ranges, rules,
' per-device resources, plant id and keys, and the reader id last. Each loader reads a DataSet,
' encodes row values as bit masks, hex bytes, padded slot lists or integers, and sends one
' MessageSetup per command key through writeSetup. Multi-byte numbers are packed high byte first,
' one character per byte.
Imports EntryPoint.GestioneDb
Imports H680Protocol
Imports H680Protocol.SetupCommand

Imports DataUtility
Public Class DbSetupFusion
    ''' <summary>
    ''' Writes every setup section for the given reader in a fixed order, so a later write to the
    ''' same key replaces an earlier one.
    ''' </summary>
    Public Sub loadDataFromDbIntoSetup(idReader As String)

        ' A zero-filled byte buffer as long as the whole setup goes to writeAllDataSetup before
        ' any per-field writes.
        Dim sizeData As Integer = rfidSetup.lengthDataSetup()
        Dim dataR(sizeData - 1) As Byte
        Dim msgd As MessageSetup = New MessageSetup(dataR)
        sizeData = rfidSetup.writeAllDataSetup(msgd)

        Me.loadDataRangeTimeFromDbIntoSetup()
        Me.loadDataRuleFromDbIntoSetup()
        Me.loadDataConfigDeviceFromDbIntoSetup(idReader)
        Me.loadDataCommon()
        Me.loadIdReader(idReader)

    End Sub
    Public Sub loadDataFromSetupIntoDb()

    End Sub
    ''' <summary>
    ''' Packs one time-range row into characters: index 0 is a weekday bit mask, and each later
    ''' index is one time column parsed from hex text.
    ''' </summary>
    Private Function elaborateRowForSetup(ByRef row As DataRow, _
                                          ByRef dataWeek() As String, _
                                          ByRef dataTime() As String) As Char()
        Dim dati(8) As Char
        Dim key As String
        Dim value As Byte
        Dim valBit As Byte = 0
        Dim pos As Integer
        Dim val7 As Byte = 0

        ' Walking the day columns backwards leaves the first column in bit 0 and the last in the
        ' highest used bit.
        For i = dataWeek.Length - 1 To 0 Step -1
            key = dataWeek(i)
            value = row(key)
            val7 <<= 1
            val7 += (value And &H1)
        Next
        ' With seven day columns, the shifts rotate the last day into bit 0 and move days one to
        ' six into bits 1 to 6, clearing bit 7. Only the last day set gives &H01, and only the
        ' first day set gives &H02. Byte shifts drop the bits pushed out of the top.
        val7 <<= 1
        valBit = (val7 And &H80) >> 7

        val7 <<= 1
        val7 >>= 1
        val7 += valBit
        dati(0) = ChrW(val7)

        pos = 1
        For i = 0 To dataTime.Length - 1
            key = dataTime(i)
            ' The cell text is read as hex, so "1E" becomes 30. Slots in dati that have no time
            ' column stay as character 0.
            dati(pos) = ChrW(CByte(Val("&h" & CStr(row(dataTime(i))))))
            pos += 1
        Next
        Return dati
    End Function
    ''' <summary>
    ''' Returns without writing anything when the time-range query yields Nothing.
    ''' </summary>
    Private Sub loadDataRangeTimeFromDbIntoSetup()

        Dim data As DataSet = extData_Form_rangeTime()
        If data Is Nothing Then
            Return
        End If

        Dim table As DataTable = data.Tables(0)
        Dim _DataWeek() As String = ExtractData.getSubObjectString(Table_RangeTime._AllColumnsName, 2, 8)
        Dim _DataTime() As String = ExtractData.getSubObjectString(Table_RangeTime._AllColumnsName, 9, 16)


        Dim _datatimeVal() As String
        Dim _rowTimePosion As H680Protocol.SetupCommand.TimeSlot.TimePosition
        Dim _dataCharVal() As Char
        Dim msgd As H680Protocol.MessageSetup

        For j = 0 To table.Rows.Count - 1
            ' The row index becomes the TimePosition, so the row order of the query decides which
            ' slot's command keys are used.
            _rowTimePosion = j  'pos array command for time

            _datatimeVal = H680Protocol.SetupCommand.TimeSlot.allDataTimeSlot(_rowTimePosion)
            _dataCharVal = elaborateRowForSetup(table.Rows(j), _DataWeek, _DataTime)
            ' Each character is paired with the command key at the same index, so allDataTimeSlot
            ' must have at least as many entries as dati.
            For i = 0 To _dataCharVal.Length - 1
                msgd = New H680Protocol.MessageSetup(_datatimeVal(i), _dataCharVal(i))
                msgd = rfidSetup.writeSetup(msgd)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Builds a key/value table for one rule row: one row per column, with the value encoded by its
    ''' runtime type, plus a final row for the time-slot list. cmds needs one more entry than
    ''' columName.
    ''' </summary>
    Private Function elaborateRowForSetup(ByRef rowRule As DataRow, _
                                          ByRef columName() As String, _
                                          ByRef cmds() As String, _
                                          ByRef timeSlot() As Byte) As DataTable
        Dim data As Object
        Dim ret As New DataTable
        Dim slot As Integer

        ret.Columns.Add("key")
        ret.Columns.Add("value")

        For i = 0 To columName.Length - 1
            data = rowRule(columName(i))
            Dim row As DataRow = ret.NewRow
            row.Item(0) = cmds(i)
            row.Item(1) = "0".ToString
            If TypeOf data Is Boolean Then
                ' CByte(True) is 255, so the And 1 reduces the value to a single 0 or 1 character.
                row.Item(1) = ChrW(CByte(data) And 1)
            ElseIf TypeOf data Is Integer Then
                ' Integers go through Short.Parse, so only 0 to 32767 convert, and values outside
                ' that range throw. For example, 300 becomes characters &H01 and &H2C.
                Dim dByte As UShort = Short.Parse(data)
                Dim dB(1) As Char
                dB(0) = ChrW((dByte And &HFF00) >> 8)
                dB(1) = ChrW(dByte And 255)
                row.Item(1) = New String(dB)
            ElseIf TypeOf data Is String Then
                row.Item(1) = data
                ' Text is cut to 16 characters. Types other than Boolean, Integer and String keep
                ' the "0" placeholder.
                If CStr(data).Length > 16 Then
                    row.Item(1) = CStr(row.Item(1)).Substring(0, 16)
                End If

            End If
            ret.Rows.Add(row)
        Next
        'Now Add DataTimeSlot


        Dim r As DataRow = ret.NewRow
        ' The last command key carries the slot ids as one character each.
        r.Item(0) = cmds(cmds.Length - 1)
        r.Item(1) = ""
        For slot = 0 To timeSlot.Length - 1
            r(1) &= ChrW(timeSlot(slot))
        Next
        ' After the For loop, slot equals timeSlot.Length, so padding fills up to 8 with &HFF.
        ' Slots {3,5} give 03 05 FF FF FF FF FF FF, and an empty list gives eight &HFF. A list
        ' longer than eight is sent without padding.
        While slot < 8
            r(1) &= ChrW(&HFF)
            slot += 1
        End While
        ret.Rows.Add(r)

        Return ret
    End Function

    ''' <summary>
    ''' Gathers the ids of the time ranges linked to the rule's Id as bytes, so each id must be
    ''' between 0 and 255.
    ''' </summary>
    Private Function elaborateRowExtractAllRangeTimeForSetup(ByRef rowRule As DataRow) As Byte()

        Dim ret() As Byte
        Dim ds As DataSet
        Dim idColumn As String = "Id"
        Dim colunName As String
        Dim sl As Integer


        colunName = "Id"
        ds = extData_Form_newRulesList(rowRule(colunName))
        Dim table As DataTable = ds.Tables(0)
        sl = table.Rows.Count
        ' With no linked rows this ReDim makes an empty array, which later becomes eight &HFF
        ' padding characters.
        ReDim ret(sl - 1)
        For i = 0 To sl - 1
            ret(i) = Byte.Parse(table.Rows(i)(idColumn))
        Next

        Return ret
    End Function
    ''' <summary>
    ''' Sends every calendar rule, using the key/value table built by elaborateRowForSetup.
    ''' </summary>
    Private Sub loadDataRuleFromDbIntoSetup()

        Dim data As DataSet = SqlTBClassList.select_ALL_Calendar()

        If data Is Nothing Then
            Return
        End If

        Dim table As DataTable = data.Tables(0)
        Dim _DataCalendario() As String = ExtractData.getSubObjectString(SqlTBClassList.Table_ClassList._AllColumnsName, 1, 7)

        Dim rowTable As DataTable
        Dim keyCmd As String = ""
        Dim valCmd As String = ""
        Dim datatimeVal() As Byte
        Dim _rowRulePosition As H680Protocol.SetupCommand.Rules.RulesPosition
        Dim msgd As H680Protocol.MessageSetup


        Dim row As DataRow

        For j = 0 To table.Rows.Count - 1
            row = table.Rows(j)
            ' The first column picks the rule position, which selects the list of command keys for
            ' this rule.
            _rowRulePosition = Integer.Parse(row(0))  'pos array command rule

            datatimeVal = elaborateRowExtractAllRangeTimeForSetup(row)


            Dim listCmds() As String = H680Protocol.SetupCommand.Rules.allDataRule(_rowRulePosition)
            rowTable = elaborateRowForSetup(row, _DataCalendario, listCmds, datatimeVal)

            For i = 0 To rowTable.Rows.Count - 1
                keyCmd = DirectCast(rowTable.Rows(i).Item(0), String)
                valCmd = DirectCast(rowTable.Rows(i).Item(1), String)
                msgd = New H680Protocol.MessageSetup(keyCmd, valCmd)
                msgd = rfidSetup.writeSetup(msgd)
            Next
        Next
    End Sub
    ''' <summary>
    ''' For each resource of the reader, encodes ValueData according to TypeData, writes it, and
    ''' then reads the same key back. A Nothing reply shows a message box, and processing continues
    ''' with the next row.
    ''' </summary>
    Private Sub loadDataConfigDeviceFromDbIntoSetup(idReader As String)

        Dim data As DataSet = SqlTBResources.extract_AllDeviceResources(idReader)
        If Not data Is Nothing Then
            Dim row As DataRow
            Dim table As DataTable = data.Tables(0)

            Dim _keyCmd As String
            Dim _keyType As String
            Dim _keyVal As String
            Dim msgd As H680Protocol.MessageSetup
            Dim byteData As Byte
            Dim word As UShort
            Dim typeDataEnumeration As Integer = 5

            For Each row In table.Rows
                _keyCmd = row("KeyData")
                _keyType = row("TypeData")
                _keyVal = row("ValueData")
                ' TypeData 0 is a boolean flag sent as a 0 or 1 character.
                If _keyType = 0 Then
                    byteData = CBool(_keyVal) And 1
                    _keyVal = ChrW(byteData)
                ElseIf _keyType = 1 Then
                    ' TypeData 1 converts the numeric text to a character code, so "65" is sent as
                    ' character 65. TypeData 2 is a 16-bit value sent high byte first, TypeData 5
                    ' is hex text, and any other type is sent unchanged.
                    _keyVal = ChrW(_keyVal)
                ElseIf _keyType = 2 Then
                    word = UInt16.Parse(_keyVal)
                    Dim dB(1) As Char
                    dB(0) = ChrW((word And &HFF00) >> 8)
                    dB(1) = ChrW(word And 255)
                    _keyVal = New String(dB)
                ElseIf _keyType = typeDataEnumeration Then
                    _keyVal = GenerateData.convertHexStringDataString(_keyVal)
                End If
                msgd = New H680Protocol.MessageSetup(_keyCmd, _keyVal)
                msgd = rfidSetup.writeSetup(msgd)
                msgd = New H680Protocol.MessageSetup(_keyCmd)
                msgd = rfidSetup.readSetup(msgd)
                If msgd Is Nothing Then
                    MessageBox.Show("Errore in : loadDataConfigDeviceFromDbIntoSetup", "Errore setup", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' Sends the plant id as four characters, high byte first. For example, 258 becomes 00 00 01
    ''' 02.
    ''' </summary>
    Public Sub loadIdPlant(ByRef valPlant As String)
        Dim idPlant As UInteger = UInt32.Parse(valPlant)
        Dim loadDataValue As String
        Dim dB(3) As Char

        dB(3) = ChrW(idPlant And &HFF)
        dB(2) = ChrW((idPlant And &HFF00) >> 8)
        dB(1) = ChrW((idPlant And &HFF0000) >> 16)
        dB(0) = ChrW((idPlant And &HFF000000) >> 24)

        loadDataValue = New String(dB)
        Dim msgd As H680Protocol.MessageSetup = _
        New H680Protocol.MessageSetup(H680Protocol.SetupCommand.id_plant, loadDataValue)
        msgd = rfidSetup.writeSetup(msgd)

    End Sub
    ''' <summary>
    ''' Sends the plant id and then the same decoded key under every command in N_Key_Array.values.
    ''' </summary>
    Public Sub loadDataCommon()
        Dim dec As String
        Dim idPlant As String = SqlTBParameters.loadParameter(GestioneDb.User_Setup.IdPlant)
        loadIdPlant(idPlant)

        dec = SqlTBParameters.loadParameter(GestioneDb.User_Setup.IdKey)
        dec = GenerateData.convertHexStringDataString(dec)
        For Each cmd As String In N_Key_Array.values
            Dim msgd As H680Protocol.MessageSetup = New H680Protocol.MessageSetup(cmd, dec)
            msgd = rfidSetup.writeSetup(msgd)
        Next

    End Sub
    ''' <summary>
    ''' Sends the reader id as two characters, high byte first, so 513 becomes 02 01. Text outside 0
    ''' to 65535 fails in UInt16.Parse.
    ''' </summary>
    Public Sub loadIdReader(ByRef idReader As String)
        Dim idRead As UInt16 = UInt16.Parse(idReader)
        Dim _dataValue(1) As Char
        _dataValue(1) = ChrW(idRead And 255)
        _dataValue(0) = ChrW((idRead And &HFF00) >> 8)
        Dim dataConvert As String = New String(_dataValue)
        Dim msgd As H680Protocol.MessageSetup = New H680Protocol.MessageSetup(H680Protocol.SetupCommand.id_reader, dataConvert)
        msgd = rfidSetup.writeSetup(msgd)
    End Sub
End Class
