' Static helpers that produce and reshape data: MD5 hex digests of strings, object arrays, random
' numbers or serialized objects; arrays of repeated or numbered values; fixed-width padded
' strings; hex-string decoding and XOR; and row lookup and column retyping on DataTables. The MD5
' overloads for object arrays and random names all feed into the string overload, which hashes
' ASCII bytes and returns lowercase hex. hashObject instead serializes through BinaryFormatter
' under a shared lock and hashes with uppercase hex. The only shared state is the Random generator
' and the lock object, and no method has to be called before another.
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.Globalization


Public Class GenerateData


#Region "GENERATE RANDOM NAME 32bit"
    ''' <summary>
    ''' Hashes the ASCII bytes of data, so any character outside ASCII becomes '?' before hashing;
    ''' each of the 16 digest bytes becomes two lowercase hex digits, giving a 32-character string.
    ''' </summary>
    Public Shared Function getMD5(ByVal data As String) As String
        Dim md5Provider As New MD5CryptoServiceProvider
        Dim byteData = Encoding.ASCII.GetBytes(data)
        Dim byteHashData = md5Provider.ComputeHash(byteData)
        Dim md5 As String = ""
        For Each value In byteHashData
            md5 += value.ToString("x2")
        Next

        Return md5
    End Function

    ''' <summary>
    ''' Joins the ToString of each non-Nothing element with no separator and hashes the result, so
    ''' {"ab", "c"} and {"a", "bc"} give the same digest, and an array holding only Nothing hashes
    ''' the empty string.
    ''' </summary>
    Public Shared Function getMD5(ByVal data() As Object) As String
        Dim sData As String = ""

        For Each element In data
            If element Is Nothing Then
                Continue For
            End If
            sData += element.ToString
        Next

        Return getMD5(sData)
    End Function


    ''' <summary>
    ''' One generator for every call: a new Random seeded from the clock gives the same double to
    ''' calls made close together.
    ''' </summary>
    Private Shared ReadOnly randomNumber As New Random

    ''' <summary>
    ''' Hashes the text of a fresh double from the shared generator, giving a 32-character lowercase
    ''' hex name; that text follows the current culture's number format.
    ''' </summary>
    Public Shared Function getMD5() As String
        Return GenerateData.getMD5(randomNumber.NextDouble.ToString)
    End Function

#End Region

#Region "16 byte Code"

#Region "Hash Object"
    ''' <summary>
    ''' Serializes ob with BinaryFormatter and returns the uppercase hex MD5 of those bytes. An
    ''' object the formatter rejects with SerializationException yields Nothing, because
    ''' ObjectToByteArray returns Nothing and ComputeHash catches the ArgumentNullException that
    ''' follows.
    ''' </summary>
    Public Shared Function hashObject(ByVal ob As Object) As String

        Dim hashOfByteArray As String = ""

        'check for nothing!
        If ob Is Nothing Then
            Throw New ArgumentNullException("Null as parameter is not allowed")
        End If
        Try
            'first serialize the object to an byte array
            Dim objectAsByte As Byte() = ObjectToByteArray(ob)

            'at least compute the hash
            hashOfByteArray = ComputeHash(objectAsByte)

            'done
            Return hashOfByteArray


        Catch ex As Reflection.AmbiguousMatchException

            ' Only AmbiguousMatchException is rewrapped; other exceptions from serialization or
            ' hashing propagate unchanged.
            Throw New ApplicationException("Could not definitly decide if object is serializable. Message:" & ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Returns the serialized bytes, or Nothing on SerializationException; the stream is closed in
    ''' Finally after ToArray has already copied its contents.
    ''' </summary>
    Private Shared Function ObjectToByteArray(ByVal objectToSerialize As Object) As Byte()
        Dim ms As New MemoryStream
        Dim bf As New BinaryFormatter
        Try
            ' The shared locker lets only one thread serialize at a time across all callers of
            ' hashObject.
            SyncLock locker
                bf.Serialize(ms, objectToSerialize)
            End SyncLock
            Return ms.ToArray
        Catch ex As Runtime.Serialization.SerializationException
            Return Nothing
        Finally
            ms.Close()
        End Try
    End Function

    ''' <summary>
    ''' Uses uppercase "X2", unlike the lowercase "x2" in getMD5, so digests from the two paths can
    ''' only be compared as strings if case is ignored.
    ''' </summary>
    Private Shared Function ComputeHash(ByRef objectAsBytes As [Byte]()) As String

        Dim _md5 As MD5 = New MD5CryptoServiceProvider()
        Try
            Dim result As [Byte]() = _md5.ComputeHash(objectAsBytes)

            ' Build the final string by converting each byte
            ' into hex and appending it to a StringBuilder
            Dim sb As New StringBuilder()
            For i As Integer = 0 To result.Length - 1
                sb.Append(result(i).ToString("X2"))
            Next

            ' And return it
            Return sb.ToString()

        Catch ex As ArgumentNullException
            'objectAsBytes is null
            Console.WriteLine("Hash has not been generated.")
            ' Reached when objectAsBytes is Nothing, which is how a failed serialization in
            ' ObjectToByteArray arrives here; the message goes to the console and the caller gets
            ' Nothing.
            Return Nothing


        End Try

    End Function

    ''' <summary>
    ''' Shared lock object guarding BinaryFormatter.Serialize in ObjectToByteArray; as a shared
    ''' field initializer it exists before any shared method runs.
    ''' </summary>
    Private Shared locker As New Object
#End Region

#End Region

#Region "INCREMENT"
    ''' <summary>
    ''' Returns the numbers 0 to data-1 as strings, with a leading zero below 10. For example, data
    ''' = 12 gives "00", "01", ..., "09", "10", "11", and data = 0 gives an empty array.
    ''' </summary>
    Public Shared Function getValueInc(ByVal data As Integer) As String()


        Dim sData As String()

        ReDim sData(data - 1)

        For index As Integer = 0 To data - 1

            ' Only one zero is ever added, so values of 100 or more come out three digits wide.
            If index < 10 Then

                sData(index) = "0" + index.ToString()
            Else
                sData(index) = index.ToString()

            End If

        Next

        Return sData

    End Function

    ''' <summary>
    ''' Appends the position to the prefix without padding; for example, index "A" and len 3 give
    ''' "A0", "A1", "A2", and len 0 gives an empty array.
    ''' </summary>
    Public Shared Function getArrayValuesWithCount(ByVal index As String, ByVal len As Integer) As String()

        Dim index_ As Integer


        Dim values(len - 1) As String

        For index_ = 0 To len - 1
            values(index_) = index & index_
        Next

        Return values

    End Function

    ''' <summary>
    ''' Fills len elements with the same string index; len 0 gives an empty array.
    ''' </summary>
    Public Shared Function getArrayValues(ByVal index As String, ByVal len As Integer) As String()

        Dim index_ As Integer


        Dim values(len - 1) As String

        For index_ = 0 To len - 1
            values(index_) = index
        Next

        Return values
    End Function
