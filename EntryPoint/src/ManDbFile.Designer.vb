<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ManDbFile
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
        Me.groupBoxDb = New System.Windows.Forms.GroupBox()
        Me.toolsButtonBrowserFolder = New System.Windows.Forms.Button()
        Me.opzioniURL = New System.Windows.Forms.Label()
        Me.toolsUrlDB = New System.Windows.Forms.TextBox()
        Me.toolsButtonNewDB = New System.Windows.Forms.Button()
        Me.opzioniImportaDB = New System.Windows.Forms.Button()
        Me.opzioniEsportaDB = New System.Windows.Forms.Button()
        Me.ToolStripMenuBar = New System.Windows.Forms.ToolStrip()
        Me.toolsButtonClose = New System.Windows.Forms.ToolStripButton()
        Me.toolsButtonOk = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.groupBoxDb.SuspendLayout()
        Me.ToolStripMenuBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupBoxDb
        '
        Me.groupBoxDb.BackColor = System.Drawing.Color.Bisque
        Me.groupBoxDb.Controls.Add(Me.toolsButtonBrowserFolder)
        Me.groupBoxDb.Controls.Add(Me.opzioniURL)
        Me.groupBoxDb.Controls.Add(Me.toolsUrlDB)
        Me.groupBoxDb.Controls.Add(Me.toolsButtonNewDB)
        Me.groupBoxDb.Controls.Add(Me.opzioniImportaDB)
        Me.groupBoxDb.Controls.Add(Me.opzioniEsportaDB)
        Me.groupBoxDb.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBoxDb.Location = New System.Drawing.Point(12, 9)
        Me.groupBoxDb.Name = "groupBoxDb"
        Me.groupBoxDb.Size = New System.Drawing.Size(359, 153)
        Me.groupBoxDb.TabIndex = 14
        Me.groupBoxDb.TabStop = False
        Me.groupBoxDb.Text = " &Database "
        '
        'toolsButtonBrowserFolder
        '
        Me.toolsButtonBrowserFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.toolsButtonBrowserFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.toolsButtonBrowserFolder.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.toolsButtonBrowserFolder.Location = New System.Drawing.Point(250, 49)
        Me.toolsButtonBrowserFolder.Name = "toolsButtonBrowserFolder"
        Me.toolsButtonBrowserFolder.Size = New System.Drawing.Size(103, 25)
        Me.toolsButtonBrowserFolder.TabIndex = 6
        Me.toolsButtonBrowserFolder.Text = "Seleziona file"
        Me.toolsButtonBrowserFolder.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.toolsButtonBrowserFolder.UseVisualStyleBackColor = True
        '
        'opzioniURL
        '
        Me.opzioniURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.opzioniURL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.opzioniURL.Location = New System.Drawing.Point(6, 28)
        Me.opzioniURL.Name = "opzioniURL"
        Me.opzioniURL.Size = New System.Drawing.Size(103, 20)
        Me.opzioniURL.TabIndex = 8
        Me.opzioniURL.Text = "File in uso"
        '
        'toolsUrlDB
        '
        Me.toolsUrlDB.Location = New System.Drawing.Point(9, 51)
        Me.toolsUrlDB.Name = "toolsUrlDB"
        Me.toolsUrlDB.Size = New System.Drawing.Size(235, 25)
        Me.toolsUrlDB.TabIndex = 5
        '
        'toolsButtonNewDB
        '
        Me.toolsButtonNewDB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.toolsButtonNewDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.toolsButtonNewDB.Image = My.Resources.Resources.Database_Inactive_32
        Me.toolsButtonNewDB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.toolsButtonNewDB.Location = New System.Drawing.Point(20, 83)
        Me.toolsButtonNewDB.Name = "toolsButtonNewDB"
        Me.toolsButtonNewDB.Size = New System.Drawing.Size(89, 64)
        Me.toolsButtonNewDB.TabIndex = 7
        Me.toolsButtonNewDB.Text = "&Nuovo file"
        Me.toolsButtonNewDB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.toolsButtonNewDB.UseVisualStyleBackColor = True
        '
        'opzioniImportaDB
        '
        Me.opzioniImportaDB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.opzioniImportaDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.opzioniImportaDB.Image = My.Resources.Resources.Database_upload_32x32
        Me.opzioniImportaDB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.opzioniImportaDB.Location = New System.Drawing.Point(168, 83)
        Me.opzioniImportaDB.Name = "opzioniImportaDB"
        Me.opzioniImportaDB.Size = New System.Drawing.Size(89, 64)
        Me.opzioniImportaDB.TabIndex = 8
        Me.opzioniImportaDB.Text = "&Importa DB"
        Me.opzioniImportaDB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.opzioniImportaDB.UseVisualStyleBackColor = True
        Me.opzioniImportaDB.Visible = False
        '
        'opzioniEsportaDB
        '
        Me.opzioniEsportaDB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.opzioniEsportaDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.opzioniEsportaDB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.opzioniEsportaDB.Location = New System.Drawing.Point(263, 83)
        Me.opzioniEsportaDB.Name = "opzioniEsportaDB"
        Me.opzioniEsportaDB.Size = New System.Drawing.Size(89, 64)
        Me.opzioniEsportaDB.TabIndex = 9
        Me.opzioniEsportaDB.Text = "&Esporta DB"
        Me.opzioniEsportaDB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.opzioniEsportaDB.UseVisualStyleBackColor = True
        Me.opzioniEsportaDB.Visible = False
        '
        'ToolStripMenuBar
        '
        Me.ToolStripMenuBar.AutoSize = False
        Me.ToolStripMenuBar.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripMenuBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripMenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolsButtonClose, Me.toolsButtonOk})
        Me.ToolStripMenuBar.Location = New System.Drawing.Point(12, 168)
        Me.ToolStripMenuBar.Name = "ToolStripMenuBar"
        Me.ToolStripMenuBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripMenuBar.Size = New System.Drawing.Size(359, 50)
        Me.ToolStripMenuBar.TabIndex = 16
        Me.ToolStripMenuBar.Text = "ToolStrip1"
        '
        'toolsButtonClose
        '
        Me.toolsButtonClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.toolsButtonClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolsButtonClose.Image = My.Resources.Resources.close_32
        Me.toolsButtonClose.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.toolsButtonClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolsButtonClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolsButtonClose.Name = "toolsButtonClose"
        Me.toolsButtonClose.Size = New System.Drawing.Size(45, 47)
        Me.toolsButtonClose.Text = "&Chiudi"
        Me.toolsButtonClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'toolsButtonOk
        '
        Me.toolsButtonOk.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.toolsButtonOk.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolsButtonOk.Image = My.Resources.Resources.check_32
        Me.toolsButtonOk.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolsButtonOk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolsButtonOk.Name = "toolsButtonOk"
        Me.toolsButtonOk.Size = New System.Drawing.Size(66, 47)
        Me.toolsButtonOk.Text = "&Conferma"
        Me.toolsButtonOk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip
        '
        Me.StatusStrip.Location = New System.Drawing.Point(0, 225)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(381, 22)
        Me.StatusStrip.TabIndex = 17
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'FileDialog
        '
        Me.FileDialog.FileName = "*.sdf"
        Me.FileDialog.Filter = "*.sdf|"
        '
        'ManDbFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SaddleBrown
        Me.ClientSize = New System.Drawing.Size(381, 247)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolStripMenuBar)
        Me.Controls.Add(Me.groupBoxDb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = My.Resources.Resources.configure
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ManDbFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Archivio"
        Me.groupBoxDb.ResumeLayout(False)
        Me.groupBoxDb.PerformLayout()
        Me.ToolStripMenuBar.ResumeLayout(False)
        Me.ToolStripMenuBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents groupBoxDb As System.Windows.Forms.GroupBox
    Friend WithEvents toolsButtonBrowserFolder As System.Windows.Forms.Button
    Friend WithEvents opzioniURL As System.Windows.Forms.Label
    Friend WithEvents toolsUrlDB As System.Windows.Forms.TextBox
    Friend WithEvents toolsButtonNewDB As System.Windows.Forms.Button
    Friend WithEvents opzioniImportaDB As System.Windows.Forms.Button
    Friend WithEvents opzioniEsportaDB As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuBar As System.Windows.Forms.ToolStrip
    Friend WithEvents toolsButtonClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolsButtonOk As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
End Class
