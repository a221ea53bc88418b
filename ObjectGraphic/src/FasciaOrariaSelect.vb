' A panel that shows one ConfigDataTime entry at a time: its seven day flags go into checkboxes
' and its four time strings into combo boxes. Setting setConfigDataTime_ stores the entries, fills
' the list combo, sizes the scroll bar and loads entry 0. After that, the list combo and the
' scroll bar keep each other at the same index and reload the controls. The week and time arrays
' are shared by every helper and are built by ensureArrays when a property is set before Load.
Imports System.Windows.Forms
Public Class FasciaOrariaSelect
    ''' <summary>
    ''' Gestisce il selettore della fascia oraria
    ''' </summary>

    Private toolTips As String() 'identifica i singoli tooltips 
    Private week As CheckBox() 'identifica i giorni della settimana
    Private time As ComboBox() 'identifica gli orari della fascia oraria
    ''' <summary>
    ''' Seven day checkboxes plus four time combos; loadToolTips ignores a tooltip array of any
    ''' other length.
    ''' </summary>
    Private Const countObject As Byte = 11 'identifica il numero di oggetti memorizzati nel vettore object() data

    ''' <summary>
    ''' Day checkboxes get AutoCheck turned off, so clicking them never toggles them and their state
    ''' comes only from a loaded entry.
    ''' </summary>
    Private Sub FasciaOraria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tab_h As String() = loadHour() 'sistemo il tab_h
        Dim tab_m As String() = loadMinute() 'sistema il tab_m

        ' Array order fixes which _week flag, _time value and tooltip goes to each control. These
        ' arrays are also built on first use if a property is set before Load.
        week = {d1, d2, d3, d4, d5, d6, d7}
        time = {startH, startM, endH, endM}

        'disabilita primana la gestione manuale dei check
        autoCheckedWeek(False)
    End Sub

    ''' <summary>
    ''' Builds "00" to "23" by prefixing a zero below ten, so 7 gives "07" and 15 gives "15".
    ''' </summary>
    Private Function loadHour() As String()
        Dim myarray(23) As String

        For i As Byte = 0 To 23
            If (i < 10) Then
                myarray(i) = "0" + i.ToString
            Else
                myarray(i) = i.ToString
            End If
        Next

        Return myarray
    End Function

    ''' <summary>
    ''' Same zero-padding as loadHour, giving "00" to "59".
    ''' </summary>
    Private Function loadMinute() As String()
        Dim myarray(59) As String

        For i As Integer = 0 To 59
            If (i < 10) Then
                myarray(i) = "0" + i.ToString
            Else
                myarray(i) = i.ToString
            End If
        Next

        Return myarray
    End Function

    ''' <summary>
    ''' Abilita o meno i checkboxes
    ''' </summary>

    Private Sub enableWeek(ByVal data As Boolean)
        ' Expects week to be built already; For Each over Nothing throws, so call this only after
        ' Load or ensureArrays.
        For Each obj As CheckBox In week
            obj.Enabled = data
        Next
    End Sub

    Private Sub enableTime(ByVal data As Boolean)
        For Each obj As ComboBox In time
            obj.Enabled = data
        Next
    End Sub

    Private Sub autoCheckedWeek(ByVal data As Boolean)
        For Each obj As CheckBox In week
            obj.AutoCheck = data
        Next
    End Sub

    ''' <summary>
    ''' The control order must match Load's, because each array index pairs a control with its _week
    ''' flag, _time value and tooltip.
    ''' </summary>
    Private Sub ensureArrays()
        If week Is Nothing Then week = {d1, d2, d3, d4, d5, d6, d7}
        If time Is Nothing Then time = {startH, startM, endH, endM}
    End Sub

    ''' <summary>
    ''' Copies entry pos into the controls, with flag i going to checkbox i and time i going to
    ''' combo i.
    ''' </summary>
    Private Sub loadConfigDataTimeIntoObjects(ByVal pos As Integer)
        Dim lW As Boolean() = configDataTimes(pos)._week
        Dim lHM As String() = configDataTimes(pos)._time
        Dim cnt As Integer = 0
        ensureArrays()

        ' Each part is skipped silently when its length differs from the control count (7 days, 4
        ' times), which avoids an index overflow.
        If week.Length = lW.Length Then
            For Each obj As CheckBox In week
                obj.Checked = lW(cnt)
                cnt = cnt + 1
            Next
        End If

        cnt = 0
        If time.Length = lHM.Length Then
            For Each obj As ComboBox In time
                ' Each combo ends up holding only the stored string, for example "08", as its
                ' single selected item.
                obj.Items.Clear()
                obj.Items.Add(lHM(cnt))
                obj.SelectedIndex = 0
                cnt = cnt + 1
            Next
        End If
    End Sub

