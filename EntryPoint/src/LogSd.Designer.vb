<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogSd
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.sdState = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.eventList = New ObjectGraphic.DataView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.downloadLog = New System.Windows.Forms.ToolStripButton
        Me.viewLog = New System.Windows.Forms.ToolStripButton
        Me.removeLog = New System.Windows.Forms.ToolStripButton
        Me.closeLog = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.eventList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Bisque
        Me.GroupBox1.Controls.Add(Me.sdState)
        Me.GroupBox1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 60)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Scheda SD del lettore "
        '
        'sdState
        '
        Me.sdState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sdState.Location = New System.Drawing.Point(6, 28)
        Me.sdState.Name = "sdState"
        Me.sdState.Size = New System.Drawing.Size(500, 22)
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Bisque
        Me.GroupBox2.Controls.Add(Me.eventList)
        Me.GroupBox2.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 78)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(520, 220)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Log scaricati "
        '
        'eventList
        '
        Me.eventList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.eventList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eventList.Location = New System.Drawing.Point(6, 27)
        Me.eventList.Name = "eventList"
        Me.eventList.Size = New System.Drawing.Size(506, 185)
        Me.eventList.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.downloadLog, Me.viewLog, Me.removeLog, Me.closeLog})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 306)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(531, 60)
        Me.ToolStrip1.TabIndex = 3
        '
        'downloadLog
        '
        Me.downloadLog.Image = My.Resources.Resources.Download_32
        Me.downloadLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.downloadLog.Name = "downloadLog"
        Me.downloadLog.Size = New System.Drawing.Size(70, 57)
        Me.downloadLog.Text = "Scarica log"
        Me.downloadLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'viewLog
        '
        Me.viewLog.Image = My.Resources.Resources.Search2_32
        Me.viewLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.viewLog.Name = "viewLog"
        Me.viewLog.Size = New System.Drawing.Size(70, 57)
        Me.viewLog.Text = "Visualizza"
        Me.viewLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'removeLog
        '
        Me.removeLog.Image = My.Resources.Resources.RemoveData
        Me.removeLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.removeLog.Name = "removeLog"
        Me.removeLog.Size = New System.Drawing.Size(70, 57)
        Me.removeLog.Text = "Rimuovi"
        Me.removeLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'closeLog
        '
        Me.closeLog.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.closeLog.Image = My.Resources.Resources.close_32
        Me.closeLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.closeLog.Name = "closeLog"
        Me.closeLog.Size = New System.Drawing.Size(40, 57)
        Me.closeLog.Text = "Chiudi"
        Me.closeLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LogSd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SaddleBrown
        Me.ClientSize = New System.Drawing.Size(531, 366)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = My.Resources.Resources.Sd
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LogSd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log SD"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.eventList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sdState As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents eventList As ObjectGraphic.DataView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents downloadLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents viewLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents removeLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents closeLog As System.Windows.Forms.ToolStripButton
End Class
