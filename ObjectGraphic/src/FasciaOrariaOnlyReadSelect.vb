''' <summary>
''' A read-only panel that shows one ConfigDataTime entry chosen from a combo box: seven day-of-week
''' check boxes and eight time labels. Setting _setDataList fills the combo box, selects the first
''' entry and loads it. Each later selection change, and the Load event, reloads the shown entry
''' through loadConfigDataTimeIntoObjects. AutoCheck is turned off at construction, so users cannot
''' toggle the days. Tooltips are applied only when exactly 15 strings are given: the first seven go
''' to the days, the next eight to the time labels.
''' </summary>
Public Class FasciaOrariaOnlyReadSelect
    Private toolTips() As String

    Private week() As CheckBox
    Private time() As Label
    ''' <summary>
    ''' 15 = 7 week check boxes + 8 time labels, and loadToolTips accepts only an array of exactly
    ''' this length.
    ''' </summary>
    Private Const countObject As Byte = 15
    Private Property dataTimeList As ConfigDataTime()

    Public Sub New()
        InitializeComponent()
        week = {d1, d2, d3, d4, d5, d6, d7}
        time = {startH1, startM1, endH1, endM1, startH2, startM2, endH2, endM2}
        ' With AutoCheck off, clicks do not change the boxes, but code can still set Checked.
        autoCheckedWeek(False)
    End Sub
    Private Sub enableWeek(ByVal data As Boolean)
        For Each ch As CheckBox In week
            ch.Enabled = data
        Next
    End Sub
    Private Sub autoCheckedWeek(ByVal data As Boolean)
        For Each ch As CheckBox In week
            ch.AutoCheck = data
        Next
    End Sub
    ''' <summary>
    ''' If an entry's array length differs from its control count, that whole part is skipped and
    ''' the old values stay. For example, a 6-element _week leaves all seven boxes unchanged.
    ''' </summary>
    Private Sub loadConfigDataTimeIntoObjects(ByVal pos As Integer)
        Dim dayWeek() As Boolean = dataTimeList(pos)._week
        Dim Times() As String = dataTimeList(pos)._time

        Dim count As Integer = 0

        If week.Length = dayWeek.Length Then
            '-----------------------------------------caricamento giorni settimana---------------------
            For Each ch As CheckBox In week
                ch.Checked = dayWeek(count)
                count += 1
            Next
        End If
        '-----------------------------------------caricamento Orari--------------------------------
        count = 0
        If time.Length = Times.Length Then
            For Each tx As Label In time
                tx.Text = Times(count)
                count += 1
            Next
        End If
    End Sub
    Private Sub loadToolTips()
        ' A Nothing or wrong-length array leaves the existing tooltips untouched.
        If toolTips Is Nothing OrElse toolTips.Length <> countObject Then Exit Sub
        Dim count As Byte = 0
        If toolTips Is Nothing = False Then
            ToolTipData.RemoveAll()
            '------------------------------------------------loadDayWeek--------------------------------------------------
            For Each ch As CheckBox In week
                ToolTipData.SetToolTip(ch, toolTips(count))
                count += 1
            Next
            '------------------------------------------------loadTime-----------------------------------------------------
            For Each tx As Label In time
                ToolTipData.SetToolTip(tx, toolTips(count))
                count += 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Index -1, meaning an empty list or no selection, loads nothing.
    ''' </summary>
    Private Sub FasciaOraria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load, ComboBoxListDataTime.SelectedIndexChanged
        Dim pos = ComboBoxListDataTime.SelectedIndex
        If pos >= 0 Then
            loadConfigDataTimeIntoObjects(pos)
        End If
    End Sub
    Public WriteOnly Property _setToolTips() As String()
        Set(ByVal value As String())
            toolTips = value
            loadToolTips()
        End Set
    End Property
    Public WriteOnly Property _setDataList As ConfigDataTime()
        Set(ByVal value As ConfigDataTime())
            ' A Nothing list, an empty list or any Nothing element is ignored, and the current
            ' list stays as it is.
            If value Is Nothing = True Then Exit Property
            If value.Length = 0 Then Exit Property
            For Each config As ConfigDataTime In value
                If config Is Nothing Then Exit Property
            Next

            dataTimeList = value
            ComboBoxListDataTime.Items.Clear()
            ComboBoxListDataTime.Items.AddRange(dataTimeList)
            If ComboBoxListDataTime.Items.Count > 0 Then
                ComboBoxListDataTime.SelectedIndex = 0
                loadConfigDataTimeIntoObjects(0)
            End If
        End Set
    End Property
    Public ReadOnly Property _getDataSelected() As ConfigDataTime
        Get
            If ComboBoxListDataTime.SelectedIndex >= 0 Then
                ' The items are the ConfigDataTime objects themselves, so the selected entry is
                ' returned directly.
                Return ComboBoxListDataTime.Items(ComboBoxListDataTime.SelectedIndex)
            End If
            Return Nothing
        End Get
    End Property
End Class
