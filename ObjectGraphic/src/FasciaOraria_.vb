''' <summary>
''' Structure containing the data of the CheckBox-ComboBox
''' </summary>
Public Class ConfigDataTime

    Private week As Boolean()
    Private time As String()
    Private id As String
    Private description As String

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="id_">Idetifier of row</param>
    ''' <param name="description_">Description of the row. This description, if the structure is returns to the control (example the BindinSource list of BindingNavigator) is shown ad the view</param>
    ''' <param name="week_">Value of the 7 value boolean, containing the information of CheckBox</param>
    ''' <param name="time_">Value of comboBox</param>
    Public Sub New(id_ As String, description_ As String, week_ As Boolean(), time_ As String())
        ' The arrays are stored by reference, so later changes made by the caller show through
        ' _week, _time and _data.
        week = week_
        time = time_
        id = id_
        description = description_
    End Sub

    ''' <summary>
    ''' Overloading of ToString()
    ''' </summary>
    Public Overrides Function ToString() As String
        ' Lists bound to this object display the description.
        Return description
    End Function

    ''' <summary>
    ''' Return a complete list of data contained on data parameter
    ''' </summary>
    ''' <param name="data">Dataset</param>
    ''' <param name="numTable">Indentifier of table on dataSet</param>
    ''' <param name="idDesc">structure with id and description</param>
    ''' <param name="nameWeek">Name of column with week's information</param>
    ''' <param name="nameTime">Name of column with hour's information</param>
    Public Shared Function extractConfigDataTimeFromDataset(ByRef data As DataSet, numTable As Integer, ByRef idDesc() As String, ByRef nameWeek() As String, ByRef nameTime() As String) As List(Of ConfigDataTime)
        ' Missing input gives Nothing rather than an empty list. idDesc is not checked and
        ' must name the id column at 0 and the description column at 1.
        If data Is Nothing Then Return Nothing
        If numTable >= data.Tables.Count Then Return Nothing
        If nameWeek Is Nothing Then Return Nothing
        If nameTime Is Nothing Then Return Nothing

        Dim dataTime As New List(Of ConfigDataTime)
        Dim table As DataTable = data.Tables(numTable)
        Dim i, numTime, numWeek, numRows As Integer


        Dim row As DataRow
        Dim weekValue As Boolean()
        Dim timeValue As String()

        Dim id, description As String
        Dim res As ConfigDataTime


        With table
            i = 0
            numTime = 0
            numWeek = 0
            numRows = .Rows.Count


            Do While i < numRows

                row = .Rows(i)

                'Acquisisco Dati CheckBox
                numTime = 0
                numWeek = nameWeek.Length
                ' A fresh array for every row, so each ConfigDataTime owns its own values
                ' instead of all sharing the last row's.
                ReDim weekValue(numWeek - 1)
                Do While numTime < numWeek
                    ' Each named week column must hold a Boolean. DirectCast throws on DBNull
                    ' or any other type.
                    weekValue(numTime) = DirectCast(row.Item(nameWeek(numTime)), Boolean)
                    numTime += 1
                Loop

                'Acquisisco Dati dalla combobox
                numTime = 0
                numWeek = nameTime.Length
                ReDim timeValue(numWeek - 1)
                Do While numTime < numWeek
                    timeValue(numTime) = CStr(row.Item(nameTime(numTime)))
                    numTime += 1
                Loop

                'Indici e Descrizione
                id = CStr(row.Item(idDesc(0)))
                description = CStr(row.Item(idDesc(1)))

                res = New ConfigDataTime(id, description, weekValue, timeValue)
                dataTime.Add(res)
                i += 1
            Loop

        End With


        Return dataTime
    End Function

    Public ReadOnly Property _week As Boolean()
        Get
            Return week
        End Get
    End Property

    Public ReadOnly Property _time As String()
        Get
            Return time
        End Get
    End Property
    Public ReadOnly Property _data As Object()
        Get
            Dim idx As Integer = 0
            Dim start As Integer = 2
            Dim numGreater As Integer = time.Length

            ' The upper bound is time.Length + week.Length + 1, so the length is 2 + week +
            ' time. With 7 days and 4 times this gives 13 slots: id, description, flags at 2
            ' to 8, times at 9 to 12.
            Dim res(time.Length + week.Length + 1) As Object
            res(0) = id
            res(1) = description
            Array.Copy(week, 0, res, start, week.Length)
            start += week.Length
            Array.Copy(time, 0, res, start, time.Length)

            Return res
        End Get

    End Property

End Class


''' <summary>
''' Control that represents the week type
''' </summary>
Public Class FasciaOraria

    ''' <summary>
    ''' 7 day checkboxes plus 4 time combo boxes. The tooltip array must match this exactly.
    ''' </summary>
    Const countObject As Byte = 11 'numero di elementi all'interno del controllo
    Private toolTips() As String 'Informazioni da dare nei tooltips
    Private week() As CheckBox 'Lista di checkBox
    Private time() As ComboBox 'Lista di comboBox


    ''' <summary>
    ''' Places this control right below the given control.
    ''' </summary>
    Public WriteOnly Property setDown_ As FasciaOraria
        Set(value As FasciaOraria)
            ' The new top is the other control's top plus its height. A control at (10, 20)
            ' with height 63 puts this one at (10, 83).
            Dim x As Integer = value.Location.X
            Dim y As Integer = value.Location.Y + value.Height
            Me.Location = New Point(x, y)
        End Set
    End Property

    ''' <summary>
    ''' Check if the object it is correct. If it is concern about MEMBER toolTips and thus it tries to reload them.
    ''' </summary>
    Public WriteOnly Property setToolTips_ As String()
        Set(value As String())
            ' week and time are filled in Load, so set this after the control has loaded.
            toolTips = value
            loadToolTips()
        End Set
    End Property

    Private Sub loadToolTips()
        'Controllo le dimensioni
        If toolTips Is Nothing OrElse toolTips.Length <> countObject Then Exit Sub

        'indice dell'array
        Dim numTool As Byte = 0

        If toolTips IsNot Nothing Then

            'Reset del TollTip
            ToolTipData.RemoveAll()

            'Assegno il tooltips
            For Each c As CheckBox In week
                ' Tooltips 0 to 6 go to d1 to d7. Tooltips 7 to 10 go to startH, startM, endH
                ' and endM, in that order.
                ToolTipData.SetToolTip(DirectCast(c, Control), toolTips(numTool))
                numTool += CByte(1)
            Next

            For Each c As ComboBox In time
                ToolTipData.SetToolTip(DirectCast(c, Control), toolTips(numTool))
                numTool += CByte(1)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Return the array of boolean of checkBox. Each element on array of boolean describe the element inside the control. (true if the checkBox is checked)
    ''' </summary>
    Public ReadOnly Property checkBoxData_ As Boolean()
        Get
            ' 7 slots, one per checkbox, in the d1 to d7 order set in Load.
            Dim res(6) As Boolean
            Dim num As Byte = 0

            For Each c As CheckBox In week
                res(num) = c.Checked
                num += CByte(1)
            Next

            Return res
        End Get
    End Property

    Private Sub FasciaOraria_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim hour() As String = loadHour()
        Dim minute() As String = loadMinute()

        startH.Items.AddRange(hour)
        startM.Items.AddRange(minute)
        endH.Items.AddRange(hour)
        endM.Items.AddRange(minute)


        ' This order sets the index order used by checkBoxData_ and loadToolTips.
        week = New CheckBox() {d1, d2, d3, d4, d5, d6, d7}
        time = New ComboBox() {startH, startM, endH, endM}

    End Sub

#Region "Caricamento Controlli"

    ''' <summary>
    ''' Carica su hours dell'array le ore per la comboBox
    ''' </summary>
    Private Function loadHour() As String()
        ' Items are two-digit strings from "00" to "23", so a selected hour reads like "07".
        Dim hours(23) As String
        Dim iter As Byte = 0

        Do While iter < 24
            If iter < 10 Then
                hours(iter) = "0" & iter.ToString
            Else
                hours(iter) = iter.ToString
            End If
            iter += CByte(1)
        Loop

        Return hours
    End Function

    ''' <summary>
    ''' Carica su minutes dell'array i minuti per la comboBox
    ''' </summary>
    Private Function loadMinute() As String()
        ' Items are two-digit strings from "00" to "59".
        Dim minutes(59) As String
        Dim iter As Byte = 0

        Do While iter < 60
            If iter < 10 Then
                minutes(iter) = "0" & iter.ToString
            Else
                minutes(iter) = iter.ToString
            End If
            iter += CByte(1)
        Loop

        Return minutes
    End Function

#End Region
End Class
