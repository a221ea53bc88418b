' Shows a DataTable in a read-only grid, and prints or previews it as pages with a title, padded
' column headings, ruled rows and a footer. Print and Preview follow the same steps before the
' document runs. They first check the summed column widths against the margins, then measure every
' column again for drawing. They then work out rows per page and the page count, and reset the row
' and page counters. Each PrintPage call draws rows from the shared index i onward, advances it
' and sets HasMorePages, so pages come out in sequence. Closing only hides the form, and each show
' rebinds the grid to the current table.
Imports ObjectGraphic
Public Class ReportTable

    ''' <summary>
    ''' Sets the grid up for viewing only: no new rows, no edits, no row headers, and whole rows
    ''' selected. A fresh PageSettings goes to the page setup dialog so that Load can set its
    ''' margins and hand it to the document.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ReportPrint.auto_column = True
        ReportPrint.AllowUserToResizeColumns = True
        ReportPrint.AllowUserToAddRows = False
        ReportPrint.ReadOnly = True
        ReportPrint.RowHeadersVisible = False
        ReportPrint.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        PageSetup.PageSettings = New Printing.PageSettings
    End Sub


    ''' <summary>
    ''' Turns hundredths of an inch into tenths of a millimetre, rounded to whole millimetres: 100
    ''' gives 1, then 25.4, rounded to 25, returned as 250.
    ''' </summary>
    Private Function inchMmm(ByVal inch As Int32) As Int32
        Dim nearestRound As Single = inch / 100
        nearestRound = nearestRound * 25.4
        nearestRound = Math.Round(nearestRound)
        Return Math.Round(nearestRound) * 10
    End Function

    ''' <summary>
    ''' Compares the summed column widths, in pixels, with the paper width between the margins
    ''' turned into pixels: 850 - 39 - 39 = 772 hundredths of an inch give 741 at 96 dpi. Mono
    ''' measures text in pixels whatever the PageUnit. With info set it only warns and returns
    ''' True. Otherwise it returns the user's OK or Cancel.
    ''' </summary>
    Private Function checkPaperSizeColumn(ByRef pageSett As Printing.PageSettings, ByRef info As Boolean) As Boolean
        Dim lenGrid As Integer = PageSetup.PageSettings.PaperSize.Width - pageSett.Margins.Left - pageSett.Margins.Right
        lenGrid = Math.Round(lenGrid / 100 * Drawing.Graphics.FromHwnd(Me.Handle).DpiX)
        loadColumnsParameters(Drawing.GraphicsUnit.Pixel)
        Dim text1, text2, caption As String
        text1 = "I margini impostati non permettono la stampa corretta dei dati."
        text2 = vbCrLf + "Procedere con l'operazione di stampa ?"
        caption = "Margini non validi"
        ' Widths that exactly fit pass. With no table, loadColumnsParameters returns before
        ' touching lenStrings, so the last value stays in use.
        If lenStrings > lenGrid Then
            If info Then
                MessageBox.Show(text1, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim ris As DialogResult = MessageBox.Show(text1 + text2, caption, MessageBoxButtons.OKCancel, _
                                          MessageBoxIcon.Question)
                Return ris = DialogResult.OK
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the height left for data rows. That is the paper height between the top and bottom
    ''' margins, less the title font, the PosColumn gap, the heading row with its spacing, and the
    ''' footer font with 2 × 5 padding.
    ''' </summary>
    Private Function evaluateDataSpace(ByRef pageSett As Printing.PageSettings) As Single
        Dim rectHeight As Single = pageSett.PaperSize.Height - pageSett.Margins.Top - pageSett.Margins.Bottom

        rectHeight -= Font_Header.Height
        rectHeight -= PosColumn

        rectHeight -= FontColumn.Height + SpacingHeaderLine
        rectHeight -= Font_Footer.Height + 2 * 5

        Return rectHeight
    End Function

    ''' <summary>
    ''' Rows per page are the height over a row pitch of FontData.Height + 2, rounded up, matching
    ''' the two extra units PrintPage adds after each row. With 900 and a pitch of 21: 900 \ 21 =
    ''' 42, remainder 18, so 43 rows.
    ''' </summary>
    Private Function evaluateNumRows(ByRef rectHeight As Single) As Integer
        Dim numRowPag As Integer
        numRowPag = CType(Math.Round(rectHeight) \ (FontData.Height + 2), Integer)
        If (rectHeight Mod (FontData.Height + 2)) <> 0 Then numRowPag += 1
        Return numRowPag
    End Function

    ''' <summary>
    ''' Fills maxString with each column's widest text, measured in the given unit, and lenStrings
    ''' with their sum. The candidates are the heading in FontColumn and every cell in FontData.
    ''' Grid column i is measured beside table column i, so the grid must already hold the table's
    ''' columns.
    ''' </summary>
    Private Function loadColumnsParameters(ByRef grapUnits As Drawing.GraphicsUnit) As Boolean
        If table Is Nothing Then Return False
        ReDim maxString(table.Columns.Count - 1)
        Dim graph As Drawing.Graphics = Drawing.Graphics.FromHwnd(Me.Handle)
        graph.PageUnit = grapUnits
        Dim numCol As Integer = maxString.Count
        lenStrings = 0

        For i As Integer = 0 To numCol - 1
            Dim text As String = ReportPrint.Columns(i).Name
            maxString(i) = graph.MeasureString(text, FontColumn).Width
        Next

        Dim len As Single
        Dim row As DataRow
        For Each row In table.Rows
            For j As Integer = 0 To numCol - 1
                ' DBNull cells count as empty text, so a column holding only nulls is as wide as
                ' its heading.
                Dim strob As String = If(IsDBNull(row(j)), "", CType(row(j), String))
                If maxString(j) < graph.MeasureString(strob, FontData).Width Then
                    maxString(j) = graph.MeasureString(strob, FontData).Width
                End If
            Next
        Next


        ' Each width is rounded before adding: 40.4 and 60.6 add up to 40 + 61 = 101.
        For Each len In maxString
            lenStrings += Math.Round(len)
        Next

        Return True
    End Function

    Private Sub ReportTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This is the width of one space in FontColumn, in window pixels. Column padding changes
        ' in steps of this width. It is measured here, once the window has its handle: a handle
        ' made in the constructor, before MdiParent is set, keeps Mono from raising VisibleChanged.
        lenspace = Math.Round(Drawing.Graphics.FromHwnd(Me.Handle).MeasureString(" ", FontColumn).Width)
        defMargins = New System.Drawing.Printing.Margins(100, 100, 100, 100)
        PageSetup.PageSettings.Margins.Bottom = 39
        PageSetup.PageSettings.Margins.Top = 39
        PageSetup.PageSettings.Margins.Left = 39
        PageSetup.PageSettings.Margins.Right = 39

        PrintDoc.DefaultPageSettings = PageSetup.PageSettings
    End Sub

    ''' <summary>
    ''' Closing is cancelled and the form only hidden, so the same instance, with its table, title
    ''' and page settings, is shown again.
    ''' </summary>
    Private Sub ReportTable_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub ReportTable_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' Rebinding on every show picks up a table set through dataSource since the last show,
            ' with its own columns: the grid keeps its old ones when the column counts match.
            ReportPrint.Columns.Clear()
            ReportPrint.DataSource = table
            ' A null or empty title becomes "No name", both in the window caption and in the title
            ' printed on every page.
            If headerRep Is Nothing Then
                headerRep = "No name"
            End If
            If headerRep.Length = 0 Then
                headerRep = "No name"
            End If
            Me.Text = headerRep
            ' With info True the check only warns and its result is ignored, so showing the table
            ' is never blocked.
            checkPaperSizeColumn(PageSetup.PageSettings, True)
        End If
    End Sub

    Private Sub Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print.Click
        If checkPaperSizeColumn(PageSetup.PageSettings, False) = False Then Exit Sub
        ' The margin check above leaves maxString and lenStrings in pixels. This call must come
        ' after it so that page drawing gets widths in display units.
        loadColumnsParameters(Drawing.GraphicsUnit.Display)

        ' Rows per page come from the space left after the fixed page parts. Resetting i and pg
        ' makes PrintPage start at the first table row and page 1.
        Dim posDataY As Single = evaluateDataSpace(PageSetup.PageSettings)
        rowPage = evaluateNumRows(posDataY)
        i = 0
        pg = 1
        ' The page count is rows over rows per page, rounded up: 95 rows at 43 a page give 95 \ 43
        ' = 2, remainder 9, so 3 pages.
        pages = ReportPrint.RowCount \ rowPage
        If (ReportPrint.RowCount Mod rowPage) > 0 Then
            pages += 1
        End If
        ' Print raises PrintPage once per page until HasMorePages is False. On Cancel nothing is
        ' printed.
        If PrintWindow.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintDoc.Print()
        Else
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Same preparation as Print_Click, in the same order. Only the end differs: after the print
    ''' dialog, the document goes to the preview dialog instead of the printer.
    ''' </summary>
    Private Sub Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preview.Click
        If checkPaperSizeColumn(PageSetup.PageSettings, False) = False Then Exit Sub
        loadColumnsParameters(Drawing.GraphicsUnit.Display)

        Dim posDataY As Single = evaluateDataSpace(PageSetup.PageSettings)
        rowPage = evaluateNumRows(posDataY)
        i = 0
        pg = 1

        pages = ReportPrint.RowCount \ rowPage
        If (ReportPrint.RowCount Mod rowPage) > 0 Then
            pages += 1
        End If
        If PrintWindow.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintPreview.Document = PrintDoc
            PrintPreview.ShowDialog()
        Else
            Exit Sub
        End If

    End Sub


    Private Sub SetPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetPage.Click
        PageSetup.Document = PrintDoc
        ' The dialog opens with a new Margins copied from defMargins, not with the margins in use.
        PageSetup.PageSettings.Margins = New System.Drawing.Printing.Margins(defMargins.Left, defMargins.Right, defMargins.Top, defMargins.Bottom)
        If PageSetup.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintDoc.DefaultPageSettings = PageSetup.PageSettings
            ' After OK the document takes the chosen settings and defMargins the chosen margins,
            ' and the width check warns if columns won't fit. defMargins is then replaced by a new
            ' Margins from inchMmm, leaving the settings' own Margins unchanged. A margin of 39
            ' gives 0.39 × 25.4 = 9.906, rounded to 10 and stored as 100.
            defMargins = PageSetup.PageSettings.Margins
            checkPaperSizeColumn(PageSetup.PageSettings, True)
            defMargins = New System.Drawing.Printing.Margins(inchMmm(defMargins.Left), inchMmm(defMargins.Right), inchMmm(defMargins.Top), inchMmm(defMargins.Bottom))
        End If
    End Sub

    ''' <summary>
    ''' Spreads the spare width between the margins evenly over the columns and halves it for
    ''' padding on each side, in whole spaces of lenspace width. It sets columnSpace, which
    ''' PrintPage reads, and returns the padding as a string of spaces. When the columns already
    ''' overflow, nothing is padded.
    ''' </summary>
    Private Function evaluateColumnSpace(ByVal page As Drawing.Printing.PrintPageEventArgs) As String
        columnSpace = CType((page.MarginBounds.Width - lenStrings) / maxString.Count, Single)
        If columnSpace < 0 Then
            columnSpace = 0
            Return ""
        End If
        ' For a width of 772, lenStrings of 600 and 4 columns, each column gets 43. With a space 4
        ' wide, 43 / 4 = 10.75 is stored as 11 (columnSpace is Integer), halved to 5.5 and stored
        ' as 6: six spaces, so columnSpace is 24.
        columnSpace = columnSpace / lenspace
        columnSpace = columnSpace / 2
        Dim spaceSt As New String(" "c, columnSpace)
        columnSpace = columnSpace * lenspace

        ' That rounding up can overshoot, so one space comes off each side until the total fits or
        ' the padding reaches zero. Above, about 600 + 8 × 24 = 792 > 772, so 20 is tried, giving
        ' 760, and the loop stops. The returned string keeps its count from before the loop.
        While True
            Dim len As Single = 0
            Dim j As Integer
            For j = 0 To ReportPrint.Columns.Count - 1
                len += columnSpace + maxString(j) + columnSpace
            Next
            If len <= page.MarginBounds.Width Then Exit While
            If columnSpace <= 0 Then Exit While
            columnSpace = columnSpace - lenspace
        End While
        Return spaceSt
    End Function

    ''' <summary>
    ''' Draws one page from shared state: title, double red rule, headings, up to rowPage rows from
    ''' index i, vertical rules and footer. i carries over between calls, so each page picks up
    ''' where the last one ended.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As System.Object, ByVal page As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        Dim colnum As Integer
        Dim j As Integer
        Dim steSt As String
        Dim spaceSt As String = evaluateColumnSpace(page)

        Dim posy As Integer = page.MarginBounds.Top
        Dim posx As Integer = page.MarginBounds.Left

        page.Graphics.DrawString(headerRep, Font_Header, Brushes.Black(), posx, posy)

        ' posxLine1 is a y coordinate. It puts the red double rule SpacingHeaderLine below the
        ' title, and the violet rule 21 lower tops the heading row.
        Dim posxLine1 As Integer = posy + Font_Header.GetHeight + SpacingHeaderLine

        posy = posy + Font_Header.GetHeight + PosColumn
        page.Graphics.DrawLine(Pens.Red, posx, posxLine1, page.MarginBounds.Right, posxLine1)
        posxLine1 += 1
        page.Graphics.DrawLine(Pens.Red, posx, posxLine1, page.MarginBounds.Right, posxLine1)

        '###### linee tabella
        posxLine1 += 21
        page.Graphics.DrawLine(Pens.BlueViolet, page.MarginBounds.Left, posxLine1, page.MarginBounds.Right, posxLine1)
        '###### linee tabella

        posxLine1 = posy - 3
        colnum = ReportPrint.Columns.Count
        Dim colX(maxString.Length - 1) As Integer
        ' Each heading is drawn as a padding string, then the text after columnSpace, then padding
        ' after the rounded width. colX keeps each column's left edge for the vertical rules.
        For j = 0 To colnum - 1
            colX(j) = posx
            page.Graphics.DrawString(spaceSt, FontColumn, Brushes.Black, posx, posy)
            posx = posx + columnSpace
            page.Graphics.DrawString(ReportPrint.Columns(j).HeaderText, FontColumn, Brushes.Black, posx, posy)
            posx = posx + Math.Round(maxString(j))
            page.Graphics.DrawString(spaceSt, FontColumn, Brushes.Black, posx, posy)
            posx = posx + columnSpace
        Next
        posy = posy + FontColumn.GetHeight + SpacingHeaderLine
        page.Graphics.DrawLine(Pens.BlueViolet, page.MarginBounds.Left, posy, page.MarginBounds.Right, posy)

        Dim j1 As Short = 0
        ' At most rowPage rows go on this page. The loop ends when i reaches i2, or once the table
        ' runs out, which sets i to i2.
        Dim i2 As Integer = i + rowPage
        While i2 > i
            If i < table.Rows.Count Then
                posx = page.MarginBounds.Left
                For j = 0 To colnum - 1
                    Dim element As Object = table.Rows(i).Item(j)
                    ' Only null, String and Boolean values are drawn; other types leave the cell
                    ' blank while x still advances. Cells start at the column's left edge, without
                    ' the offset the headings get.
                    If IsDBNull(element) Then
                        page.Graphics.DrawString("", FontData, Brushes.Black, posx, posy)
                    ElseIf TypeOf (element) Is String Then
                        steSt = CType(element, String)
                        page.Graphics.DrawString(steSt, FontData, Brushes.Black, posx, posy)
                    ElseIf TypeOf (element) Is Boolean Then
                        steSt = element.ToString
                        page.Graphics.DrawString(steSt, FontData, Brushes.Black, posx, posy)
                    End If
                    ' Steps by the width plus both paddings, the same step as the headings give or
                    ' take rounding.
                    posx = posx + maxString(j) + columnSpace * 2
                Next
                ' Each row takes GetHeight plus 2, one unit before its rule and one after.
                posy = posy + FontData.GetHeight + 1
                page.Graphics.DrawLine(Pens.BlueViolet, page.MarginBounds.Left, posy, page.MarginBounds.Right, posy)
                posy = posy + 1
                i += 1
                j1 += 1
                ' HasMorePages is True while rows remain. With an empty table it is never set, so
                ' one page with headings only comes out.
                page.HasMorePages = i < table.Rows.Count
            Else
                i = i2
                page.HasMorePages = False
            End If
        End While
        Dim colNum1 As Integer = 0
        colNum1 = colX.Length
        ' Vertical rules run at both margins and at each column's left edge, from just above the
        ' headings down to the last row's rule.
        page.Graphics.DrawLine(Pens.BlueViolet, page.MarginBounds.Left, posxLine1, page.MarginBounds.Left, posy - 1)
        page.Graphics.DrawLine(Pens.BlueViolet, page.MarginBounds.Right, posxLine1, page.MarginBounds.Right, posy - 1)
        For j = 0 To colNum1 - 1
            page.Graphics.DrawLine(Pens.BlueViolet, colX(j), posxLine1, colX(j), posy - 1)
        Next

        '###### linee tabella
        page.Graphics.DrawLine(Pens.Red, page.MarginBounds.Left, page.MarginBounds.Bottom - 40, page.MarginBounds.Right, page.MarginBounds.Bottom - 40)
        ' The footer sits in the bottom 40 units: a double red rule, then this page's row count
        ' from j1, a centred "page x of y" and the right-aligned title.
        page.Graphics.DrawLine(Pens.Red, page.MarginBounds.Left, page.MarginBounds.Bottom - 39, page.MarginBounds.Right, page.MarginBounds.Bottom - 39)
        page.Graphics.DrawString("Num. registrazioni: " & j1, FontColumn, Brushes.Black, page.MarginBounds.Left, page.MarginBounds.Bottom - 38)
        steSt = String.Format("Pagina {0} di {1}", pg, pages)
        posx = CInt((page.MarginBounds.Right - page.MarginBounds.Left) / 2) + page.MarginBounds.Left
        posx = posx - page.Graphics.MeasureString(steSt, FontColumn).Width / 2
        page.Graphics.DrawString(steSt, FontColumn, Brushes.Black, posx, page.MarginBounds.Bottom - 38)

        posx = page.MarginBounds.Right - page.Graphics.MeasureString(headerRep, Font_Header).Width
        page.Graphics.DrawString(headerRep, Font_Header, Brushes.Black(), posx, page.MarginBounds.Bottom - 38)


        ' After the last page i and pg go back to 0 and 1, so running the same document again, as
        ' when printing from the preview, starts at the first row.
        If page.HasMorePages Then
            pg += 1
        Else
            i = 0
            pg = 1
        End If
    End Sub

    'ATTRIBUTI
    Private i As Integer
    ''' <summary>
    ''' Report title, set through headerReport and printed at the top and foot of each page.
    ''' </summary>
    Private headerRep As String
    Public WriteOnly Property headerReport() As String
        Set(ByVal value As String)
            headerRep = value
        End Set
    End Property
    ''' <summary>
    ''' Set through dataSource. The grid shows it only after the next show rebinds it, while
    ''' printing reads its rows directly.
    ''' </summary>
    Private table As DataTable
    Public WriteOnly Property dataSource() As DataTable
        Set(ByVal value As DataTable)
            table = value
        End Set
    End Property
    ''' <summary>
    ''' Width of one space in FontColumn from Load. It is held as text and converted where it
    ''' divides and multiplies columnSpace.
    ''' </summary>
    Private lenspace As String
    ''' <summary>
    ''' Margins offered the next time page setup opens: 100 on each side from Load, afterwards in
    ''' inchMmm's units.
    ''' </summary>
    Private defMargins As Printing.Margins
    ''' <summary>
    ''' pg is the page being drawn, pages the total from before printing, and rowPage the rows per
    ''' page from evaluateNumRows.
    ''' </summary>
    Private pg As Integer
    Private pages As Integer
    Private rowPage As Integer

    Private Font_Header As New Drawing.Font("Arial Black", 18)
    ''' <summary>
    ''' These two constants feed both evaluateDataSpace and the PrintPage layout, so changing one
    ''' moves the drawing and the row count together.
    ''' </summary>
    Const SpacingHeaderLine = 4
    Const PosColumn As Integer = 29
    Private Font_Footer As New Drawing.Font("Arial Black", 14)
    Private FontData As New Drawing.Font("Arial", 12)
    Private FontColumn As New Drawing.Font("Arial", 12, Drawing.FontStyle.Bold)

    ''' <summary>
    ''' maxString holds each column's width from loadColumnsParameters, lenStrings their rounded
    ''' sum, and columnSpace the whole-unit padding per side from evaluateColumnSpace.
    ''' </summary>
    Private maxString() As Single
    Private lenStrings As Single
    Private columnSpace As Integer
End Class
