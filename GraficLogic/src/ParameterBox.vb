''' <summary>
''' Bundles one Properties and one Events instance, both given to the constructor and returned
''' unchanged through read-only properties, so they travel together as a single argument.
''' </summary>
Public Class ParameterBox
    Private prop As Properties
    Private events_ As Events
    Public Sub New(ByRef ob As GraficLogic.Properties, ByRef ev As Events)
        prop = ob
        events_ = ev
    End Sub
    Public ReadOnly Property Properties() As Properties
        Get
            Return prop
        End Get
    End Property
    Public ReadOnly Property Events() As Events
        Get
            Return events_
        End Get
    End Property
End Class
