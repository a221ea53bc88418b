' Holds eight System.Timers.Timer objects, each created with default settings when the class is
' constructed, in a private array.
Imports System
Imports System.Timers
Imports System.Threading
Public Class MyTimers

    Private timers(7) As System.Timers.Timer

    Public Sub New()

        Dim c As Integer

        For c = 0 To timers.Length - 1

            timers(c) = New System.Timers.Timer()

        Next

    End Sub

    Public Sub setDataTimer(ByVal data As UInt16, ByRef msg1 As String, ByRef msg2 As String)

    End Sub

End Class
