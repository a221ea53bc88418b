Imports System.Reflection
Imports Xunit
Imports Reports

''' <summary>
''' Tests AdvReport, ReportTable and LReportLData on their own, without starting the program: a
''' FakeHost stands in for the ComReport the report asks for data and removal, and the grid is
''' driven through its named child controls.
''' </summary>
Public Class ReportsTests
    ' the host the report asks for its data and for its own removal
    Private Class FakeHost
        Implements ComReport
        Public removed As String
        ''' <summary>
        ''' The SQL is ignored: every query returns the same four rows, with Data holding OLE
        ''' Automation dates as Double values.
        ''' </summary>
        Public Function executeQuery(ByRef sql As String) As DataTable Implements ComReport.executeQuery
            Dim t As New DataTable
            t.Columns.Add("Id", GetType(Integer)) : t.Columns.Add("Nome") : t.Columns.Add("Attivo", GetType(Boolean)) : t.Columns.Add("Data", GetType(Double))
            t.Rows.Add(1, "Anna", True, New Date(2024, 1, 10).ToOADate)
            t.Rows.Add(2, "Bob", False, New Date(2024, 1, 20).ToOADate)
            t.Rows.Add(3, "O'Hara", True, New Date(2024, 2, 1).ToOADate)
            t.Rows.Add(4, "Carla", False, New Date(2024, 2, 10).ToOADate)
            Return t
        End Function
        Public Sub removeReport(ByRef idReport As String, ByRef advReport As AdvReport) Implements ComReport.removeReport
            ' Records only the id, so a test can check which report asked to be removed.
            removed = idReport
        End Sub
        Public Function updateNameReport(ByRef sql As String) As Boolean Implements ComReport.updateNameReport
            Return False
        End Function
    End Class

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh host, form and report.
    ''' </summary>
    Private host As New FakeHost
    Private form As New Form
    Private adv As New AdvReport

    ''' <summary>
    ''' Searches the report's controls recursively and takes the first match; going through CObj
    ''' lets a Control be converted to the generic T.
    ''' </summary>
    Private Function Find(Of T)(name As String) As T
        Return CType(CObj(adv.Controls.Find(name, True)(0)), T)
    End Function

    Private Function Grid() As DataGridView
        Return Find(Of DataGridView)("ListDataView")
    End Function

    ' a user dragging the grid column onto a drop target
    Private Sub DropColumn(target As String, column As Integer)
        ' The data carries a Point whose X is the column index; the drop target takes the column
        ' from it, which is why index 1 gives Nome.
        Dim args As New DragEventArgs(New DataObject(New Point(column, 0)), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' OnDragDrop is protected, so it is invoked through reflection to raise DragDrop without a
        ' real mouse drag.
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(Of Control)(target), {args})
    End Sub

    Private Function Names() As String()
        ' The names are sorted, so the assertions do not depend on the grid's row order.
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Nome").Value)).OrderBy(Function(n) n).ToArray
    End Function

    Private Sub ShowReport()
        adv.idReport = "12" : adv.nameReport = "Accessi" : adv.sqlReport = "select * from Log" : adv.report = host
        form.Controls.Add(adv)
        form.Show() ' becoming visible loads the data
    End Sub

    <Fact>
    Public Sub ReportShowsQueryPrintsAndAsksHostToRemoveIt()
        ShowReport()
        Try
            Assert.Equal(New String() {"Anna", "Bob", "Carla", "O'Hara"}, Names())
            Assert.Equal("4", Find(Of Label)("CountElement").Text)
            Assert.Equal(4, Find(Of CheckedListBox)("ColumnList").Items.Count)
            Find(Of CheckedListBox)("ColumnList").SetItemChecked(0, False) ' hides column Id
            Assert.False(Grid.Columns("Id").Visible)
            Dim tools = Find(Of ToolStrip)("ToolStrip2")
            ' Elimina passes the report's id "12" to the host's removeReport.
            tools.Items("TrashReport").PerformClick()
            Assert.Equal("12", host.removed)
            tools.Items("ReportData").PerformClick() ' prints the grid as shown
            Dim shown = Application.OpenForms.OfType(Of ReportTable).Single
            Dim print = CType(shown.Controls.Find("ReportPrint", True)(0), DataGridView)
            Assert.Equal("Accessi", shown.Text)
            ' The Id column hidden above is left out of the printed grid.
            Assert.Equal(New String() {"Nome", "Attivo", "Data"}, print.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name).ToArray)
            Assert.Equal(4, print.Rows.Count)
            shown.Dispose()
        Finally
            ' Disposing in Finally closes the form even after a failed assertion, so it does not
            ' carry over into the next test.
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ValueFiltersCombineReplaceAndClear()
        ShowReport()
        Try
            Dim op = Find(Of ComboBox)("OpSelect"), value = Find(Of TextBox)("ValueData")
            DropColumn("SelColumn", 1)
            Assert.Equal("Nome", Find(Of TextBox)("SelColumn").Text)
            op.SelectedIndex = 2 ' Uguale
            value.Text = "Bob"
            Assert.Equal(New String() {"Bob"}, Names())
            ' The apostrophe in O'Hara must still match as a value.
            value.Text = "O'Hara" ' same column and operation: the filter is replaced
            Assert.Equal(New String() {"O'Hara"}, Names())
            value.Text = ""
            Assert.Equal(4, Grid.Rows.Count)
            op.SelectedIndex = 3 ' Sottoricerca
            value.Text = "ar"
            ' "ar" appears in Carla and O'Hara only.
            Assert.Equal(New String() {"Carla", "O'Hara"}, Names())
            DropColumn("SelColumn", 0)
            op.SelectedIndex = 0 ' Maggiore, joined to the first filter
            value.Text = "4"
            ' Of Carla (Id 4) and O'Hara (Id 3), left by the earlier filter, only Carla passes
            ' both filters.
            Assert.Equal(New String() {"Carla"}, Names())
            op.SelectedIndex = 3 ' a like on a number column is not added
            value.Text = "1"
            Assert.Equal("1", Find(Of Label)("CountElement").Text)
            Find(Of Button)("RemFilter").PerformClick()
            Assert.Equal(4, Grid.Rows.Count)
        Finally
            form.Dispose()
        End Try
    End Sub

    ' the mouse of the X display, moved by xdotool from one point of the screen to another
    Private Sub DragWithTheMouse(source As Point, target As Point)
        Dim move = Function(p As Point) String.Format("mousemove {0} {1} sleep 0.3 ", p.X, p.Y)
        ' Presses the button at the source and moves 20 pixels sideways to begin the drag, then
        ' goes to the target and nudges 2 pixels so a move is seen over it before the button is
        ' released.
        Dim mouse = Process.Start("xdotool", move(source) & "mousedown 1 " & move(source + New Size(20, 0)) & move(target) & move(target + New Size(2, 0)) & "mouseup 1")
        ' Pumps messages while xdotool runs, so the form handles the drag on the UI thread as it
        ' happens.
        While Not mouse.HasExited
            Application.DoEvents()
        End While
    End Sub

    <Fact>
    Public Sub DraggedCellCarriesItsOwnColumn()
        ' A larger form keeps both the grid cell and the SelColumn box on screen for the real
        ' mouse.
        form.Size = New Size(900, 800)
        ShowReport()
        Try
            ' Column 1, row 1: a Nome cell; the drop must give the column's name, not the cell's
            ' value.
            Dim cell = Grid.GetCellDisplayRectangle(1, 1, False)
            Dim box = Find(Of TextBox)("SelColumn")
            DragWithTheMouse(Grid.PointToScreen(New Point(cell.X + 5, cell.Y + 5)), box.PointToScreen(New Point(5, 5)))
            Assert.Equal("Nome", box.Text)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DateBoundsAndConversions()
        ShowReport()
        Try
            ' Mode 1 filters by the DateTimeStart and DateTimeStop range instead of by value.
            Find(Of ComboBox)("ComboMode").SelectedIndex = 1
            DropColumn("SelColumn", 3)
            Find(Of DateTimePicker)("DateTimeStart").Value = New Date(2024, 1, 15)
            ' From 15 January on, Bob (20 Jan), O'Hara (1 Feb) and Carla (10 Feb) remain.
            Assert.Equal(New String() {"Bob", "Carla", "O'Hara"}, Names())
            Find(Of DateTimePicker)("DateTimeStop").Value = New Date(2024, 2, 5)
            Find(Of DateTimePicker)("DateTimeStart").Value = New Date(2024, 1, 25)
            ' Between 25 January and 5 February only O'Hara, on 1 February, remains.
            Assert.Equal(New String() {"O'Hara"}, Names())

            Dim ops = Find(Of ListBox)("OperationList")
            ' An operation is picked first and then a column is dropped onto the list to apply it
            ' to that column.
            ops.SelectedIndex = 1 ' Conv bool
            DropColumn("OperationList", 2)
            ops.SelectedIndex = 0 ' Conv.Data
            DropColumn("OperationList", 3)
            ' The one row left is O'Hara, whose true Attivo shows as Consentito and whose Double
            ' date turns back into 1 February 2024.
            Assert.Equal("Consentito", Grid.Rows(0).Cells("Attivo").Value)
            Assert.Equal(New Date(2024, 2, 1), CDate(Grid.Rows(0).Cells("Data").Value))
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SummaryReportDrawsItsPreviewWhenShown()
        Dim t As New DataTable
        t.Columns.Add("Lettore") : t.Columns.Add("Ingressi")
        t.Rows.Add("Porta", "3") : t.Rows.Add("Palestra", "4")
        Dim values As New LRLDValues("Ingressi")
        values.dataTable = t : values.headerReport = "Ingressi"
        Dim summary As New LReportLData
        summary.addReport(values)
        Try
            summary.Show()
            ' Showing the form draws the summary into the ReportSumm picture box, so its Image is
            ' no longer Nothing.
            Assert.NotNull(CType(summary.Controls.Find("ReportSumm", True)(0), PictureBox).Image)
        Finally
            summary.Dispose()
        End Try
    End Sub
End Class
