' Windows Forms form that collects reports (a title, a DataTable and a column key) and draws each
' one as a two-column table with a summed total. The first report is drawn into the ReportSumm
' picture whenever the form becomes visible, and every report is drawn onto printed or previewed
' pages. The field i is the cursor shared across a print job: the print buttons and BeginPrint
' reset it, and each PrintPage call advances it and sets HasMorePages. Printing requires
' NumForPage to hold a positive integer, which is checked on click and parsed again for every
' page.
Imports System.Drawing.Printing
Imports System.IO

Public Class LReportLData

    ''' <summary>
    ''' Index of the next report to print. Each PrintPage call continues from where the previous
    ''' page stopped.
    ''' </summary>
    Private i As Integer ' per ricordare in che punto è arrivata la stampa 
    ''' <summary>
    ''' Reports in the order they were added by addReport. Printing walks all of them, but
    ''' previewData draws only the first.
    ''' </summary>
    Private listReports As List(Of LRLDValues)
    Private dataRep As String()
    Private headerRep As String
    Private table As DataTable
    Private graph As Graphics
    Private drawbitmap As Bitmap
    Private brush As New SolidBrush(Color.Black)

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        listReports = New List(Of LRLDValues)
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    Private Sub ReportTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ReportTable_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancels the close and hides the form instead, so the form and its report list survive
        ' and can be shown again. Showing it again triggers a redraw.
        e.Cancel = True
        Me.Visible = False
    End Sub


    Private Sub ReportTable_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'disegna su ReportSumm
        If Me.Visible Then previewData()
    End Sub

    ' Sub per gestire il pulsante  di stampa del documento 
    Private Sub Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print.Click
        Dim ex As Exception
        i = 0
        Try
            ' The parsed value is not kept. PrintPage parses NumForPage.Text again on every page.
            Dim x As Integer = Integer.Parse(NumForPage.Text)
            ' Throwing here sends zero and negative numbers to the same handler as non-numeric
            ' text, which replaces the field with "Non Valido" and cancels printing.
            If x < 1 Then Throw New FormatException()
        Catch ex
            NumForPage.Text = "Non Valido"
            Exit Sub
        End Try

        If (PrintWindow.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' Print raises BeginPrint once, then PrintPage repeatedly until HasMorePages is False.
            PrintDoc.Print()
        Else : Exit Sub

        End If
    End Sub

    'Sub per gestire il pulsante anteprima di stampa
    Private Sub Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preview.Click
        Dim ex As Exception
        i = 0
        Try
            Dim x As Integer = Integer.Parse(NumForPage.Text)
            If x < 1 Then Throw New FormatException()
        Catch ex
            NumForPage.Text = "Non Valido"
            Exit Sub
        End Try
        If (PrintWindow.ShowDialog = Windows.Forms.DialogResult.OK) Then
            PrintPreview.Document = PrintDoc
            PrintPreview.ShowDialog()
        Else : Exit Sub
        End If
    End Sub

    ' Sub dove gestichiamo l'impostazione della pagina 
    Private Sub SetPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetPage.Click

        ' Binds the dialog to PrintDoc so it opens with the document's current page settings.
        PageSetup.Document = PrintDoc
        If (PageSetup.ShowDialog = Windows.Forms.DialogResult.OK) Then
            PrintDoc.DefaultPageSettings = PageSetup.PageSettings

        End If
    End Sub

    ' ogni lavoro di stampa riparte dal primo report
    Private Sub PrintDoc_BeginPrint(ByVal sender As System.Object, ByVal e As PrintEventArgs) Handles PrintDoc.BeginPrint
        i = 0
    End Sub

    ' passo le informazione da mettere nel file di stampa
    Private Sub PrintDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage

        Dim fnt As New Font("Arial Black", 18)
        Dim fntTable As New Font("Arial", 16, FontStyle.Bold)
        Dim ySpace As Integer = 50
        Dim x1 As Integer = 50
        Dim CenterXMisuraUno As Integer = 100
        Dim CenterXMisuraDue As Integer = 300
        Dim firsOnPage As Boolean = False
        Dim numPerPage As Integer = Integer.Parse(Me.NumForPage.Text)
        ' This is one past the last index for this page. For example, i=4 and 3 per page give
        ' totRecord=7, so reports 4, 5 and 6 are printed.
        Dim totRecord As Integer = i + numPerPage
        ' The loop counter is the field i itself. After a normal finish it equals totRecord, which
        ' is where the next page resumes.
        For i = i To totRecord - 1
            If (i < listReports.Count) Then
                Dim report As LRLDValues = listReports.ElementAt(i)
                ' A double red separator is drawn before every report except the first one on the
                ' page.
                If firsOnPage Then
                    e.Graphics.DrawLine(Pens.Red, 50, ySpace, 800, ySpace)
                    ySpace = ySpace + 1
                    e.Graphics.DrawLine(Pens.Red, 50, ySpace, 800, ySpace)
                    ySpace = ySpace + 20
                End If
                firsOnPage = True
                e.Graphics.DrawString(s:=report.headerReport, font:=fnt, brush:=Brushes.Black, x:=50, y:=ySpace)
                ySpace = ySpace + fnt.GetHeight() + 4
                ySpace = ySpace + 21
                e.Graphics.DrawString(s:="Totale", font:=fntTable, brush:=Brushes.Black, x:=CenterXMisuraUno, y:=ySpace)
                ' Remembers the y position of the "Totale" label, so the sum can be drawn on that
                ' same line once all rows have been added up.
                Dim yTotale = ySpace
                ySpace = ySpace + fntTable.GetHeight()
                e.Graphics.DrawLine(pen:=Pens.Red, x1:=CenterXMisuraUno - 2, y1:=ySpace, x2:=CenterXMisuraDue, y2:=ySpace)
                ySpace = ySpace + 10
                Dim rows As DataTable = report.dataTable
                ' This string is used as the column key for each row, and values from that column
                ' are right-aligned to x=300.
                Dim col As String = report.getColCount
                Dim totInRep As Integer = 0
                For Each riga As DataRow In rows.Rows
                    e.Graphics.DrawString(s:=riga(0), font:=fntTable, brush:=Brushes.Black, x:=CenterXMisuraUno + 20, y:=ySpace)
                    ' Right-aligns the value: a string 40 units wide starts at x1=260, so it ends
                    ' at 300.
                    x1 = CenterXMisuraDue - e.Graphics.MeasureString(text:=riga(col), font:=fntTable).Width
                    e.Graphics.DrawString(s:=riga(col), font:=fntTable, brush:=Brushes.Black, x:=x1, y:=ySpace)
                    ' Every value in this column must be integer text, or Integer.Parse throws
                    ' while drawing the page.
                    totInRep = totInRep + Integer.Parse(riga(col))
                    ySpace = ySpace + (fntTable.GetHeight() + 4)
                Next
                ' The sum is right-aligned to x=300 like the rows, but drawn at yTotale beside the
                ' "Totale" label.
                x1 = (CenterXMisuraDue - e.Graphics.MeasureString(text:=totInRep, font:=fntTable).Width)
                e.Graphics.DrawString(s:=totInRep, font:=fntTable, brush:=Brushes.Black, x:=x1, y:=yTotale)
            Else
                ' Past the end of the list, so the counter is pushed to the page limit. This stops
                ' the loop, and HasMorePages then becomes False.
                i = totRecord
            End If
        Next
        ' tutti da stampare
        e.HasMorePages = (listReports.Count > i)
        fnt.Dispose()
        fntTable.Dispose()
    End Sub

    'Sub che mostra il documento nel picture quando
    Private Sub previewData()
        ' Each redraw gets a fresh bitmap sized to the picture's current size.
        If graph IsNot Nothing Then graph.Dispose()
        Dim oldBitmap As Bitmap = drawbitmap
        drawbitmap = New Bitmap(Me.ReportSumm.Width, Me.ReportSumm.Height)
        graph = Graphics.FromImage(drawbitmap)
        ' The new image is assigned before the old one is disposed, so the picture never shows a
        ' disposed bitmap.
        Me.ReportSumm.Image = drawbitmap
        If oldBitmap IsNot Nothing Then oldBitmap.Dispose()
        graph.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim fnt As New Font("Arial Black", 18)
        Dim fntTable As New Font("Arial", 16, FontStyle.Bold)
        Dim ySpace As Integer = 50
        Dim x1 As Integer = 50
        Dim CenterXMisuraUno As Integer = 100
        Dim CenterXMisuraDue As Integer = 300
        ' Only the first report is shown on screen. Its layout matches one report in PrintPage,
        ' without separators.
        Dim report As LRLDValues = listReports.ElementAt(0)

        graph.DrawString(s:=report.headerReport, font:=fnt, brush:=Brushes.Black, x:=50, y:=ySpace)
        ySpace = ySpace + fnt.GetHeight() + 4
        ySpace = ySpace + 21
        graph.DrawString(s:="Totale", font:=fntTable, brush:=Brushes.Black, x:=CenterXMisuraUno, y:=ySpace)
        Dim yTotale = ySpace
        ySpace = ySpace + fntTable.GetHeight()
        graph.DrawLine(pen:=Pens.Red, x1:=CenterXMisuraUno - 2, y1:=ySpace, x2:=CenterXMisuraDue, y2:=ySpace)
        ySpace = ySpace + 10
        Dim rows As DataTable = report.dataTable
        Dim col As String = report.getColCount
        Dim totInRep As Integer = 0
        For Each riga As DataRow In rows.Rows
            graph.DrawString(s:=riga(0), font:=fntTable, brush:=Brushes.Black, x:=CenterXMisuraUno + 20, y:=ySpace)
            x1 = (CenterXMisuraDue - graph.MeasureString(text:=riga(col), font:=fntTable).Width)
            graph.DrawString(s:=riga(col), font:=fntTable, brush:=Brushes.Black, x:=x1, y:=ySpace)
            totInRep = totInRep + Integer.Parse(riga(col))
            ySpace = (ySpace + (fntTable.GetHeight() + 4))
        Next
        x1 = (CenterXMisuraDue - graph.MeasureString(text:=totInRep, font:=fntTable).Width)
        graph.DrawString(s:=totInRep, font:=fntTable, brush:=Brushes.Black, x:=x1, y:=yTotale)

    End Sub

    'Sub che dato un report lo da nella lista dei report da stampare
    Public Sub addReport(ByRef report As LRLDValues)
        ' Reports are printed in the order they are appended here.
        listReports.Add(report)
    End Sub

End Class

'Classe che rappresenta un report da mostrare nella stampa
Public Class LRLDValues
    Private data As DataTable
    Private header As String
    Private colCount As String

    ''' <summary>
    ''' Only the column key is set here. The table and the title must be assigned through the
    ''' properties before the form draws this report.
    ''' </summary>
    Public Sub New(ByRef colCount As String)
        Me.colCount = colCount
    End Sub

    Public Function getColCount() As String
        Return colCount
    End Function

    Public Property dataTable() As DataTable
        Get
            Return data
        End Get
        Set(ByVal value As DataTable)
            data = value
        End Set
    End Property

    Public Property headerReport() As String
        Get
            Return header
        End Get
        Set(ByVal value As String)
            header = value
        End Set
    End Property

End Class
