''' <summary>
''' Holds a key and value pair that is fixed at construction. Its toString returns the value, so
''' anything that displays it through ToString shows the value text while the key stays readable on
''' its own.
''' </summary>
Public Class ModeList
    Private _value As String
    Private _key As String
    Public Sub New(ByRef key As String, ByRef value As String)

        _value = value
        _key = key
    End Sub
    Public Overrides Function toString() As String
        Return _value
    End Function
    Public ReadOnly Property key() As String
        Get
            Return _key
        End Get
    End Property
    Public ReadOnly Property value() As String
        Get
            Return _value
        End Get
    End Property
End Class