#Region "GESTIONE DELLO SCOROLLO"

    ''' <summary>
    ''' Setting Value in code does not raise Scroll, so this sync cannot bounce back into the Scroll
    ''' handler.
    ''' </summary>
    Private Sub ComboBoxListDataTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxListDataTime.SelectedIndexChanged
        Dim pos As Integer = ComboBoxListDataTime.SelectedIndex
        If (pos >= 0) Then
            Me.loadConfigDataTimeIntoObjects(pos)
            VScrollBar.Value = pos
        End If
    End Sub

    Private Sub VScrollBar_Scroll(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar.Scroll
        ' Scroll value and list index are the same number, so the position is passed straight to
        ' the list.
        Dim pos As Integer = VScrollBar.Value
        ComboBoxListDataTime.SelectedIndex = pos
        loadConfigDataTimeIntoObjects(pos)
        Debug.WriteLine("Data: " & VScrollBar.Maximum)
        Debug.WriteLine("Data: " & pos)
    End Sub
#End Region

    Private Sub loadToolTips()
        Dim cout As Byte = 0

        ' Exactly 11 strings are needed: indexes 0 to 6 label the days and 7 to 10 label startH,
        ' startM, endH and endM.
        If (toolTips Is Nothing) OrElse (toolTips.Length <> countObject) Then
            Exit Sub
        End If

        If (Not toolTips Is Nothing) Then
            ensureArrays()
            ' Clears earlier tooltips so the new array replaces them fully.
            ToolTipData.RemoveAll()
            For Each w As CheckBox In week
                ToolTipData.SetToolTip(w, toolTips(cout))
                cout = cout + 1
            Next
            For Each t As ComboBox In time
                ToolTipData.SetToolTip(t, toolTips(cout))
                cout = cout + 1
            Next
        End If
    End Sub

    Public WriteOnly Property setDown_ As FasciaOraria
        Set(ByVal value As FasciaOraria)
            Dim locX As Integer
            Dim locY As Integer

            ' Keeps value's X and sets Y to value's bottom edge, so value at (10,40) with height
            ' 25 puts this control at (10,65).
            locX = value.Location.X
            locY = value.Location.Y + value.Height
            Me.Location = New Point(locX, locY)
        End Set
    End Property

    Public WriteOnly Property setToolTips_ As String()
        Set(ByVal value As String())
            toolTips = value
            loadToolTips()
        End Set
    End Property

    Public ReadOnly Property selectedData_ As Integer
        Get
            Return 3
        End Get
    End Property

    ''' <summary>
    ''' Index-aligned with ComboBoxListDataTime's items and the scroll bar range.
    ''' </summary>
    Private Property configDataTimes As ConfigDataTime()

    Public WriteOnly Property setConfigDataTime_ As ConfigDataTime()
        Set(ByVal data As ConfigDataTime())
            ' Nothing, an empty array, or any Nothing element leaves the previous entries and
            ' display unchanged.
            If data Is Nothing Then
                Exit Property
            ElseIf data.Length = 0 Then
                Exit Property
            Else
                For Each obj As ConfigDataTime In data
                    If obj Is Nothing Then
                        Exit Property
                    End If
                Next
            End If

            configDataTimes = data
            ' With 5 entries the range is 0 to 4, one value per list index.
            VScrollBar.Maximum = configDataTimes.Length - 1
            VScrollBar.Value = 0
            ComboBoxListDataTime.Items.Clear()
            ComboBoxListDataTime.Items.AddRange(configDataTimes)
            ComboBoxListDataTime.SelectedIndex = 0
            loadConfigDataTimeIntoObjects(0)
        End Set
    End Property

End Class
