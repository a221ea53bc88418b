Public Class ConvertData

    'head  :   rappresenta l'inizio della stringa esadecimale
    'comp  :   lunghezza della rappresentazione esadecimale
    'val   :   valore da convertire in esadecimale
    Public Shared Function valueToHex(ByRef comp As Integer, ByRef head As String, ByRef val As Object) As String
        ' comp sets the minimum digit count, zero-padded: comp 4, head "0x", val 255 gives
        ' "0x00ff". val must be an integral type for the "x" format.
        Dim fmt As String = "{0:x" & comp & "}"

        Return head & String.Format(fmt, val)
    End Function
    'comp  :   lunghezza della rappresentazione esadecimale
    'val   :   valore(i) da convertire in esadecimale
    Public Shared Function valueToHex(ByRef comp As Integer, ByRef head As String, ByRef val As Byte()) As String
        Dim sRet As String = ""
        Dim fmt As String = "{0:x" & comp & "}"
        Dim bt As Byte

        For Each bt In val
            ' head is repeated before every byte: {1, 255}, comp 2, head " " gives " 01 ff". An
            ' empty array gives "".
            sRet += head & String.Format(fmt, bt)
        Next

        Return sRet
    End Function

End Class
