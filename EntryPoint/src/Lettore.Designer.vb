<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lettore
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
        Me.readerList = New System.Windows.Forms.ListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.readerDb = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.idReaderRead = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.idPlantRead = New System.Windows.Forms.TextBox
        Me.setupState = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.sendSetup = New System.Windows.Forms.ToolStripButton
        Me.readSetup = New System.Windows.Forms.ToolStripButton
        Me.closeReader = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Bisque
        Me.GroupBox1.Controls.Add(Me.readerList)
        Me.GroupBox1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 200)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Lettori collegati "
        '
        'readerList
        '
        Me.readerList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readerList.Location = New System.Drawing.Point(6, 27)
        Me.readerList.Name = "readerList"
        Me.readerList.Size = New System.Drawing.Size(238, 160)
        Me.readerList.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Bisque
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.readerDb)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.idReaderRead)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.idPlantRead)
        Me.GroupBox2.Controls.Add(Me.setupState)
        Me.GroupBox2.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(261, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(280, 200)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Setup "
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 18)
        Me.Label1.Text = "Lettore dell'archivio da inviare"
        '
        'readerDb
        '
        Me.readerDb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.readerDb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readerDb.Location = New System.Drawing.Point(6, 50)
        Me.readerDb.Name = "readerDb"
        Me.readerDb.Size = New System.Drawing.Size(260, 24)
        Me.readerDb.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 18)
        Me.Label2.Text = "Id lettore letto"
        '
        'idReaderRead
        '
        Me.idReaderRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.idReaderRead.Location = New System.Drawing.Point(170, 88)
        Me.idReaderRead.Name = "idReaderRead"
        Me.idReaderRead.ReadOnly = True
        Me.idReaderRead.Size = New System.Drawing.Size(96, 22)
        Me.idReaderRead.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 18)
        Me.Label3.Text = "Id impianto letto"
        '
        'idPlantRead
        '
        Me.idPlantRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.idPlantRead.Location = New System.Drawing.Point(170, 118)
        Me.idPlantRead.Name = "idPlantRead"
        Me.idPlantRead.ReadOnly = True
        Me.idPlantRead.Size = New System.Drawing.Size(96, 22)
        Me.idPlantRead.TabIndex = 5
        '
        'setupState
        '
        Me.setupState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.setupState.Location = New System.Drawing.Point(6, 150)
        Me.setupState.Name = "setupState"
        Me.setupState.Size = New System.Drawing.Size(260, 40)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sendSetup, Me.readSetup, Me.closeReader})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 220)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(547, 60)
        Me.ToolStrip1.TabIndex = 6
        '
        'sendSetup
        '
        Me.sendSetup.Image = My.Resources.Resources.Upload_32
        Me.sendSetup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sendSetup.Name = "sendSetup"
        Me.sendSetup.Size = New System.Drawing.Size(70, 57)
        Me.sendSetup.Text = "Invia setup"
        Me.sendSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'readSetup
        '
        Me.readSetup.Image = My.Resources.Resources.Download_32
        Me.readSetup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.readSetup.Name = "readSetup"
        Me.readSetup.Size = New System.Drawing.Size(70, 57)
        Me.readSetup.Text = "Leggi setup"
        Me.readSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'closeReader
        '
        Me.closeReader.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.closeReader.Image = My.Resources.Resources.close_32
        Me.closeReader.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.closeReader.Name = "closeReader"
        Me.closeReader.Size = New System.Drawing.Size(40, 57)
        Me.closeReader.Text = "Chiudi"
        Me.closeReader.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Lettore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SaddleBrown
        Me.ClientSize = New System.Drawing.Size(547, 280)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = My.Resources.Resources.firmware
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Lettore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lettori"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents readerList As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents readerDb As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents idReaderRead As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents idPlantRead As System.Windows.Forms.TextBox
    Friend WithEvents setupState As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents sendSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents readSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents closeReader As System.Windows.Forms.ToolStripButton
End Class
