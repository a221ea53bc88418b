<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TempoForm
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
        Me.CardToolStrip = New System.Windows.Forms.ToolStrip
        Me.NewCard = New System.Windows.Forms.ToolStripButton
        Me.EditCard = New System.Windows.Forms.ToolStripButton
        Me.RemoveCard = New System.Windows.Forms.ToolStripButton
        Me.SaveCard = New System.Windows.Forms.ToolStripButton
        Me.TrashCard = New System.Windows.Forms.ToolStripButton
        Me.AddWizard = New System.Windows.Forms.ToolStripButton
        Me.StopCard = New System.Windows.Forms.ToolStripButton
        Me.ReadCard = New System.Windows.Forms.ToolStripButton
        Me.InitCard = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripSeparator
        Me.LogCard = New System.Windows.Forms.ToolStripButton
        Me.OneDayCard = New System.Windows.Forms.ToolStripButton
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.TabTxMsgTrash = New System.Windows.Forms.Button
        Me.TabTxMsgSave = New System.Windows.Forms.Button
        Me.TabTxMsgRemove = New System.Windows.Forms.Button
        Me.TabTxMsgEdit = New System.Windows.Forms.Button
        Me.TabTxMsgNew = New System.Windows.Forms.Button
        Me.CardToolStrip.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.SuspendLayout()
        '
        'CardToolStrip
        '
        Me.CardToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CardToolStrip.AutoSize = False
        Me.CardToolStrip.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CardToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.CardToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.CardToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewCard, Me.EditCard, Me.RemoveCard, Me.SaveCard, Me.TrashCard, Me.AddWizard, Me.StopCard, Me.ReadCard, Me.InitCard, Me.ToolStripButton14, Me.LogCard, Me.OneDayCard})
        Me.CardToolStrip.Location = New System.Drawing.Point(44, 43)
        Me.CardToolStrip.Name = "CardToolStrip"
        Me.CardToolStrip.Size = New System.Drawing.Size(823, 70)
        Me.CardToolStrip.TabIndex = 2
        Me.CardToolStrip.Text = "ToolStrip2"
        '
        'NewCard
        '
        Me.NewCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewCard.Image = Global.EntryPoint.My.Resources.Resources.NewData
        Me.NewCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NewCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewCard.Name = "NewCard"
        Me.NewCard.Size = New System.Drawing.Size(50, 67)
        Me.NewCard.Text = "&Nuovo"
        Me.NewCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EditCard
        '
        Me.EditCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditCard.Image = Global.EntryPoint.My.Resources.Resources.EditData
        Me.EditCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.EditCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EditCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditCard.Name = "EditCard"
        Me.EditCard.Size = New System.Drawing.Size(64, 67)
        Me.EditCard.Text = "&Modifica"
        Me.EditCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RemoveCard
        '
        Me.RemoveCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveCard.Image = Global.EntryPoint.My.Resources.Resources.RemoveData
        Me.RemoveCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RemoveCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveCard.Name = "RemoveCard"
        Me.RemoveCard.Size = New System.Drawing.Size(61, 67)
        Me.RemoveCard.Text = "&Rimuovi"
        Me.RemoveCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveCard
        '
        Me.SaveCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveCard.Image = Global.EntryPoint.My.Resources.Resources.SaveData
        Me.SaveCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveCard.Name = "SaveCard"
        Me.SaveCard.Size = New System.Drawing.Size(44, 67)
        Me.SaveCard.Text = "&Salva"
        Me.SaveCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TrashCard
        '
        Me.TrashCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrashCard.Image = Global.EntryPoint.My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
        Me.TrashCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TrashCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TrashCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TrashCard.Name = "TrashCard"
        Me.TrashCard.Size = New System.Drawing.Size(59, 67)
        Me.TrashCard.Text = "&Annulla"
        Me.TrashCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AddWizard
        '
        Me.AddWizard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddWizard.Image = Global.EntryPoint.My.Resources.Resources.wizard_32
        Me.AddWizard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddWizard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AddWizard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddWizard.Name = "AddWizard"
        Me.AddWizard.Size = New System.Drawing.Size(56, 67)
        Me.AddWizard.Text = "&Wizard"
        Me.AddWizard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StopCard
        '
        Me.StopCard.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.StopCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopCard.Image = Global.EntryPoint.My.Resources.Resources.Stop_32
        Me.StopCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.StopCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.StopCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StopCard.Name = "StopCard"
        Me.StopCard.Size = New System.Drawing.Size(52, 67)
        Me.StopCard.Text = "&Blocca"
        Me.StopCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ReadCard
        '
        Me.ReadCard.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ReadCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadCard.Image = Global.EntryPoint.My.Resources.Resources.Barcode_reader_32
        Me.ReadCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ReadCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ReadCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ReadCard.Name = "ReadCard"
        Me.ReadCard.Size = New System.Drawing.Size(76, 67)
        Me.ReadCard.Text = "&Leggi card"
        Me.ReadCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'InitCard
        '
        Me.InitCard.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.InitCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitCard.Image = Global.EntryPoint.My.Resources.Resources.Cards_Binds_32
        Me.InitCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.InitCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.InitCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InitCard.Name = "InitCard"
        Me.InitCard.Size = New System.Drawing.Size(66, 67)
        Me.InitCard.Text = "&Init Card"
        Me.InitCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(6, 70)
        '
        'LogCard
        '
        Me.LogCard.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LogCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogCard.Image = Global.EntryPoint.My.Resources.Resources.Blog_32
        Me.LogCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.LogCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LogCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LogCard.Name = "LogCard"
        Me.LogCard.Size = New System.Drawing.Size(71, 67)
        Me.LogCard.Text = "&Log. Card"
        Me.LogCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'OneDayCard
        '
        Me.OneDayCard.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.OneDayCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneDayCard.Image = Global.EntryPoint.My.Resources.Resources._1day_32
        Me.OneDayCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OneDayCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OneDayCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OneDayCard.Name = "OneDayCard"
        Me.OneDayCard.Size = New System.Drawing.Size(81, 67)
        Me.OneDayCard.Text = "&Giornaliero"
        Me.OneDayCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox22
        '
        Me.GroupBox22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox22.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox22.Controls.Add(Me.Button1)
        Me.GroupBox22.Controls.Add(Me.Button9)
        Me.GroupBox22.Controls.Add(Me.TabTxMsgTrash)
        Me.GroupBox22.Controls.Add(Me.TabTxMsgSave)
        Me.GroupBox22.Controls.Add(Me.TabTxMsgRemove)
        Me.GroupBox22.Controls.Add(Me.TabTxMsgEdit)
        Me.GroupBox22.Controls.Add(Me.TabTxMsgNew)
        Me.GroupBox22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox22.Location = New System.Drawing.Point(136, 149)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(583, 84)
        Me.GroupBox22.TabIndex = 59
        Me.GroupBox22.TabStop = False
        '
        'Button1
        '
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button1.Image = Global.EntryPoint.My.Resources.Resources.Search2_32
        Me.Button1.Location = New System.Drawing.Point(370, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 60)
        Me.Button1.TabIndex = 61
        Me.Button1.Text = "&Ricerca"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button9.Image = Global.EntryPoint.My.Resources.Resources.Report_32
        Me.Button9.Location = New System.Drawing.Point(511, 15)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(66, 60)
        Me.Button9.TabIndex = 60
        Me.Button9.Text = "&Report"
        Me.Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button9.UseVisualStyleBackColor = False
        '
        'TabTxMsgTrash
        '
        Me.TabTxMsgTrash.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TabTxMsgTrash.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TabTxMsgTrash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabTxMsgTrash.Enabled = False
        Me.TabTxMsgTrash.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TabTxMsgTrash.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxMsgTrash.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabTxMsgTrash.Image = Global.EntryPoint.My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
        Me.TabTxMsgTrash.Location = New System.Drawing.Point(298, 15)
        Me.TabTxMsgTrash.Name = "TabTxMsgTrash"
        Me.TabTxMsgTrash.Size = New System.Drawing.Size(66, 60)
        Me.TabTxMsgTrash.TabIndex = 59
        Me.TabTxMsgTrash.Text = "&Annulla"
        Me.TabTxMsgTrash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TabTxMsgTrash.UseVisualStyleBackColor = False
        '
        'TabTxMsgSave
        '
        Me.TabTxMsgSave.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TabTxMsgSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TabTxMsgSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxMsgSave.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabTxMsgSave.Image = Global.EntryPoint.My.Resources.Resources.SaveData
        Me.TabTxMsgSave.Location = New System.Drawing.Point(226, 15)
        Me.TabTxMsgSave.Name = "TabTxMsgSave"
        Me.TabTxMsgSave.Size = New System.Drawing.Size(66, 60)
        Me.TabTxMsgSave.TabIndex = 58
        Me.TabTxMsgSave.Text = "&Salva"
        Me.TabTxMsgSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TabTxMsgSave.UseVisualStyleBackColor = False
        '
        'TabTxMsgRemove
        '
        Me.TabTxMsgRemove.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TabTxMsgRemove.Enabled = False
        Me.TabTxMsgRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TabTxMsgRemove.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxMsgRemove.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabTxMsgRemove.Image = Global.EntryPoint.My.Resources.Resources.RemoveData
        Me.TabTxMsgRemove.Location = New System.Drawing.Point(154, 15)
        Me.TabTxMsgRemove.Name = "TabTxMsgRemove"
        Me.TabTxMsgRemove.Size = New System.Drawing.Size(66, 60)
        Me.TabTxMsgRemove.TabIndex = 57
        Me.TabTxMsgRemove.Text = "&Rimuovi"
        Me.TabTxMsgRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TabTxMsgRemove.UseVisualStyleBackColor = False
        '
        'TabTxMsgEdit
        '
        Me.TabTxMsgEdit.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TabTxMsgEdit.Enabled = False
        Me.TabTxMsgEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TabTxMsgEdit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxMsgEdit.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabTxMsgEdit.Image = Global.EntryPoint.My.Resources.Resources.EditData
        Me.TabTxMsgEdit.Location = New System.Drawing.Point(78, 15)
        Me.TabTxMsgEdit.Name = "TabTxMsgEdit"
        Me.TabTxMsgEdit.Size = New System.Drawing.Size(70, 60)
        Me.TabTxMsgEdit.TabIndex = 56
        Me.TabTxMsgEdit.Text = "&Modifica"
        Me.TabTxMsgEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TabTxMsgEdit.UseVisualStyleBackColor = False
        '
        'TabTxMsgNew
        '
        Me.TabTxMsgNew.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TabTxMsgNew.Enabled = False
        Me.TabTxMsgNew.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TabTxMsgNew.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxMsgNew.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabTxMsgNew.Image = Global.EntryPoint.My.Resources.Resources.NewData
        Me.TabTxMsgNew.Location = New System.Drawing.Point(6, 15)
        Me.TabTxMsgNew.Name = "TabTxMsgNew"
        Me.TabTxMsgNew.Size = New System.Drawing.Size(66, 60)
        Me.TabTxMsgNew.TabIndex = 55
        Me.TabTxMsgNew.Text = "&Nuovo"
        Me.TabTxMsgNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TabTxMsgNew.UseVisualStyleBackColor = False
        '
        'TempoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1091, 456)
        Me.Controls.Add(Me.GroupBox22)
        Me.Controls.Add(Me.CardToolStrip)
        Me.Name = "TempoForm"
        Me.Text = "TempoForm"
        Me.CardToolStrip.ResumeLayout(False)
        Me.CardToolStrip.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CardToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents TrashCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddWizard As System.Windows.Forms.ToolStripButton
    Friend WithEvents StopCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReadCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents InitCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents OneDayCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TabTxMsgTrash As System.Windows.Forms.Button
    Friend WithEvents TabTxMsgSave As System.Windows.Forms.Button
    Friend WithEvents TabTxMsgRemove As System.Windows.Forms.Button
    Friend WithEvents TabTxMsgEdit As System.Windows.Forms.Button
    Friend WithEvents TabTxMsgNew As System.Windows.Forms.Button
End Class
