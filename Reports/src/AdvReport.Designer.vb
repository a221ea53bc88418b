<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdvReport
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RemFilter = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ColumnList = New System.Windows.Forms.CheckedListBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CountElement = New System.Windows.Forms.Label
        Me.ComboModePanel = New System.Windows.Forms.Panel
        Me.ComboMode = New System.Windows.Forms.ComboBox
        Me.OpSelect = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SelColumn = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.OperationList = New System.Windows.Forms.ListBox
        Me.DateTimeStop = New System.Windows.Forms.DateTimePicker
        Me.DateTimeStart = New System.Windows.Forms.DateTimePicker
        Me.ValueData = New System.Windows.Forms.TextBox
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.TrashReport = New System.Windows.Forms.ToolStripButton
        Me.ReloadData = New System.Windows.Forms.ToolStripButton
        Me.ReportData = New System.Windows.Forms.ToolStripButton
        Me.ListDataView = New ObjectGraphic.DataView
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ComboModePanel.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.ListDataView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.GroupBox1.Controls.Add(Me.RemFilter)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.ComboModePanel)
        Me.GroupBox1.Controls.Add(Me.OpSelect)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.SelColumn)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.OperationList)
        Me.GroupBox1.Controls.Add(Me.DateTimeStop)
        Me.GroupBox1.Controls.Add(Me.DateTimeStart)
        Me.GroupBox1.Controls.Add(Me.ValueData)
        Me.GroupBox1.Controls.Add(Me.ToolStrip2)
        Me.GroupBox1.Controls.Add(Me.ListDataView)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.MinimumSize = New System.Drawing.Size(788, 682)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(788, 682)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Report "
        '
        'RemFilter
        '
        Me.RemFilter.Location = New System.Drawing.Point(228, 169)
        Me.RemFilter.Name = "RemFilter"
        Me.RemFilter.Size = New System.Drawing.Size(144, 30)
        Me.RemFilter.TabIndex = 33
        Me.RemFilter.Text = "&Annulla filtro"
        Me.RemFilter.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Location = New System.Drawing.Point(652, 104)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(130, 329)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Colonne"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ColumnList)
        Me.Panel2.Location = New System.Drawing.Point(5, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(119, 298)
        Me.Panel2.TabIndex = 30
        '
        'ColumnList
        '
        Me.ColumnList.AllowDrop = True
        Me.ColumnList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColumnList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColumnList.FormattingEnabled = True
        Me.ColumnList.Location = New System.Drawing.Point(0, 0)
        Me.ColumnList.Name = "ColumnList"
        Me.ColumnList.Size = New System.Drawing.Size(117, 296)
        Me.ColumnList.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.AllowDrop = True
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(543, 179)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(103, 26)
        Me.TextBox1.TabIndex = 31
        Me.TextBox1.Text = "Dati Report"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Location = New System.Drawing.Point(652, 608)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(130, 68)
        Me.Panel1.TabIndex = 29
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CountElement)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(114, 63)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Elementi"
        '
        'CountElement
        '
        Me.CountElement.Location = New System.Drawing.Point(6, 31)
        Me.CountElement.Name = "CountElement"
        Me.CountElement.Size = New System.Drawing.Size(102, 20)
        Me.CountElement.TabIndex = 0
        Me.CountElement.Text = "0"
        Me.CountElement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboModePanel
        '
        Me.ComboModePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComboModePanel.Controls.Add(Me.ComboMode)
        Me.ComboModePanel.Location = New System.Drawing.Point(10, 119)
        Me.ComboModePanel.Name = "ComboModePanel"
        Me.ComboModePanel.Size = New System.Drawing.Size(202, 30)
        Me.ComboModePanel.TabIndex = 27
        '
        'ComboMode
        '
        Me.ComboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboMode.FormattingEnabled = True
        Me.ComboMode.Items.AddRange(New Object() {"singolo campo", "campo data"})
        Me.ComboMode.Location = New System.Drawing.Point(0, 0)
        Me.ComboMode.Name = "ComboMode"
        Me.ComboMode.Size = New System.Drawing.Size(200, 28)
        Me.ComboMode.TabIndex = 17
        '
        'OpSelect
        '
        Me.OpSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OpSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpSelect.FormattingEnabled = True
        Me.OpSelect.Location = New System.Drawing.Point(228, 119)
        Me.OpSelect.Name = "OpSelect"
        Me.OpSelect.Size = New System.Drawing.Size(144, 28)
        Me.OpSelect.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 20)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Filtra per:"
        '
        'SelColumn
        '
        Me.SelColumn.AllowDrop = True
        Me.SelColumn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SelColumn.Location = New System.Drawing.Point(11, 173)
        Me.SelColumn.Name = "SelColumn"
        Me.SelColumn.ReadOnly = True
        Me.SelColumn.Size = New System.Drawing.Size(200, 26)
        Me.SelColumn.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 20)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Colonna da filtrare"
        '
        'OperationList
        '
        Me.OperationList.AllowDrop = True
        Me.OperationList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OperationList.FormattingEnabled = True
        Me.OperationList.ItemHeight = 20
        Me.OperationList.Items.AddRange(New Object() {"Conv.Data", "Conv bool"})
        Me.OperationList.Location = New System.Drawing.Point(253, 25)
        Me.OperationList.Name = "OperationList"
        Me.OperationList.Size = New System.Drawing.Size(119, 62)
        Me.OperationList.TabIndex = 21
        '
        'DateTimeStop
        '
        Me.DateTimeStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimeStop.Location = New System.Drawing.Point(393, 147)
        Me.DateTimeStop.Name = "DateTimeStop"
        Me.DateTimeStop.Size = New System.Drawing.Size(253, 26)
        Me.DateTimeStop.TabIndex = 20
        '
        'DateTimeStart
        '
        Me.DateTimeStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimeStart.Location = New System.Drawing.Point(393, 104)
        Me.DateTimeStart.Name = "DateTimeStart"
        Me.DateTimeStart.Size = New System.Drawing.Size(253, 26)
        Me.DateTimeStart.TabIndex = 19
        '
        'ValueData
        '
        Me.ValueData.AllowDrop = True
        Me.ValueData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ValueData.Location = New System.Drawing.Point(393, 121)
        Me.ValueData.Name = "ValueData"
        Me.ValueData.Size = New System.Drawing.Size(253, 26)
        Me.ValueData.TabIndex = 18
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrashReport, Me.ReloadData, Me.ReportData})
        Me.ToolStrip2.Location = New System.Drawing.Point(6, 21)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(776, 70)
        Me.ToolStrip2.TabIndex = 16
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TrashReport
        '
        Me.TrashReport.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TrashReport.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.TrashReport.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrashReport.Image = My.Resources.Resources.HP_Recycle_Full_Dock_32x32
        Me.TrashReport.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TrashReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TrashReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TrashReport.Name = "TrashReport"
        Me.TrashReport.Size = New System.Drawing.Size(55, 67)
        Me.TrashReport.Text = "&Elimina"
        Me.TrashReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ReloadData
        '
        Me.ReloadData.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ReloadData.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ReloadData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReloadData.Image = My.Resources.Resources.reload_32
        Me.ReloadData.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ReloadData.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ReloadData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ReloadData.Name = "ReloadData"
        Me.ReloadData.Size = New System.Drawing.Size(63, 67)
        Me.ReloadData.Text = "&Ricarica"
        Me.ReloadData.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ReportData
        '
        Me.ReportData.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ReportData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportData.Image = My.Resources.Resources.Report_32
        Me.ReportData.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ReportData.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ReportData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ReportData.Name = "ReportData"
        Me.ReportData.Size = New System.Drawing.Size(57, 67)
        Me.ReportData.Text = "&Report"
        Me.ReportData.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ListDataView
        '
        Me.ListDataView.AllowDrop = True
        Me.ListDataView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListDataView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ListDataView.Location = New System.Drawing.Point(6, 209)
        Me.ListDataView.Name = "ListDataView"
        Me.ListDataView.Size = New System.Drawing.Size(640, 467)
        Me.ListDataView.TabIndex = 0
        '
        'AdvReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "AdvReport"
        Me.Size = New System.Drawing.Size(788, 682)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ComboModePanel.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.ListDataView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboModePanel As System.Windows.Forms.Panel
    Friend WithEvents ComboMode As System.Windows.Forms.ComboBox
    Friend WithEvents OpSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SelColumn As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OperationList As System.Windows.Forms.ListBox
    Friend WithEvents DateTimeStop As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimeStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents ValueData As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents TrashReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReloadData As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColumnList As System.Windows.Forms.CheckedListBox
    Friend WithEvents ListDataView As ObjectGraphic.DataView
    Friend WithEvents ReportData As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CountElement As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RemFilter As System.Windows.Forms.Button

End Class
