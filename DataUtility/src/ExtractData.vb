''' <summary>
''' Gathers helpers that pull data out of object arrays, embedded assembly resources, DataRow and
''' DataGridViewRow objects, and that reorder fixed-size blocks of a string. Most members are
''' Shared. The resource methods are instance members because EsportaRisorsaFromProject stores any
''' exception it catches in errorMessage, which errorDataMessage exposes, so the property must be
''' read on the same instance after an export call. The one-argument GetAllResourcesName returns the
''' full resource IDs that EsportaRisorsaFromProject expects as pResourceID.
''' </summary>
Public Class ExtractData
    Inherits NativeWindow

    Private errorMessage As Exception

    Enum EsportaRisorsaFromProjectMessage
        fileCreated
        fileNotCreated
        fileNotPresent
    End Enum

    ''' <summary>
    ''' Returns elements start through endd inclusive, so start 2 and endd 4 give three strings. An
    ''' endd past the last index, or a start beyond the length, yields Nothing. Each copied element
    ''' must be a String or Nothing, since Array.Copy casts it into the String array.
    ''' </summary>
    Public Shared Function getSubObjectString(ByRef data As Object(), ByVal start As Integer, ByVal endd As Integer) As String()


        If start > data.Length Then Return Nothing
        If endd >= data.Length Then Return Nothing


        Dim temp As String() = New String(endd - start) {}
        Array.Copy(data, start, temp, 0, temp.Length)

        Return temp
    End Function

    Public Sub New()

    End Sub

    'trova ed estrapola tutte le risorse interne in formato stringa
    Public Function GetAllResourcesName(ByRef assembly As Reflection.Assembly) As String()
        Return assembly.GetManifestResourceNames
    End Function

    Public Function GetAllResourcesName(ByRef assembly As Reflection.Assembly, ByRef name As String) As String()
        Dim risorseEsterne As String() = assembly.GetManifestResourceNames
        Dim lenValue As UInt16
        ' lenName counts the prefix plus its dot, so name "App" gives 4 and "App.logo.png" becomes
        ' "logo.png". The cut is by character count only, and every resource name is trimmed
        ' whether or not it starts with that prefix.
        Dim lenName As Int16 = Int16.Parse((name & ".").Length.ToString)

        For cont As Integer = 0 To risorseEsterne.Length - 1
            lenValue = risorseEsterne(cont).Length - lenName
            risorseEsterne(cont) = risorseEsterne(cont).Substring(lenName, lenValue)
        Next
        Return risorseEsterne
    End Function
    'estrapola la risorsa da un progetto e la salva su file esterno
    Public Function EsportaRisorsaFromProject(ByRef assembly As Reflection.Assembly, ByVal pResourceID As String, ByVal pNewFileName As String) As EsportaRisorsaFromProjectMessage

        ' A resource ID not found in the assembly gives a Nothing stream, which is reported as
        ' fileNotPresent before any file is created.
        Using resourceStream As System.IO.Stream = assembly.GetManifestResourceStream(pResourceID)

            If resourceStream Is Nothing Then Return EsportaRisorsaFromProjectMessage.fileNotPresent

            Try
                ' FileMode.Create overwrites an existing target file. Failures opening or writing
                ' it fall into the Catch and return fileNotCreated.
                Using sourceStream As System.IO.Stream = _
                        New System.IO.FileStream(pNewFileName, _
                                                 System.IO.FileMode.Create, _
                                                 System.IO.FileAccess.Write, _
                                                 System.IO.FileShare.Write)

                    ' Copies in chunks of 32768 bytes until Read returns zero, writing only the
                    ' bytes actually read in each pass.
                    Dim buffer As Byte() = New Byte(32767) {}

                    Do
                        Dim bytesRead As Integer = resourceStream.Read(buffer, 0, buffer.Length)
                        If bytesRead <= 0 Then Exit Do
                        sourceStream.Write(buffer, 0, bytesRead)
                    Loop

                End Using

                Return EsportaRisorsaFromProjectMessage.fileCreated

            Catch ex As Exception
                ' Kept for errorDataMessage. A later successful export does not clear it, so it
                ' holds the last failure.
                errorMessage = ex
                Return EsportaRisorsaFromProjectMessage.fileNotCreated
            End Try
        End Using

    End Function

    'restituisce i valori allocati in un dataRow inseriti in una stringa
    Public Shared Function getAllValueFromRow(ByRef row As DataRow) As String()
        ' Each slot of the result matches a column. DBNull, Nothing and any type other than
        ' String, Boolean, Integer, Short or Byte leave the slot Nothing, and the others become
        ' their string form, e.g. True gives "True".
        If row Is Nothing Then Return Nothing

        Dim ris As String() = New String(row.ItemArray.Length - 1) {}
        For cont As Integer = 0 To row.ItemArray.Length - 1

            If IsDBNull(row(cont)) Then Continue For
            If row(cont) Is Nothing Then Continue For
            If TypeOf (row(cont)) Is String Then
                ris(cont) = row(cont)
            ElseIf TypeOf (row(cont)) Is Boolean Then
                ris(cont) = CBool(row(cont))
            ElseIf TypeOf (row(cont)) Is Integer Then
                ris(cont) = CInt(row(cont))
            ElseIf TypeOf (row(cont)) Is Short Then
                ris(cont) = CInt(CShort(row(cont)))
            ElseIf TypeOf (row(cont)) Is Byte Then
                ris(cont) = CByte(row(cont))
            End If

        Next
        Return ris
    End Function


    'restituisce i valori allocati in un dataRow inseriti in una stringa
    Public Shared Function getAllValueFromRow(ByRef row As DataGridViewRow) As String()

        If row Is Nothing Then Return Nothing

        Dim len As Integer = row.Cells.Count - 1
        Dim ris As String() = New String(len) {}



        For cont As Integer = 0 To len
            ' Any exception raised while reading a cell is caught and leaves that slot Nothing, so
            ' one bad cell does not stop the remaining columns.
            Try
                If IsDBNull(row.Cells(cont).Value) Then Continue For
                If row.Cells(cont) Is Nothing Then Continue For
                If TypeOf (row.Cells(cont).Value) Is String Then
                    ris(cont) = row.Cells(cont).Value
                    Continue For
                ElseIf TypeOf (row.Cells(cont).Value) Is Boolean Then
                    ris(cont) = CBool(row.Cells(cont).Value)
                    Continue For
                ElseIf TypeOf (row.Cells(cont).Value) Is Integer Then
                    ris(cont) = CInt(row.Cells(cont).Value)
                    Continue For
                ElseIf TypeOf (row.Cells(cont).Value) Is Short Then
                    ris(cont) = CInt(CShort(row.Cells(cont).Value))
                    Continue For
                ElseIf TypeOf (row.Cells(cont).Value) Is Byte Then
                    ris(cont) = CByte(row.Cells(cont).Value)
                    Continue For
                End If
            Catch ex As Exception
                ris(cont) = Nothing
            End Try
        Next
        Return ris
    End Function

    Public Shared Function getInfoFile(ByVal sFilePath As String) As InfoFile
        Return New InfoFile(sFilePath)
    End Function

    Public ReadOnly Property errorDataMessage As Exception
        Get
            Return errorMessage
        End Get
    End Property

    'restituisce una stringa senza la presenza di segni di spaziatura o punteggiatura
    ' e swappata nel formato richiesto
    Public Shared Function swapStringData(ByVal dataString As String, ByVal len As UInt32) As String
        'controllo che la stringa sia divisibile per il numero len
        Dim mylen As UInt32 = dataString.Length
        ' Reverses the order of len-character blocks while keeping each block intact: "AABBCC"
        ' with len 2 fills swap from the end, giving "CCBBAA". A length not divisible by len
        ' returns Nothing, an empty string returns an empty string, and len must be non-zero for
        ' the Mod.
        If (mylen Mod len) <> 0 Then Return Nothing

        Dim digits() As Char = dataString.ToCharArray()
        Dim swap(dataString.Length - 1) As Char

        Dim i As UInt32 = 0
        Do While i < dataString.Length
            mylen -= len
            Array.Copy(digits, i, swap, mylen, len)
            i += len
        Loop

        Return New String(swap)

    End Function


End Class
