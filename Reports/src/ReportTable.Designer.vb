<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportTable
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportTable))
        Me.StripMenu = New System.Windows.Forms.ToolStrip
        Me.Print = New System.Windows.Forms.ToolStripButton
        Me.Preview = New System.Windows.Forms.ToolStripButton
        Me.SetPage = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.PrintWindow = New System.Windows.Forms.PrintDialog
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument
        Me.PrintPreview = New System.Windows.Forms.PrintPreviewDialog
        Me.PageSetup = New System.Windows.Forms.PageSetupDialog
        Me.ReportPrint = New ObjectGraphic.DataView
        Me.StripMenu.SuspendLayout()
        CType(Me.ReportPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StripMenu
        '
        Me.StripMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StripMenu.AutoSize = False
        Me.StripMenu.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.StripMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.StripMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.StripMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Print, Me.Preview, Me.SetPage})
        Me.StripMenu.Location = New System.Drawing.Point(9, 9)
        Me.StripMenu.Name = "StripMenu"
        Me.StripMenu.Size = New System.Drawing.Size(594, 70)
        Me.StripMenu.TabIndex = 5
        Me.StripMenu.Text = "ToolStrip1"
        '
        'Print
        '
        Me.Print.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Print.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Print.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Print.Image = CType(resources.GetObject("Print.Image"), System.Drawing.Image)
        Me.Print.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Print.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(61, 67)
        Me.Print.Text = "&Stampa"
        Me.Print.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Preview
        '
        Me.Preview.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Preview.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Preview.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Preview.Image = CType(resources.GetObject("Preview.Image"), System.Drawing.Image)
        Me.Preview.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Preview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Preview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Preview.Name = "Preview"
        Me.Preview.Size = New System.Drawing.Size(80, 67)
        Me.Preview.Text = "&Anteprima"
        Me.Preview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SetPage
        '
        Me.SetPage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SetPage.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.SetPage.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetPage.Image = CType(resources.GetObject("SetPage.Image"), System.Drawing.Image)
        Me.SetPage.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SetPage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SetPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SetPage.Name = "SetPage"
        Me.SetPage.Size = New System.Drawing.Size(95, 67)
        Me.SetPage.Text = "&Setta pagina"
        Me.SetPage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip
        '
        Me.StatusStrip.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(612, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'PrintWindow
        '
        Me.PrintWindow.UseEXDialog = True
        '
        'PrintDoc
        '
        '
        'PrintPreview
        '
        Me.PrintPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreview.Enabled = True
        Me.PrintPreview.Icon = CType(resources.GetObject("PrintPreview.Icon"), System.Drawing.Icon)
        Me.PrintPreview.Name = "PrintPreviewDialog1"
        Me.PrintPreview.Visible = False
        '
        'PageSetup
        '
        '
        'ReportPrint
        '
        Me.ReportPrint.AllowUserToAddRows = False
        Me.ReportPrint.AllowUserToDeleteRows = False
        Me.ReportPrint.AllowUserToOrderColumns = True
        Me.ReportPrint.AllowUserToResizeColumns = False
        Me.ReportPrint.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportPrint.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ReportPrint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReportPrint.Location = New System.Drawing.Point(12, 82)
        Me.ReportPrint.Name = "ReportPrint"
        Me.ReportPrint.Size = New System.Drawing.Size(591, 346)
        Me.ReportPrint.TabIndex = 8
        '
        'ReportTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 453)
        Me.Controls.Add(Me.ReportPrint)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.StripMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ReportTable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReportTable"
        Me.StripMenu.ResumeLayout(False)
        Me.StripMenu.PerformLayout()
        CType(Me.ReportPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StripMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents Preview As System.Windows.Forms.ToolStripButton
    Friend WithEvents SetPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PrintWindow As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ReportPrint As ObjectGraphic.DataView
End Class
