' Reads the version-resource fields and file-system attributes of one file once, at construction,
' and keeps them as strings that callers look up by InfoField.
Imports System.Diagnostics
Imports System.IO


Public Class InfoFile

    Enum InfoField
        CompanyName
        FileName
        ProductName
        FileVersion
        Comments
        IsPatched
        LegalCopyright
        LegalTrademarks
        FileDescription
        InternalName
        Attributes
        CreationTime_ToLongDateString
        CreationTime_ToLongTimeString
        LastAccessTime_ToLongDateString
        LastAccessTime_ToLongTimeString
        LastWriteTime_ToLongDateString
        LastWriteTime_ToLongTimeString
        Length
        IsReadOnly
    End Enum

    ''' <summary>
    ''' Holds 19 values in InfoField order, with the constructor writing position n for enum member
    ''' n. Adding a field means extending the enum, this bound and the constructor together.
    ''' </summary>
    Private info(18) As String

    Public Sub New(ByVal sFilePath As String)


        Dim fvi As FileVersionInfo

        Dim fi As FileInfo
        fvi = FileVersionInfo.GetVersionInfo(sFilePath)
        fi = New FileInfo(sFilePath)


        'Ottiene informazioni sulle versioni del file

        info(0) = fvi.CompanyName
        info(1) = fvi.FileName
        info(2) = fvi.ProductName
        info(3) = fvi.FileVersion
        info(4) = fvi.Comments
        info(5) = fvi.IsPatched.ToString
        info(6) = fvi.LegalCopyright
        info(7) = fvi.LegalTrademarks

        info(8) = fvi.FileDescription
        info(9) = fvi.InternalName

        info(10) = fi.Attributes.ToString
        ' Dates and times are formatted with the current culture's long patterns, so the stored
        ' text differs between locales.
        info(11) = fi.CreationTime.ToLongDateString
        info(12) = fi.CreationTime.ToLongTimeString


        info(13) = fi.LastAccessTime.ToLongDateString
        info(14) = fi.LastAccessTime.ToLongTimeString
        info(15) = fi.LastWriteTime.ToLongDateString
        info(16) = fi.LastWriteTime.ToLongTimeString

        info(17) = fi.Length.ToString
        info(18) = fi.IsReadOnly.ToString

    End Sub

    Default Public ReadOnly Property _getValues(ByVal enumPos As InfoField) As String
        Get
            ' The enum value is used directly as the array index.
            Return info(enumPos)
        End Get

    End Property

End Class
