''' <summary>
''' Pairs a display string with a position number and an optional extra data string. ToString
''' returns only the display string, so list controls show that text, while the position and data
''' stay readable. The two-argument constructor leaves the data string Nothing.
''' </summary>
Public Class ModeList 

#Region "Member"
    Private value As String
    Private valueDt As String
    Private pos As UInt16
#End Region

#Region "Constructor"
    Public Sub New(ByRef value As String, ByRef pos As UInt16)
        Me.value = value
        Me.pos = pos
    End Sub

    Public Sub New(ByRef value As String, ByRef valueData As String, ByRef pos As UInt16)
        Me.value = value
        Me.valueDt = valueData
        Me.pos = pos
    End Sub
#End Region

#Region "Method"
   Public Overrides Function ToString() As String
        Return value
    End Function
#End Region

#Region "Accessor"
    Public ReadOnly Property _pos() As UInt16
        Get
            Return pos
        End Get
    End Property

    Public ReadOnly Property _valueData() As String
        Get
            Return valueDt
        End Get
    End Property
#End Region

End Class
