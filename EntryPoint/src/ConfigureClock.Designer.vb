<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigureClock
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.clockReader = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.clockPc = New System.Windows.Forms.TextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.readClock = New System.Windows.Forms.ToolStripButton
        Me.setClock = New System.Windows.Forms.ToolStripButton
        Me.closeClock = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Bisque
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.clockReader)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.clockPc)
        Me.GroupBox1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Orologio "
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        Me.Label1.Text = "Lettore"
        '
        'clockReader
        '
        Me.clockReader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clockReader.Location = New System.Drawing.Point(120, 30)
        Me.clockReader.Name = "clockReader"
        Me.clockReader.ReadOnly = True
        Me.clockReader.Size = New System.Drawing.Size(170, 22)
        Me.clockReader.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 18)
        Me.Label2.Text = "PC"
        '
        'clockPc
        '
        Me.clockPc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clockPc.Location = New System.Drawing.Point(120, 62)
        Me.clockPc.Name = "clockPc"
        Me.clockPc.ReadOnly = True
        Me.clockPc.Size = New System.Drawing.Size(170, 22)
        Me.clockPc.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.readClock, Me.setClock, Me.closeClock})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 120)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(311, 60)
        Me.ToolStrip1.TabIndex = 3
        '
        'readClock
        '
        Me.readClock.Image = My.Resources.Resources.Download_32
        Me.readClock.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.readClock.Name = "readClock"
        Me.readClock.Size = New System.Drawing.Size(40, 57)
        Me.readClock.Text = "Leggi"
        Me.readClock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'setClock
        '
        Me.setClock.Image = My.Resources.Resources.SaveData
        Me.setClock.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.setClock.Name = "setClock"
        Me.setClock.Size = New System.Drawing.Size(80, 57)
        Me.setClock.Text = "Imposta ora PC"
        Me.setClock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'closeClock
        '
        Me.closeClock.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.closeClock.Image = My.Resources.Resources.close_32
        Me.closeClock.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.closeClock.Name = "closeClock"
        Me.closeClock.Size = New System.Drawing.Size(40, 57)
        Me.closeClock.Text = "Chiudi"
        Me.closeClock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ConfigureClock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SaddleBrown
        Me.ClientSize = New System.Drawing.Size(311, 180)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = My.Resources.Resources.configure
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigureClock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Orologio lettore"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents clockReader As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents clockPc As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents readClock As System.Windows.Forms.ToolStripButton
    Friend WithEvents setClock As System.Windows.Forms.ToolStripButton
    Friend WithEvents closeClock As System.Windows.Forms.ToolStripButton
End Class
