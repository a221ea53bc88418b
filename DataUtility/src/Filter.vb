''' <summary>
''' Collects extension search patterns and name fragments for FileUtility.getAllFiles. Empty lists
''' report Nothing, so getAllFiles falls back to "*.*" and excludes no names.
''' </summary>
Public Class Filter

    Private ext As New Generic.List(Of String)
    Private name As New Generic.List(Of String)

    Public Sub addExtension(ByRef val As String)
        ext.Add(val)
    End Sub

    Public Sub addName(ByRef val As String)
        name.Add(val)
    End Sub

    Public ReadOnly Property extensions As String()
        Get
            If ext.Count = 0 Then Return Nothing
            Return ext.ToArray
        End Get
    End Property

    Public ReadOnly Property names As String()
        Get
            If name.Count = 0 Then Return Nothing
            Return name.ToArray
        End Get
    End Property

End Class
