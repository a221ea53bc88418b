Partial Public Class ReportData
    Implements Reports.ComReport

    Private Enum Operation
        TimeStart
        TimeStop
        MajorData
        MinorData
        EqualData
        LikeData
    End Enum

    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        initObjectForm()

    End Sub
    Private table As DataTable

    Private listOperation As List(Of ObjectBox)
    Private listSelect As List(Of ObjectBox)
    Private selObj As ObjectBox

    Private Sub initObjectForm()
    End Sub
    Private Sub initLogisticsObjectTabLogCard()

    End Sub

    ''' <summary>
    ''' The column set comes from the table stored through DataSource, not from the argument, so
    ''' DataSource must be assigned first. Every column is typed String, and each row of the
    ''' argument is copied by position through its ItemArray.
    ''' </summary>
    Private Function convTable(ByRef table As DataTable) As DataTable
        Dim result As New DataTable
        For Each col As DataColumn In Me.table.Columns
            result.Columns.Add(col.ColumnName, System.Type.GetType("System.String"))
        Next


        For Each row As DataRow In table.Rows
            result.Rows.Add(row.ItemArray)
        Next

        Return result
    End Function

    Private Sub loadReaderParDefault()

    End Sub

    Private Sub setTabLogCard()

    End Sub

    Private Sub text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Rewrites one column in place. A cell that fails to convert is left as it was, because each
    ''' row's exception is caught and dropped.
    ''' </summary>
    Private Sub LoadFunction(ByVal indFunc As Integer, ByVal indColumn As Integer, ByRef tb As DataTable)
        Dim dataTS As String
        Select Case indFunc
            Case 0 'convert code timestamp in date
                Dim len As UInteger = tb.Rows.Count
                For i As Long = 0 To len - 1
                    Try
                        ' The decimal point is turned into a comma before CDbl. Date.FromOADate
                        ' then reads the whole part as days and the fraction as time of day, so a
                        ' value ending in ",5" lands at noon.
                        dataTS = CStr(tb.Rows(i).Item(indColumn)).Replace(".", ",")
                        tb.Rows(i).Item(indColumn) = Date.FromOADate(CDbl(dataTS))
                    Catch ex As Exception
                    End Try
                Next
            Case 1      'function consent in text
                Dim len As UInteger = tb.Rows.Count
                For i As Long = 0 To len - 1
                    Try
                        ' Any value CBool accepts is mapped to an allowed or denied label. A cell
                        ' it cannot convert keeps its original value.
                        If CBool(tb.Rows(i).Item(indColumn)) Then
                            tb.Rows(i).Item(indColumn) = "Consentito"
                        Else
                            tb.Rows(i).Item(indColumn) = "Negato"
                        End If
                    Catch ex As Exception
                    End Try
                Next
        End Select
    End Sub

    Private Function add_NewReport(ByRef name As String) As Reports.AdvReport
        Dim newTab As New TabPage
        newTab.SuspendLayout()
        Me.TabReports.Controls.Add(newTab)
        Dim nSize As Size = Me.TabReports.Size()
        ' The tab is 8 pixels narrower and 38 shorter than the TabReports control, so 800x600
        ' gives 792x562.
        Dim sizeTab As New Size(nSize.Width - 8, nSize.Height - 38)
        newTab.Font = New System.Drawing.Font("Trebuchet MS", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        newTab.Location = New System.Drawing.Point(4, 34)
        ' The tab name is the key removeReport passes to RemoveByKey. With two reports of the same
        ' name, that call acts on the first matching tab.
        newTab.Name = name
        newTab.Padding = New System.Windows.Forms.Padding(3)
        newTab.Size = sizeTab
        newTab.TabIndex = 2
        newTab.Text = name
        newTab.UseVisualStyleBackColor = True

        ' The report sits at (6,6) and is 24 pixels narrower and 69 shorter than the TabReports
        ' control, so 800x600 gives 776x531. The anchor on all four sides then keeps it sized to
        ' the tab.
        sizeTab = New Size(nSize.Width - 24, nSize.Height - 69)
        Dim diagnosticReport As New Reports.AdvReport
        diagnosticReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        diagnosticReport.BackColor = System.Drawing.Color.SeaShell
        diagnosticReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        diagnosticReport.Location = New System.Drawing.Point(6, 6)
        diagnosticReport.Name = name & "-AdvReport1"
        diagnosticReport.nameReport = name
        diagnosticReport.Size = sizeTab
        diagnosticReport.TabIndex = 0
        newTab.Controls.Add(diagnosticReport)
        newTab.ResumeLayout(False)
        Return diagnosticReport

    End Function

    ''' <summary>
    ''' Collapses every run of space characters into a single space while leaving other characters
    ''' as they are, so "SELECT   *  FROM t" becomes "SELECT * FROM t". Tabs and line breaks are not
    ''' treated as spaces, and a leading run still leaves one space.
    ''' </summary>
    Private Function cleanQuerySql(ByRef sql As String) As String
        Dim chrSql() As Char = sql.ToCharArray
        Dim OkSpace As Boolean = True
        Dim result = ""
        OkSpace = True

        For Each chr As Char In chrSql
            If chr = " " Then
                If OkSpace Then
                    OkSpace = False
                    result += " "
                End If
            Else
                OkSpace = True
                result += chr
            End If
        Next
        Return result
    End Function
    Private Sub LogCard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close and hiding the form keeps the instance and its report tabs for the
        ' next time it is shown.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub LogCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Column 0 of each row holds the id, column 2 the name and column 4 the SQL, and each row
        ' becomes one tab in table order.
        Dim tb As DataTable = TabReportDefault.selectAllReports()

        For Each row As DataRow In tb.Rows
            Dim idReport As String = CStr(row.Item(0))
            Dim nameReport As String = CStr(row.Item(2))
            Dim sqlReport As String = CStr(row.Item(4))
            Dim advReport As Reports.AdvReport = add_NewReport(nameReport)
            advReport.idReport = idReport
            advReport.sqlReport = sqlReport
            ' The back reference lets the AdvReport call executeQuery and removeReport on this
            ' form.
            advReport.report = Me
        Next

    End Sub

    Private Sub LogCard_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Runs each time the form becomes visible, including after a close that only hid it.
            setTabLogCard()
        End If
    End Sub

    Public Sub removeReport(ByRef idReport As String, ByRef advReport As Reports.AdvReport) Implements Reports.ComReport.removeReport
        Dim nM As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = TabReportDefault.remTabReport(idReport)
        ' The tab is removed only when the delete did not return executeNonQueryError.
        If nM = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryError Then
            MessageBox.Show("Errore", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Si torna prima alla prima scheda: sotto Mono togliere la scheda selezionata dopo un
            ' messaggio (query errata) lascia il TabControl con un indice fuori misura.
            Me.TabReports.SelectedIndex = 0
            Me.TabReports.Controls.RemoveByKey(advReport.Parent.Name)
        End If

    End Sub

    Public Function executeQuery(ByRef sql As String) As System.Data.DataTable Implements Reports.ComReport.executeQuery
        Dim ds As DataSet = ShareData.dbGestione._userDB.executeQuery(sql, "tb")
        ' Only the first table is returned. A query that yields no DataSet (wrong SQL) shows the
        ' error message and gives an empty table.
        If Not ds Is Nothing Then
            Return ds.Tables(0)
        End If
        MessageBox.Show("Errore", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return New DataTable
    End Function

    Public Function updateNameReport(ByRef sql As String) As Boolean Implements Reports.ComReport.updateNameReport

    End Function
    Private Sub ReloadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AddNewReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewReport.Click
        Dim advReport As Reports.AdvReport = add_NewReport(Me.NameReport.Text)
        ' The cleaned text is written back to the box first, so the control and the database row
        ' both store the same collapsed SQL.
        Me.querySql.Text = cleanQuerySql(Me.querySql.Text)
        advReport.sqlReport = Me.querySql.Text
        advReport.report = Me

        ' L'id del nuovo report va alla sua scheda, cosi' Elimina lo toglie anche dal database.
        Dim idReport As String = ""
        TabReportDefault.addNewTabReport(Me.NameReport.Text, Me.querySql.Text, idReport)
        advReport.idReport = idReport
        ' The boxes are cleared only after their text has been stored in the control and the
        ' database.
        Me.NameReport.Clear()
        Me.querySql.Clear()

    End Sub

    ''' <summary>
    ''' Write-only; the value is kept solely as the column template that convTable reads.
    ''' </summary>
    Public WriteOnly Property DataSource() As DataTable
        Set(ByVal value As DataTable)
            Me.table = value
        End Set
    End Property

    Private Sub querySql_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles querySql.TextChanged
        ' Shows the live character count of the SQL text, which changes whenever cleanQuerySql
        ' shortens it.
        Me.LenQuery.Text = "Len: " & Me.querySql.TextLength
    End Sub
End Class
