' Keeps a table of managed control events, each marked as add or remove and paired with a handler,
' with at most one row per event and direction. addEvent fills the table, checkEvent reports
' whether an event is marked as removed, and events exposes the live rows.
Imports System.Windows.Forms
Public Class Events
    Public Enum ManEvents
        ClickEvent
        DoubleClickEvent
        GotFocusEvent
        LostFocusEvent
        CheckedChanged
        MouseDoubleClickEvent
    End Enum
    Public Enum PosEvent
        EventName
        EventAddRem
        EventHandler
    End Enum
    Public Enum AddRemHandler
        AddEvent
        RemEvent
    End Enum
    Private listEvents As DataTable
    Public Sub New()

        initData()
    End Sub
    Private Sub initData()
        listEvents = New DataTable
        listEvents.Columns.Add("C0", System.Type.GetType("GraficLogic.Events+ManEvents"))
        listEvents.Columns.Add("C1", System.Type.GetType("GraficLogic.Events+AddRemHandler"))
        listEvents.Columns.Add("C2", System.Type.GetType("System.EventHandler"))
    End Sub
    Public Sub addEvent(ByRef manEv As ManEvents, ByRef endis As AddRemHandler, ByRef handler As EventHandler)
        ' The filter compares the enum integers, so ClickEvent with AddEvent becomes C0 = 0 and C1
        ' = 0. A repeat call with the same event and direction finds that row and does nothing, so
        ' the first handler stays.
        Dim sel As String = String.Format("C0 = {0} and C1 = {1}", CInt(manEv), CInt(endis))
        Dim rowsP() As DataRow = listEvents.Select(sel)
        If rowsP.Length = 0 Then
            Dim rw As DataRow = listEvents.NewRow
            rw(0) = manEv
            rw(1) = endis
            rw(2) = handler
            listEvents.Rows.Add(rw)
        End If
    End Sub
    Public Function checkEvent(ByRef manEv As ManEvents) As Boolean
        'check the status 3 add/rem event
        'ritorna true se l'evento non è mai stato annullato
        'false se l'evento is been removed
        Dim sel As String = String.Format("C0 = {0}", CInt(manEv))
        Dim rowsP() As DataRow = listEvents.Select(sel)
        If rowsP.Length <> 0 Then
            ' Only the first row that Select returns counts. If an event has both an add row and a
            ' remove row, the result depends on which comes first. An event that was never
            ' registered yields True.
            Dim lastsituation As AddRemHandler = DirectCast(rowsP(0).Item(1), AddRemHandler)
            If lastsituation = AddRemHandler.RemEvent Then
                Return False
            End If
        End If
        Return True
    End Function
    Public Function events() As DataRowCollection
        Return listEvents.Rows
    End Function
End Class
