' Wraps common file-system operations in Shared methods that mostly report results as enum codes
' instead of throwing. These cover checking and creating directories, checking, copying and
' deleting files, and listing file names in a folder. deleteFile depends on isExistFile, and both
' getAllFiles overloads depend on isExistDirectory. The filtered listing reads its search patterns
' and exclusion fragments from a Filter object.
Imports System.IO
'disponibili tutte le funzionalità di file i/o
Public Class FileUtility

    ''' <summary>
    ''' filePreset (1) means the file exists. pathDbFileError (2) covers both a missing file and a
    ''' path that makes FileInfo throw.
    ''' </summary>
    Enum isExistFileMessage
        pathDbFileError = 2
        filePreset = 1
    End Enum

    Enum DeleteFileMessage
        DeleteOk
        DeleteError
    End Enum

    Enum CreateDirectoryMessage
        DirectoryCreated = 3
        DirectoryNotCreated
        DirectoryAlreadyExist
    End Enum


    Public Shared Function isExistDirectory(ByVal value As String) As Boolean
        Return My.Computer.FileSystem.DirectoryExists(value)
    End Function

    Public Shared Function createDirectory(ByVal value As String) As CreateDirectoryMessage
        Try
            ' An existing directory is reported as DirectoryAlreadyExist without touching it. Any
            ' exception from the check or the creation returns DirectoryNotCreated.
            If Not My.Computer.FileSystem.DirectoryExists(value) Then
                My.Computer.FileSystem.CreateDirectory(value)
                Return CreateDirectoryMessage.DirectoryCreated
            Else
                Return CreateDirectoryMessage.DirectoryAlreadyExist
            End If
        Catch ex As Exception
            Return CreateDirectoryMessage.DirectoryNotCreated
        End Try
    End Function

    Public Shared Function isExistFile(ByVal value As String) As isExistFileMessage
        Try
            Dim infoFile As New System.IO.FileInfo(value)

            If infoFile.Exists Then Return isExistFileMessage.filePreset

        Catch ex As Exception
            Return isExistFileMessage.pathDbFileError
        End Try
        Return isExistFileMessage.pathDbFileError
    End Function

    'override indica la sovrascrizione della destinazione se presente
    Public Shared Sub copyFile(ByRef origine As String, ByRef dest As String, ByRef override As Boolean)
        ' Unlike the other members, exceptions propagate to the caller. With override False, an
        ' existing dest makes File.Copy throw.
        IO.File.Copy(origine, dest, override)
    End Sub

    'rimuove un file dal disco
    Public Shared Function deleteFile(ByVal value As String) As FileUtility.isExistFileMessage
        ' The result is typed isExistFileMessage. Success returns DeleteOk, value 0, while a
        ' missing file or a failed delete both return filePreset, value 1, the same number as
        ' DeleteError.
        Try
            If isExistFile(value) = isExistFileMessage.filePreset Then
                Dim fileToDelete As System.IO.FileInfo = New System.IO.FileInfo(value)
                fileToDelete.Delete()
                Return DeleteFileMessage.DeleteOk
            Else
                Return isExistFileMessage.filePreset
            End If
        Catch ex As Exception
            Return isExistFileMessage.filePreset
        End Try
    End Function

    'Restituisce tutte le risorse presenti in una cartella
    Public Shared Function getAllFiles(ByVal value As String) As String()
        ' Returns bare file names, not full paths. A missing folder gives Nothing and an empty
        ' folder gives an empty array.
        If isExistDirectory(value) Then
            Dim directories As New System.IO.DirectoryInfo(value)
            Dim driver As System.IO.FileInfo() = directories.GetFiles()
            Dim temp As Generic.List(Of String) = New Generic.List(Of String)
            For Each part As System.IO.FileInfo In driver
                temp.Add(part.Name)
            Next
            Return temp.ToArray
        End If
        'se non esiste la cartella
        Return Nothing
    End Function


    'Restituisce tutte le risorse presenti in una cartella filtrate secondo la classe filter
    Public Shared Function getAllFiles(ByVal value As String, ByVal filter As Filter) As String()
        'se la cartella esiste
        If isExistDirectory(value) Then
            Dim directories As New System.IO.DirectoryInfo(value)
            Dim driver As System.IO.FileInfo()

            'In driver carico tutti i paths filtrati
            Dim temp As New Generic.List(Of String)
            'filtro per le estensioni
            Dim exts As String() = filter.extensions
            ' No extensions in the filter means one "*.*" pattern, so every file is listed. Each
            ' entry is passed to GetFiles as a search pattern.
            If exts Is Nothing Then exts = New String() {"*.*"}

            Dim nm As String() = filter.names

            'Con l'estensione filtro
            For Each valExt As String In exts
                driver = directories.GetFiles(valExt)
                If driver Is Nothing Then Continue For
                'senza il nome del file
                If nm Is Nothing Then
                    For Each part As System.IO.FileInfo In driver
                        temp.Add(part.Name)
                    Next
                Else
                    For Each part As System.IO.FileInfo In driver
                        For Each nameInExl As String In nm
                            ' Names act as exclusions: a file whose name contains any fragment,
                            ' ignoring case, jumps to esito and is skipped. A file matching two
                            ' extension patterns is added twice.
                            If part.Name.ToLower.Contains(nameInExl.ToLower) Then GoTo esito
                        Next
                        temp.Add(part.Name)
esito:
                    Next
                End If
            Next

            ' Unlike the unfiltered overload, an empty result returns Nothing rather than an empty
            ' array.
            If temp.Count > 0 Then Return temp.ToArray
        End If
        'se non esiste la cartella
        Return Nothing
    End Function


End Class
