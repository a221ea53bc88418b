<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OnlyOneDay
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
        Me.components = New System.ComponentModel.Container()
        Me.TxtRow1 = New System.Windows.Forms.TextBox()
        Me.TxtRow2 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.newEditRfidCardTextStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.jProgressStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.GestCardToolTips = New System.Windows.Forms.ToolStrip()
        Me.CardClose = New System.Windows.Forms.ToolStripButton()
        Me.CardSaveStop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CardSave = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NCard = New System.Windows.Forms.NumericUpDown()
        Me.NCardCount = New System.Windows.Forms.TextBox()
        Me.IdCard = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.stopValidCard = New System.Windows.Forms.DateTimePicker()
        Me.workInProgress = New System.Windows.Forms.TextBox()
        Me.TimerCheckState = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgressBar = New System.Windows.Forms.Timer(Me.components)
        Me.RemoveCalendar = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.AddCalendar = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.AllCalendar = New ObjectGraphic.DataView()
        Me.SelectCalendar = New ObjectGraphic.DataView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.GestCardToolTips.SuspendLayout()
        CType(Me.NCard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtRow1
        '
        Me.TxtRow1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRow1.Location = New System.Drawing.Point(8, 6)
        Me.TxtRow1.MaxLength = 16
        Me.TxtRow1.Name = "TxtRow1"
        Me.TxtRow1.Size = New System.Drawing.Size(285, 29)
        Me.TxtRow1.TabIndex = 0
        Me.TxtRow1.Text = "Giornaliero"
        '
        'TxtRow2
        '
        Me.TxtRow2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRow2.Location = New System.Drawing.Point(8, 41)
        Me.TxtRow2.MaxLength = 16
        Me.TxtRow2.Name = "TxtRow2"
        Me.TxtRow2.Size = New System.Drawing.Size(285, 29)
        Me.TxtRow2.TabIndex = 1
        Me.TxtRow2.Text = "numero %c"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel1.Controls.Add(Me.TxtRow1)
        Me.Panel1.Controls.Add(Me.TxtRow2)
        Me.Panel1.Location = New System.Drawing.Point(7, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 75)
        Me.Panel1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(12, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(314, 88)
        Me.Panel2.TabIndex = 3
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newEditRfidCardTextStatus, Me.jProgressStatus})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 368)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(942, 22)
        Me.StatusStrip.TabIndex = 19
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'newEditRfidCardTextStatus
        '
        Me.newEditRfidCardTextStatus.Name = "newEditRfidCardTextStatus"
        Me.newEditRfidCardTextStatus.Size = New System.Drawing.Size(19, 17)
        Me.newEditRfidCardTextStatus.Text = "..."
        '
        'jProgressStatus
        '
        Me.jProgressStatus.Maximum = 5
        Me.jProgressStatus.Name = "jProgressStatus"
        Me.jProgressStatus.Size = New System.Drawing.Size(400, 20)
        Me.jProgressStatus.Visible = False
        '
        'GestCardToolTips
        '
        Me.GestCardToolTips.AutoSize = False
        Me.GestCardToolTips.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GestCardToolTips.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GestCardToolTips.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.GestCardToolTips.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CardClose, Me.CardSaveStop, Me.ToolStripSeparator1, Me.CardSave})
        Me.GestCardToolTips.Location = New System.Drawing.Point(0, 308)
        Me.GestCardToolTips.Name = "GestCardToolTips"
        Me.GestCardToolTips.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.GestCardToolTips.Size = New System.Drawing.Size(942, 60)
        Me.GestCardToolTips.TabIndex = 70
        Me.GestCardToolTips.Text = "ToolStrip1"
        '
        'CardClose
        '
        Me.CardClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CardClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CardClose.Image = My.Resources.Resources.close_32
        Me.CardClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CardClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CardClose.Name = "CardClose"
        Me.CardClose.Size = New System.Drawing.Size(45, 57)
        Me.CardClose.Text = "&Chiudi"
        Me.CardClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CardSaveStop
        '
        Me.CardSaveStop.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CardSaveStop.Image = My.Resources.Resources.Stop_32
        Me.CardSaveStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CardSaveStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CardSaveStop.Name = "CardSaveStop"
        Me.CardSaveStop.Size = New System.Drawing.Size(53, 57)
        Me.CardSaveStop.Text = "&Annulla"
        Me.CardSaveStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 60)
        '
        'CardSave
        '
        Me.CardSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CardSave.Image = My.Resources.Resources.Upload_32
        Me.CardSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CardSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CardSave.Name = "CardSave"
        Me.CardSave.Size = New System.Drawing.Size(42, 57)
        Me.CardSave.Text = "&Scrivi"
        Me.CardSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(361, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 24)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "N. di carte"
        '
        'NCard
        '
        Me.NCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCard.Location = New System.Drawing.Point(348, 42)
        Me.NCard.Name = "NCard"
        Me.NCard.Size = New System.Drawing.Size(120, 29)
        Me.NCard.TabIndex = 72
        Me.NCard.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NCardCount
        '
        Me.NCardCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCardCount.Location = New System.Drawing.Point(348, 77)
        Me.NCardCount.MaxLength = 32764
        Me.NCardCount.Name = "NCardCount"
        Me.NCardCount.ReadOnly = True
        Me.NCardCount.Size = New System.Drawing.Size(120, 29)
        Me.NCardCount.TabIndex = 73
        Me.NCardCount.Text = "0"
        '
        'IdCard
        '
        Me.IdCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IdCard.Location = New System.Drawing.Point(479, 40)
        Me.IdCard.MaxLength = 16
        Me.IdCard.Name = "IdCard"
        Me.IdCard.ReadOnly = True
        Me.IdCard.Size = New System.Drawing.Size(189, 26)
        Me.IdCard.TabIndex = 77
        Me.IdCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(518, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(150, 17)
        Me.Label16.TabIndex = 76
        Me.Label16.Text = "Codice card"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(777, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(149, 17)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "Fine validità card"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'stopValidCard
        '
        Me.stopValidCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stopValidCard.Location = New System.Drawing.Point(674, 40)
        Me.stopValidCard.Name = "stopValidCard"
        Me.stopValidCard.Size = New System.Drawing.Size(252, 26)
        Me.stopValidCard.TabIndex = 80
        '
        'workInProgress
        '
        Me.workInProgress.BackColor = System.Drawing.SystemColors.Control
        Me.workInProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.workInProgress.ForeColor = System.Drawing.Color.Red
        Me.workInProgress.Location = New System.Drawing.Point(479, 73)
        Me.workInProgress.MaxLength = 16
        Me.workInProgress.Name = "workInProgress"
        Me.workInProgress.ReadOnly = True
        Me.workInProgress.Size = New System.Drawing.Size(447, 35)
        Me.workInProgress.TabIndex = 82
        Me.workInProgress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TimerCheckState
        '
        Me.TimerCheckState.Interval = 1000
        '
        'TimerProgressBar
        '
        Me.TimerProgressBar.Interval = 200
        '
        'RemoveCalendar
        '
        Me.RemoveCalendar.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.RemoveCalendar.Image = My.Resources.Resources.Remove_32
        Me.RemoveCalendar.Location = New System.Drawing.Point(388, 236)
        Me.RemoveCalendar.Name = "RemoveCalendar"
        Me.RemoveCalendar.Size = New System.Drawing.Size(65, 38)
        Me.RemoveCalendar.TabIndex = 98
        Me.RemoveCalendar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RemoveCalendar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RemoveCalendar.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(743, 125)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(161, 20)
        Me.Label19.TabIndex = 97
        Me.Label19.Text = "Calendari associati"
        '
        'AddCalendar
        '
        Me.AddCalendar.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.AddCalendar.Image = My.Resources.Resources.Add_32
        Me.AddCalendar.Location = New System.Drawing.Point(388, 178)
        Me.AddCalendar.Name = "AddCalendar"
        Me.AddCalendar.Size = New System.Drawing.Size(65, 38)
        Me.AddCalendar.TabIndex = 96
        Me.AddCalendar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AddCalendar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.AddCalendar.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(169, 20)
        Me.Label18.TabIndex = 95
        Me.Label18.Text = "Calendari disponibili"
        '
        'AllCalendar
        '
        Me.AllCalendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AllCalendar.Location = New System.Drawing.Point(12, 149)
        Me.AllCalendar.Name = "AllCalendar"
        Me.AllCalendar.Size = New System.Drawing.Size(370, 150)
        Me.AllCalendar.TabIndex = 101
        '
        'SelectCalendar
        '
        Me.SelectCalendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SelectCalendar.Location = New System.Drawing.Point(459, 149)
        Me.SelectCalendar.Name = "SelectCalendar"
        Me.SelectCalendar.Size = New System.Drawing.Size(467, 150)
        Me.SelectCalendar.TabIndex = 102
        '
        'OnlyOneDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SandyBrown
        Me.ClientSize = New System.Drawing.Size(942, 390)
        Me.Controls.Add(Me.SelectCalendar)
        Me.Controls.Add(Me.AllCalendar)
        Me.Controls.Add(Me.RemoveCalendar)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.AddCalendar)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.workInProgress)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.stopValidCard)
        Me.Controls.Add(Me.IdCard)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.NCardCount)
        Me.Controls.Add(Me.NCard)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GestCardToolTips)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = My.Resources.Resources._1day
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OnlyOneDay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Abbonamento giornaliero"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.GestCardToolTips.ResumeLayout(False)
        Me.GestCardToolTips.PerformLayout()
        CType(Me.NCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtRow1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtRow2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents newEditRfidCardTextStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents jProgressStatus As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents GestCardToolTips As System.Windows.Forms.ToolStrip
    Public WithEvents CardClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CardSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NCard As System.Windows.Forms.NumericUpDown
    Friend WithEvents NCardCount As System.Windows.Forms.TextBox
    Friend WithEvents IdCard As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents stopValidCard As System.Windows.Forms.DateTimePicker
    Friend WithEvents workInProgress As System.Windows.Forms.TextBox
    Friend WithEvents TimerCheckState As System.Windows.Forms.Timer
    Friend WithEvents TimerProgressBar As System.Windows.Forms.Timer
    Friend WithEvents RemoveCalendar As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents AddCalendar As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents AllCalendar As ObjectGraphic.DataView
    Friend WithEvents SelectCalendar As ObjectGraphic.DataView
    Friend WithEvents CardSaveStop As System.Windows.Forms.ToolStripButton
End Class
