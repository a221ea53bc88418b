' Converts an Image into a byte array holding its JPEG encoding, for storage as raw bytes.
Imports System.IO

Module ShareFunctions
    Function getImageArray(ByRef image As Image) As Byte()
        Dim byteImage As Byte() = Nothing
        Using mstream As New MemoryStream()
            image.Save(mstream, Imaging.ImageFormat.Jpeg)

            byteImage = mstream.ToArray()
            Return byteImage
        End Using
    End Function
End Module
