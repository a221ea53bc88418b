''' <summary>
''' Modifica il servizio della riga corrente della griglia configService: i due lettori (con il loro
''' id_UService in VCStart e VCStop), il credito e il settore di controllo, riscritti nella riga.
''' </summary>
Partial Public Class ConfigService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits one row of the grid passed to configService and writes the result back into that same
    ''' row. The setter fills both reader lists and decides from the grid's columns whether the
    ''' reader and VC fields take part. It then loads the row's values. Picking a reader fills
    ''' VCStart or VCStop from that reader's id_UService resource. Applica validates the fields,
    ''' writes them into the row and hides the form. Chiudi and the window's close box only hide it.
    ''' </summary>
    Friend WithEvents Reader1 As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
    Friend WithEvents Reader2 As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
    Friend VCStart As New TextBox With {.Width = 200}
    Friend VCStop As New TextBox With {.Width = 200}
    Friend CreditValue As New TextBox With {.Width = 200}
    ''' <summary>
    ''' The range 0 to 15 matches the fallback of 15 that the setter uses when the row holds no
    ''' number.
    ''' </summary>
    Friend CheckSector As New NumericUpDown With {.Minimum = 0, .Maximum = 15, .Width = 200}
    Friend WithEvents SaveService As New Button With {.Text = "Applica", .AutoSize = True}
    Friend WithEvents CloseService As New Button With {.Text = "Chiudi", .AutoSize = True}
    ''' <summary>
    ''' Set only through configService, and SaveService_Click reads its CurrentRow, so the property
    ''' must be assigned before Applica is used.
    ''' </summary>
    Private grid As ObjectGraphic.DataView

    Public Sub New()
        Me.Text = "Configurazione servizio"
        Me.Icon = My.Resources.Resources.wizard
        ' Labels go in column 0 and controls in column 1 of row i, so names and fields must stay
        ' in the same order.
        Dim table As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8), .AutoSize = True}
        Dim names() As String = {"Lettore ingresso", "Lettore uscita", "VCStart", "VCStop", "Credito", "Settore di controllo"}
        Dim fields() As Control = {Reader1, Reader2, VCStart, VCStop, CreditValue, CheckSector}
        For i As Integer = 0 To names.Length - 1
            table.Controls.Add(New Label With {.Text = names(i), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, i)
            table.Controls.Add(fields(i), 1, i)
        Next
        ' The buttons take the row after the last field.
        table.Controls.Add(SaveService, 0, names.Length)
        table.Controls.Add(CloseService, 1, names.Length)
        Me.Controls.Add(table)
        Me.AutoSize = True
        Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
    End Sub

    ''' <summary>
    ''' La griglia dei servizi scelti: i campi mostrano la sua riga corrente.
    ''' </summary>
    Public Property configService As ObjectGraphic.DataView
        Get
            Return grid
        End Get
        Set(value As ObjectGraphic.DataView)
            grid = value
            Dim row As DataGridViewRow = grid.CurrentRow
            Dim readers() As ListComboBoxView = SqlTBReaderList.loadComboReaderList()
            ' Clearing first stops repeated assignments from piling up duplicate readers, and both
            ' combos get the same item objects.
            Reader1.Items.Clear()
            Reader2.Items.Clear()
            ' With no reader list both combos stay empty, so selectReader selects nothing.
            If readers IsNot Nothing Then
                Reader1.Items.AddRange(readers)
                Reader2.Items.AddRange(readers)
            End If
            ' La griglia di Wizard (valori predefiniti della card) non ha i lettori: si modificano credito e settore.
            For Each field As Control In New Control() {Reader1, Reader2, VCStart, VCStop}
                ' Reader1.Enabled then marks reader mode: the lines below and SaveService_Click
                ' test it to know whether the reader cells exist.
                field.Enabled = grid.Columns.Contains("IdReader1")
            Next
            If Reader1.Enabled Then
                ' Selecting a reader raises Reader_SelectedIndexChanged, which overwrites VCStart
                ' and VCStop from resources, so the row's stored VC values are set after this to
                ' win.
                selectReader(Reader1, row.Cells("IdReader1").Value)
                selectReader(Reader2, row.Cells("IdReader2").Value)
                ' I valori predefiniti di Wizard lasciano lettori e VC vuoti (DBNull).
                VCStart.Text = Convert.ToString(row.Cells("VCStart").Value)
                VCStop.Text = Convert.ToString(row.Cells("VCStop").Value)
            End If
            CreditValue.Text = CStr(row.Cells("CreditValue").Value)
            ' A non-numeric cell, such as DBNull or an empty string, shows 15.
            CheckSector.Value = If(IsNumeric(row.Cells("CheckSector").Value), CDec(row.Cells("CheckSector").Value), 15)
        End Set
    End Property

    ''' <summary>
    ''' Clears the selection first, so an id that matches no item leaves nothing selected. Matching
    ''' compares text, so an id of 7 matches an item whose id reads "7". If several items match, the
    ''' last one wins. Setting -1 also raises the change event, which exits because nothing is
    ''' selected.
    ''' </summary>
    Private Sub selectReader(combo As ComboBox, id As Object)
        combo.SelectedIndex = -1
        For i As Integer = 0 To combo.Items.Count - 1
            If readerId(combo.Items(i)) = Convert.ToString(id) Then combo.SelectedIndex = i
        Next
    End Sub

    Private Function readerId(item As Object) As String
        Return CStr(DirectCast(item, ListComboBoxView).getDataFromColumn(SqlTBReaderList.Table_ReaderList.Id))
    End Function

    ''' <summary>
    ''' Il codice di servizio del lettore scelto (risorsa id_UService) va in VCStart o VCStop.
    ''' </summary>
    Private Sub Reader_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Reader1.SelectedIndexChanged, Reader2.SelectedIndexChanged
        ' One handler serves both combos, and the sender tells which VC field to fill.
        Dim combo As ComboBox = sender
        ' A cleared selection leaves the VC text as it was.
        If combo.SelectedItem Is Nothing Then Exit Sub
        ' The third column of the resource row holds the service code; with no resource the VC
        ' text is left unchanged.
        Dim res As DataRow = SqlTBResources.extract_DeviceResource(readerId(combo.SelectedItem), H680Protocol.SetupCommand.id_UService)
        If res IsNot Nothing Then
            If combo Is Reader1 Then VCStart.Text = res(2) Else VCStop.Text = res(2)
        End If
    End Sub

    Private Sub SaveService_Click(sender As Object, e As EventArgs) Handles SaveService.Click
        Dim credit As Integer
        ' Readers, then credit parsing, then credit range are checked in that order; the first
        ' failure shows a message and returns before the row is touched.
        If Reader1.Enabled And Reader1.SelectedItem Is Nothing Then
            MessBoxCard.ReaderNotSelected("di ingresso")
            Exit Sub
        End If
        If Reader2.Enabled And Reader2.SelectedItem Is Nothing Then
            MessBoxCard.ReaderNotSelected("di uscita")
            Exit Sub
        End If
        If Not Integer.TryParse(CreditValue.Text, credit) Then
            MessBoxCard.creditValueNotNumber()
            Exit Sub
        End If
        ' "70000" parses but is rejected, as is "-1"; 0 to 65535 passes.
        If credit < 0 Or credit > UShort.MaxValue Then
            MessBoxCard.creditValueOutRange()
            Exit Sub
        End If
        Dim row As DataGridViewRow = grid.CurrentRow
        ' Reader cells are written only in reader mode, matching the columns the setter found.
        If Reader1.Enabled Then
            row.Cells("IdReader1").Value = readerId(Reader1.SelectedItem)
            row.Cells("IdReader2").Value = readerId(Reader2.SelectedItem)
            row.Cells("VCStart").Value = VCStart.Text
            row.Cells("VCStop").Value = VCStop.Text
        End If
        ' Values are stored as text, so "0050" is saved as "50".
        row.Cells("CreditValue").Value = credit.ToString
        row.Cells("CheckSector").Value = CheckSector.Value.ToString
        ' Hidden, not closed, so the same instance and its edited row remain.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Nothing is written, and the next assignment to configService reloads the fields from the
    ''' row.
    ''' </summary>
    Private Sub CloseService_Click(sender As Object, e As EventArgs) Handles CloseService.Click
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub ConfigService_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closes for any other reason, such as the application shutting down, go ahead normally.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