#End Region

#Region "SELECT ROW"
    ''' <summary>
    ''' Returns the position of the first row whose cell in column nameC equals valueC, or -1 if the
    ''' column is absent or no row matches.
    ''' </summary>
    Public Shared Function selectRow(ByRef nameC As String, ByRef valueC As String, ByRef table As DataTable) As Integer


        If table.Columns.Contains(nameC) = False Then
            Return -1
        End If

        Dim maxRows As Integer = CInt(table.Rows.Count)

        For row As Integer = 0 To maxRows - 1
            ' Object.Equals on the boxed cell value matches only a String cell with the same
            ' characters, so an Int32 cell holding 5 does not match "5", and DBNull cells never
            ' match.
            If table.Rows(row).Item(nameC).Equals(valueC) Then
                Return row
            End If
        Next

        Return -1

    End Function
#End Region

#Region "Arrays"
    ''' <summary>
    ''' Returns len bytes all set to index; for example, (&amp;HFF, 4) gives {&amp;HFF, &amp;HFF,
    ''' &amp;HFF, &amp;HFF}.
    ''' </summary>
    Public Shared Function generateDataByteArray(ByVal index As Byte, ByVal len As Integer) As Byte()

        Dim index_ As Integer
        Dim data(len - 1) As Byte

        For index_ = 0 To len - 1
            data(index_) = index
        Next

        Return data

    End Function

#End Region

#Region "ALIGNMENT DATA"

    ''' <summary>
    ''' Names the side the text is pushed to: right pads on the left, left pads on the right, and
    ''' center splits the padding.
    ''' </summary>
    Public Enum AlignmentString
        right = 0
        center
        left
    End Enum

    ''' <summary>
    ''' Pads or cuts data to exactly len characters. Longer text keeps its first len characters
    ''' whatever pos is, and Nothing returns Nothing.
    ''' </summary>
    Public Shared Function alignmentDataString(ByRef data As String, ByRef len As Integer, ByRef pos As AlignmentString) As String

        Dim strData As String
        Dim intSpace As Integer
        Dim spaceChar As Char

        If data Is Nothing Then
            Return Nothing
        End If


        If (data.Length = len) Then

            Return data


        ElseIf (data.Length > len) Then


            Return data.Substring(0, len)


        Else

            strData = ""

            Select Case pos


                Case AlignmentString.right

                    intSpace = len - data.Length
                    spaceChar = " "
                    strData = generateStringFromChar(spaceChar, intSpace) + data


                Case AlignmentString.center

                    ' The division gives a Double that is rounded to even when stored in the
                    ' Integer. With len 10, a 3-character string gives 3.5, stored as 4 left
                    ' spaces, while a 5-character string gives 2.5, stored as 2.
                    intSpace = CInt(len - data.Length) / 2
                    spaceChar = " "

                    strData = generateStringFromChar(spaceChar, intSpace)
                    strData += data

                    ' The right padding is whatever is left over, so the result is exactly len
                    ' characters even when the left share was rounded up.
                    intSpace = len - strData.Length

                    strData += generateStringFromChar(spaceChar, intSpace)

                Case AlignmentString.left

                    intSpace = len - data.Length
                    spaceChar = " "
                    strData = data + generateStringFromChar(spaceChar, intSpace)


            End Select

            Return strData


        End If

    End Function

    ''' <summary>
    ''' Repeats data len times; a len of zero or less yields the empty string.
    ''' </summary>
    Public Shared Function generateStringFromChar(ByRef data As Char, ByRef len As Integer) As String

        Dim x As Integer = 0
        Dim str As String = ""

        For x = 0 To len - 1
            str += data
        Next

        Return str

    End Function

#End Region

#Region "SPPECIALS CONVERSIONS FROM STRING to BYTES"

    ''' <summary>
    ''' Parses each pair of hex digits into one byte; for example, "0A1F" gives {&amp;H0A,
    ''' &amp;H1F}. Odd-length input returns Nothing, empty input gives an empty array, and a non-hex
    ''' pair makes Byte.Parse throw FormatException.
    ''' </summary>
    Public Shared Function convertHexStringDataByte(ByRef data As String) As Byte()

        Dim len As Integer
        Dim c As Integer
        Dim temp As Integer
        Dim arrayChar() As Char
        Dim arraybyte() As Byte

        If data.Length Mod 2 <> 0 Then
            Return Nothing
        End If

        ' The length is even here, so the division is exact.
        len = data.Length / 2

        c = 0
        temp = 0

        arrayChar = data.ToArray()
        ReDim arraybyte(len - 1)

        While (c < len)

            arraybyte(c) = Byte.Parse(arrayChar(temp) + arrayChar(temp + 1), Globalization.NumberStyles.HexNumber)

            c += 1
            temp += 2

        End While

        Return arraybyte

    End Function


    ''' <summary>
    ''' Decodes hex pairs like convertHexStringDataByte but turns each byte into the character with
    ''' that code through ChrW; for example, "4142" gives "AB". Odd length returns Nothing, and a
    ''' non-hex pair throws.
    ''' </summary>
    Public Shared Function convertHexStringDataString(ByRef data As String) As String

        Dim len As Integer
        Dim c As Integer
        Dim temp As Integer
        Dim charArray() As Char
        Dim byteArray() As Byte
        Dim valueString As String
        Dim value As Byte
        If data.Length Mod 2 <> 0 Then
            Return Nothing
        End If

        len = data.Length / 2

        c = 0
        temp = 0


        charArray = data.ToArray()
        ReDim byteArray(len - 1)

        valueString = ""
        While (c < len)

            value = Byte.Parse(charArray(temp) + charArray(temp + 1), Globalization.NumberStyles.HexNumber)
            valueString += ChrW(value)
            c += 1
            temp += 2

        End While

        Return valueString

    End Function

    ''' <summary>
    ''' XORs the arrays position by position; for example, {&amp;HF0, &amp;H0F} with {&amp;HFF,
    ''' &amp;HFF} gives {&amp;H0F, &amp;HF0}. Arrays of different lengths return Nothing.
    ''' </summary>
    Public Shared Function xorOperation(ByRef data1() As Byte, ByRef data2() As Byte) As Byte()

        Dim c As Integer
        Dim xorOp() As Byte

        If data1.Length <> data2.Length Then
            Return Nothing
        End If
        ReDim xorOp(data1.Length - 1)

        For c = 0 To data1.Length - 1

            xorOp(c) = data1(c) Xor data2(c)

        Next

        Return xorOp

    End Function

    ''' <summary>
    ''' True only for even-length strings in which every character is a hex digit, which is the
    ''' input the hex converters accept; the empty string returns True.
    ''' </summary>
    Public Shared Function checkHexData(ByRef data As String) As Boolean

        If data.Length Mod 2 <> 0 Then
            Return False
        End If

        Try
            Dim charArray() As Char = data.ToArray()
            For Each c As Char In charArray
                ' Each Char is parsed alone as a one-digit hex string, and any failure lands in
                ' the Catch and gives False.
                Byte.Parse(c, Globalization.NumberStyles.HexNumber)
            Next

            Return True

        Catch ex As Exception
            Return False
        End Try


    End Function

#End Region

#Region "BYTE[] to CHAR[]"

    ''' <summary>
    ''' Maps each byte to a character through Chr, which for values 128 to 255 depends on the
    ''' system's ANSI code page, unlike the ChrW used in convertHexStringDataString; values below
    ''' 128 map the same way in both.
    ''' </summary>
    Public Shared Function byteArrayIntoCharArray(ByRef data() As Byte) As Char()

        Dim c As Integer = 0
        Dim len As Integer = data.Length
        Dim charArray(len - 1) As Char

        While (c < len)

            charArray(c) = Chr(data(c))
            c += 1

        End While

        Return charArray

    End Function

