<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportData
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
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
    'può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabReports = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LenQuery = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.querySql = New System.Windows.Forms.TextBox()
        Me.NameReport = New System.Windows.Forms.TextBox()
        Me.AddNewReport = New System.Windows.Forms.Button()
        Me.NewLog = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.RemoveLog = New System.Windows.Forms.ToolStripButton()
        Me.SaveLog = New System.Windows.Forms.ToolStripButton()
        Me.TrashLog = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabReports.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabReports
        '
        Me.TabReports.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabReports.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabReports.Controls.Add(Me.TabPage1)
        Me.TabReports.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabReports.Location = New System.Drawing.Point(0, 0)
        Me.TabReports.Name = "TabReports"
        Me.TabReports.SelectedIndex = 0
        Me.TabReports.ShowToolTips = True
        Me.TabReports.Size = New System.Drawing.Size(812, 751)
        Me.TabReports.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.DarkKhaki
        Me.TabPage1.Controls.Add(Me.LenQuery)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.querySql)
        Me.TabPage1.Controls.Add(Me.NameReport)
        Me.TabPage1.Controls.Add(Me.AddNewReport)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(804, 713)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Gen. Report"
        '
        'LenQuery
        '
        Me.LenQuery.AutoSize = True
        Me.LenQuery.Location = New System.Drawing.Point(8, 66)
        Me.LenQuery.Name = "LenQuery"
        Me.LenQuery.Size = New System.Drawing.Size(43, 22)
        Me.LenQuery.TabIndex = 5
        Me.LenQuery.Text = "Len:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(710, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 22)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Query sql"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(490, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 22)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Nome report"
        '
        'querySql
        '
        Me.querySql.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.querySql.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.querySql.Location = New System.Drawing.Point(8, 94)
        Me.querySql.MaxLength = 0
        Me.querySql.Multiline = True
        Me.querySql.Name = "querySql"
        Me.querySql.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.querySql.Size = New System.Drawing.Size(781, 611)
        Me.querySql.TabIndex = 2
        '
        'NameReport
        '
        Me.NameReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NameReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NameReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameReport.Location = New System.Drawing.Point(331, 59)
        Me.NameReport.Name = "NameReport"
        Me.NameReport.Size = New System.Drawing.Size(266, 29)
        Me.NameReport.TabIndex = 1
        '
        'AddNewReport
        '
        Me.AddNewReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddNewReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddNewReport.Image = My.Resources.Resources.Sql_runner_48
        Me.AddNewReport.Location = New System.Drawing.Point(603, 28)
        Me.AddNewReport.Name = "AddNewReport"
        Me.AddNewReport.Size = New System.Drawing.Size(60, 60)
        Me.AddNewReport.TabIndex = 0
        Me.AddNewReport.UseVisualStyleBackColor = True
        '
        'NewLog
        '
        Me.NewLog.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewLog.Image = My.Resources.Resources.NewData
        Me.NewLog.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NewLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewLog.Name = "NewLog"
        Me.NewLog.Size = New System.Drawing.Size(52, 67)
        Me.NewLog.Text = "&Nuovo"
        Me.NewLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Enabled = False
        Me.ToolStripButton2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton2.Image = My.Resources.Resources.EditData
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(65, 67)
        Me.ToolStripButton2.Text = "&Modifica"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RemoveLog
        '
        Me.RemoveLog.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveLog.Image = My.Resources.Resources.RemoveData
        Me.RemoveLog.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RemoveLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveLog.Name = "RemoveLog"
        Me.RemoveLog.Size = New System.Drawing.Size(62, 67)
        Me.RemoveLog.Text = "&Rimuovi"
        Me.RemoveLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveLog
        '
        Me.SaveLog.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveLog.Image = My.Resources.Resources.Download_32
        Me.SaveLog.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveLog.Name = "SaveLog"
        Me.SaveLog.Size = New System.Drawing.Size(79, 67)
        Me.SaveLog.Text = "&Trasferisci"
        Me.SaveLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TrashLog
        '
        Me.TrashLog.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrashLog.Image = My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
        Me.TrashLog.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TrashLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TrashLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TrashLog.Name = "TrashLog"
        Me.TrashLog.Size = New System.Drawing.Size(60, 67)
        Me.TrashLog.Text = "&Annulla"
        Me.TrashLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 70)
        '
        'ReportData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(811, 751)
        Me.Controls.Add(Me.TabReports)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = My.Resources.Resources.Report
        Me.Name = "ReportData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reports"
        Me.TabReports.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' WithEvents is what lets the Handles clauses on AddNewReport.Click and querySql.TextChanged
    ''' attach. Renaming these fields requires updating those clauses.
    ''' </summary>
    Friend WithEvents TabReports As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents querySql As System.Windows.Forms.TextBox
    Friend WithEvents NameReport As System.Windows.Forms.TextBox
    Friend WithEvents AddNewReport As System.Windows.Forms.Button
    Friend WithEvents NewLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents TrashLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LenQuery As System.Windows.Forms.Label

End Class
