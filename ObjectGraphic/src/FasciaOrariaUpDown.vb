''' <summary>
''' Exposes two read-only pass-throughs, the Boolean array from FasciaOrariaDataForm.checkBoxData_
''' and the FasciaOrariaScroll vertical scroll bar, fetched fresh on each read.
''' </summary>
Public Class FasciaOrariaUpDown
    Public ReadOnly Property DataWeek_() As Boolean()
        Get
            Return FasciaOrariaDataForm.checkBoxData_
        End Get
    End Property

    Public ReadOnly Property DataScroll() As VScrollBar
        Get
            Return FasciaOrariaScroll
        End Get
    End Property
End Class