#End Region

#Region "MANIPULATE DATATABLE"

    ''' <summary>
    ''' Copies data into a new table named "newType", keeping each column's name, ReadOnly and
    ''' Namespace and setting its DataType from type_ at the same position. Returns Nothing when
    ''' type_ and the column count differ in length.
    ''' </summary>
    Public Shared Function convertColumnType(ByRef data As DataTable, ByRef type_() As Type) As DataTable

        Dim newDt As DataTable
        Dim newRow As DataRow
        Dim value As Object
        Dim currentType As Type


        ' The order matters, because the branches below test tempTypes by index: index 6 must stay
        ' Int32, index 9 String, and so on.
        Dim tempTypes As Type() = {GetType(Boolean), GetType(Byte), GetType(Char), GetType(DateTime), GetType(Double), GetType(Decimal), GetType(Int32), GetType(Int64), GetType(Int16), GetType(String)}

        'check number of columns 
        If data.Columns.Count <> type_.Length Then
            Return Nothing
        End If

        newDt = New DataTable("newType")
        For column As Integer = 0 To data.Columns.Count - 1
            newDt.Columns.Add(data.Columns(column).ColumnName)
            newDt.Columns(column).ReadOnly = data.Columns(column).ReadOnly
            newDt.Columns(column).Namespace = data.Columns(column).Namespace
            newDt.Columns(column).DataType = type_(column)
        Next

        For row As Integer = 0 To data.Rows.Count - 1

            newRow = newDt.NewRow

            For column As Integer = 0 To data.Columns.Count - 1


                value = data.Rows(row).Item(column)
                currentType = type_(column)

                ' DBNull stays DBNull, values already of the target type pass unchanged,
                ' and a failed conversion also becomes DBNull. Types not in tempTypes are
                ' passed on as they are.
                If IsDBNull(value) = True Then
                    value = DBNull.Value
                ElseIf value.GetType.Equals(currentType) = False Then

                    Try
                        If currentType.Equals(tempTypes(0)) = True Then
                            value = CBool(value)
                        ElseIf currentType.Equals(tempTypes(1)) = True Then
                            value = CByte(value)

                        ElseIf currentType.Equals(tempTypes(2)) = True Then
                            value = CChar(value)

                        ElseIf currentType.Equals(tempTypes(3)) = True Then
                            value = CDate(value)

                        ElseIf currentType.Equals(tempTypes(4)) = True Then
                            value = CDbl(value)

                        ElseIf currentType.Equals(tempTypes(5)) = True Then
                            value = CDec(value)

                        ElseIf currentType.Equals(tempTypes(6)) = True Then
                            value = CInt(value)
                        ElseIf currentType.Equals(tempTypes(7)) = True Then
                            value = CLng(value)
                        ElseIf currentType.Equals(tempTypes(8)) = True Then
                            value = CShort(value)

                        ElseIf currentType.Equals(tempTypes(9)) = True Then
                            value = CStr(value)

                        End If
                    Catch ex As Exception
                        value = DBNull.Value
                    End Try

                End If

                newRow(column) = value

            Next

            newDt.Rows.Add(newRow)

        Next

        Return newDt

    End Function

#End Region

End Class
