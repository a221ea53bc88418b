Imports System.IO
Imports System.Threading
Imports Xunit
Imports Program = EntryPoint

''' <summary>
''' The report screens from the program's start on a working database with users:
''' ReportData with its AdvReport tabs and ReportTable.
''' </summary>
Public Class ReportDataTests : Inherits ProgramStart

    ' what the screens' handlers throw
    Private ReadOnly errors As New List(Of Exception)

    ' a query longer than the 100 characters of ValuesData.ValueData: it is stored in chunks
    Private Const usersSql As String = "select UserList.Surname, UserList.Name, UserList.Birthday from UserList where UserList.Removed = 0 order by UserList.Surname"

    Public Sub New()
        MyBase.New("report")
        AddHandler Application.ThreadException, AddressOf handlerError
        start()
        Assert.Equal(Program.GestioneDb.NewDbUserMessage.createOk, Program.ShareData.dbGestione.newDbUser(Path.Combine(folder, "work.sdf")))
        Program.ShareData.dbGestione.setUserDbPath(Path.Combine(folder, "work.sdf"))
        addUser("u1", "Rossi", "Mario")
        addUser("u2", "Bianchi", "Laura")
    End Sub

    Public Overrides Sub Dispose()
        RemoveHandler Application.ThreadException, AddressOf handlerError
        MyBase.Dispose()
    End Sub

    Private Sub handlerError(sender As Object, e As ThreadExceptionEventArgs)
        errors.Add(e.Exception)
    End Sub

    ' the print dialog is answered OK, not closed
    Private printing As Boolean

    ''' <summary>The print dialog is closed, or answered OK, keeping its caption.</summary>
    Protected Overrides Sub otherForm(f As Form)
        If f.GetType().Name = "DialogForm" Then
            messages.Add(f.Text)
            If printing Then f.AcceptButton.PerformClick() Else f.Close()
        End If
    End Sub

    Private Sub addUser(id As String, surname As String, name As String)
        Dim data() As String = {id, "", surname, name, "True", "", "01/01/1980", "", "", "", "", "", "False", "False", "False", "", "", "", "False"}
        Assert.Equal(ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, Program.SqlTBUserList.addNewUser(data))
    End Sub

    ''' <summary>The Reports screen as the menu opens it.</summary>
    Private Function openReports() As Program.ReportData
        main.MenuReportData.PerformClick()
        Return main.MdiChildren.OfType(Of Program.ReportData).Single
    End Function

    ''' <summary>Stores a new report through the Gen. Report tab, as the user does.</summary>
    Private Sub storeReport(reports As Program.ReportData, name As String, sql As String)
        reports.NameReport.Text = name
        reports.querySql.Text = sql
        reports.AddNewReport.PerformClick()
    End Sub

    ''' <summary>Brings the report's tab forward: the AdvReport runs its query and shows it.</summary>
    Private Function showTab(reports As Program.ReportData, name As String) As Reports.AdvReport
        reports.TabReports.SelectedTab = reports.TabReports.TabPages(name)
        Application.DoEvents()
        Return reports.TabReports.TabPages(name).Controls.OfType(Of Reports.AdvReport).Single
    End Function

    Private Function gridNames(adv As Reports.AdvReport) As String()
        Dim grid = CType(adv.Controls.Find("ListDataView", True)(0), DataGridView)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Surname").Value)).ToArray
    End Function

    Private Function storedChunks() As Integer
        Return Program.ShareData.dbGestione._userDB.executeQuery("select * from ValuesData", "t").Tables(0).Rows.Count
    End Function

    <Fact>
    Public Sub StoredReportIsReadBackOnTheNextStartAndRunThroughComReport()
        storeReport(openReports(), "Utenti", usersSql)
        ' the query went in 100-character chunks, as long as the ValueData column
        Assert.Equal(2, storedChunks())
        finish()

        main = start()
        Dim reports As Program.ReportData = openReports()
        Assert.Equal({"Gen. Report", "Utenti"}, reports.TabReports.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray)
        Dim adv As Reports.AdvReport = showTab(reports, "Utenti")
        Assert.Equal({"Bianchi", "Rossi"}, gridNames(adv))
        Assert.Equal("2", CType(adv.Controls.Find("CountElement", True)(0), Label).Text)
        ' ReportData is the ComReport that ran it
        Assert.Equal(2, CType(reports, Reports.ComReport).executeQuery(usersSql).Rows.Count)
        Assert.Empty(messages)
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub LongReportIsReadBackInTheOrderOfItsChunks()
        ' twelve chunks: chunk 10 comes after chunk 9, not after chunk 1
        Dim longSql As String = usersSql.Replace(" order by", String.Concat(Enumerable.Repeat(" and UserList.Id <> 'u9'", 40)) & " order by")
        storeReport(openReports(), "Lunga", longSql)
        finish()

        main = start()
        Dim adv As Reports.AdvReport = showTab(openReports(), "Lunga")
        Assert.Equal({"Bianchi", "Rossi"}, gridNames(adv))
        Assert.Empty(messages)
    End Sub

    <Fact>
    Public Sub ReportWithWrongSqlGetsTheMessageAndCanBeRemoved()
        Dim reports As Program.ReportData = openReports()
        storeReport(reports, "Errato", "select Nome from Nessuna")
        Dim adv As Reports.AdvReport = showTab(reports, "Errato")
        Assert.Equal({"Errore"}, messages.ToArray)
        Assert.Empty(errors)
        Assert.Equal("0", CType(adv.Controls.Find("CountElement", True)(0), Label).Text)

        ' Elimina takes the report just added off the screen and out of the database
        CType(adv.Controls.Find("ToolStrip2", True)(0), ToolStrip).Items("TrashReport").PerformClick()
        Application.DoEvents()
        Assert.False(reports.TabReports.TabPages.ContainsKey("Errato"))
        Assert.Equal(0, storedChunks())
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub ReportTableOpensWithTheUsersItIsGiven()
        ' as CardAndUser's users report opens it, a child of the main window
        Dim report As Reports.ReportTable = Program.ShareForms.ReportTable(False)
        report.dataSource = Program.SqlTBUserList.selectUser.Tables(0)
        report.headerReport = "Lista elenco clienti"
        report.Show()
        Application.DoEvents()
        Dim grid = CType(report.Controls.Find("ReportPrint", True)(0), DataGridView)
        Assert.Equal("Lista elenco clienti", report.Text)
        Assert.Equal({"Rossi", "Bianchi"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Surname").Value)).ToArray)
    End Sub

    <Fact>
    Public Sub MarginWarningOnlyForColumnsWiderThanThePaper()
        Dim report As Reports.ReportTable = Program.ShareForms.ReportTable(False)
        Dim table As New DataTable
        table.Columns.Add("Cognome") : table.Columns.Add("Nome") : table.Columns.Add("Citta") : table.Columns.Add("CAP")
        table.Rows.Add("Rossi", "Mario", "Roma", "00100")
        report.dataSource = table
        report.Show()
        Application.DoEvents()
        Assert.Empty(messages)
        report.Close()
        table.Rows.Add(New String("W"c, 120), "Laura", "Milano", "20100")
        report.Show()
        Application.DoEvents()
        Assert.Equal({"Margini non validi"}, messages.ToArray)
    End Sub

    <Fact>
    Public Sub ReportTablePrintReachesThePrintDialog()
        Dim report As Reports.ReportTable = Program.ShareForms.ReportTable(False)
        report.dataSource = Program.ShareData.dbGestione._userDB.executeQuery("select Surname, Name from UserList", "t").Tables(0)
        report.Show()
        Application.DoEvents()
        CType(report.Controls.Find("StripMenu", True)(0), ToolStrip).Items("Print").PerformClick()
        Assert.Equal({"Print"}, messages.ToArray)
        Assert.Empty(errors)
    End Sub

    ''' <summary>Stampa, answered OK, into a preview: the pages printed; a full page's row count comes back in rowsPerPage.</summary>
    Private Function printedPages(report As Reports.ReportTable, ByRef rowsPerPage As Integer) As Integer
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim controller As New Drawing.Printing.PreviewPrintController
        CType(GetType(Reports.ReportTable).GetField("_PrintDoc", flags).GetValue(report), Drawing.Printing.PrintDocument).PrintController = controller
        printing = True
        CType(report.Controls.Find("StripMenu", True)(0), ToolStrip).Items("Print").PerformClick()
        rowsPerPage = CInt(GetType(Reports.ReportTable).GetField("rowPage", flags).GetValue(report))
        Return controller.GetPreviewPageInfo().Length
    End Function

    <Fact>
    Public Sub ReportTablePrintsNoBlankPageAfterTwoFullOnes()
        Dim table As New DataTable
        table.Columns.Add("Surname")
        For n As Integer = 1 To 150
            table.Rows.Add("Rossi " & n)
        Next
        Dim report As Reports.ReportTable = Program.ShareForms.ReportTable(False)
        report.dataSource = table
        report.Show()
        Application.DoEvents()
        Dim rows As Integer
        printedPages(report, rows)
        ' rows for exactly two pages: two pages, not a third blank one
        While table.Rows.Count > 2 * rows
            table.Rows.RemoveAt(table.Rows.Count - 1)
        End While
        Assert.Equal(2, printedPages(report, rows))
        Assert.Equal({"Print", "Print"}, messages.ToArray)
        Assert.Empty(errors)
    End Sub
End Class
