Partial Class OnlySetup
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.stripMenuDOwn = New System.Windows.Forms.StatusStrip
        Me.messageTextStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.Tab_Plant = New System.Windows.Forms.TabPage
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.idPlant = New System.Windows.Forms.TextBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.PlantClose = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.PlantSave = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.plantKeyText = New System.Windows.Forms.TextBox
        Me.Tab_Outs = New System.Windows.Forms.TabPage
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.OutsLstRdr = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.OutsSave = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.PanelSelOut2 = New System.Windows.Forms.Panel
        Me.comboModeOut2 = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.preTimingS_Out2 = New System.Windows.Forms.TextBox
        Me.preTimingOut2 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.timingS_Out2 = New System.Windows.Forms.TextBox
        Me.labelTimingOut2 = New System.Windows.Forms.Label
        Me.timingOut2 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.PanelSelOut1 = New System.Windows.Forms.Panel
        Me.comboModeOut1 = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.preTimingS_Out1 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.timingS_Out1 = New System.Windows.Forms.TextBox
        Me.preTimingOut1 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.timingOut1 = New System.Windows.Forms.TextBox
        Me.labelTimingOut1 = New System.Windows.Forms.Label
        Me.Tab_Message = New System.Windows.Forms.TabPage
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.TextMsgService = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.TextMsgWaitService = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.ReaderMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabTxLstRdrCombo = New System.Windows.Forms.ToolStripComboBox
        Me.NameMenu = New System.Windows.Forms.ToolStripTextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.TabTxLstRdr = New System.Windows.Forms.ComboBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.TabTxMsgTrash = New System.Windows.Forms.Button
        Me.TabTxMsgSave = New System.Windows.Forms.Button
        Me.TabTxMsgRemove = New System.Windows.Forms.Button
        Me.TabTxMsgEdit = New System.Windows.Forms.Button
        Me.TabTxMsgNew = New System.Windows.Forms.Button
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.MessageCheckReader = New System.Windows.Forms.CheckBox
        Me.MessageCheckClock = New System.Windows.Forms.CheckBox
        Me.MessageCheckDate = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.MessageCheckCommand2 = New System.Windows.Forms.CheckBox
        Me.messageTextMsg_command_2 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.MessageCheckWait = New System.Windows.Forms.CheckBox
        Me.messageTextMsg_Standby_down = New System.Windows.Forms.TextBox
        Me.messageTextMsg_Standby_up = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.MessageCheckInput1 = New System.Windows.Forms.CheckBox
        Me.messageTextMsg_input_1_off = New System.Windows.Forms.TextBox
        Me.messageTextMsg_input_1_on = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.MessageCheckInput2 = New System.Windows.Forms.CheckBox
        Me.messageTextMsg_input_2_off = New System.Windows.Forms.TextBox
        Me.messageTextMsg_input_2_on = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.MessageCheckOutput2 = New System.Windows.Forms.CheckBox
        Me.messageTextMsg_out_2_off = New System.Windows.Forms.TextBox
        Me.messageTextMsg_out_2_on = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.MessageCheckCommand1 = New System.Windows.Forms.CheckBox
        Me.messageTextMsg_command_1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.MessageCheckOutput1 = New System.Windows.Forms.CheckBox
        Me.messageTextMsg_out_1_off = New System.Windows.Forms.TextBox
        Me.messageTextMsg_out_1_on = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Tab_Calendar = New System.Windows.Forms.TabPage
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.ClassListTrash = New System.Windows.Forms.Button
        Me.ClassListSave = New System.Windows.Forms.Button
        Me.ClassListRemove = New System.Windows.Forms.Button
        Me.ClassListEdit = New System.Windows.Forms.Button
        Me.ClassListNew = New System.Windows.Forms.Button
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.ClassListDV = New ObjectGraphic.ManagementDataGridView
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.overbookingText = New System.Windows.Forms.TextBox
        Me.ClassListDesc = New System.Windows.Forms.TextBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.RTimeAss = New ObjectGraphic.DataView
        Me.GReaderList = New System.Windows.Forms.GroupBox
        Me.ServiceList = New System.Windows.Forms.ComboBox
        Me.ClassListART = New System.Windows.Forms.Button
        Me.RTimeSelect = New ObjectGraphic.FasciaOrariaOnlyReadSelect
        Me.ClassListRRT = New System.Windows.Forms.Button
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.ClassListCredit = New System.Windows.Forms.TextBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.ClassListOut1 = New System.Windows.Forms.CheckBox
        Me.ClassListOut2 = New System.Windows.Forms.CheckBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.ClassListStart = New System.Windows.Forms.CheckBox
        Me.ClassListEnd = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.ClassListEnDis = New System.Windows.Forms.CheckBox
        Me.Tab_RangeTime = New System.Windows.Forms.TabPage
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.Button23 = New System.Windows.Forms.Button
        Me.RTimeClose = New System.Windows.Forms.Button
        Me.RTimeTrash = New System.Windows.Forms.Button
        Me.RTimeSave = New System.Windows.Forms.Button
        Me.RTimeRemove = New System.Windows.Forms.Button
        Me.RTimeEdit = New System.Windows.Forms.Button
        Me.RTimeNew = New System.Windows.Forms.Button
        Me.PreviousButtonTabFO = New System.Windows.Forms.Button
        Me.NextButtonTabFO = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.GroupRadio = New System.Windows.Forms.GroupBox
        Me.SelDisTb0 = New System.Windows.Forms.RadioButton
        Me.SelAllTb0 = New System.Windows.Forms.RadioButton
        Me.SelPariTb0 = New System.Windows.Forms.RadioButton
        Me.SunTabFO = New System.Windows.Forms.CheckBox
        Me.SatTabFO = New System.Windows.Forms.CheckBox
        Me.FriTabFO = New System.Windows.Forms.CheckBox
        Me.MonTabF0 = New System.Windows.Forms.CheckBox
        Me.ThuTabFO = New System.Windows.Forms.CheckBox
        Me.TueTabF0 = New System.Windows.Forms.CheckBox
        Me.WedTabFO = New System.Windows.Forms.CheckBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.EndM1TabFO = New System.Windows.Forms.NumericUpDown
        Me.EndH1TabFO = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.StartM1TabFO = New System.Windows.Forms.NumericUpDown
        Me.StartH1TabFO = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.EndM0TabFO = New System.Windows.Forms.NumericUpDown
        Me.EndH0TabFO = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.StartM0TabFO = New System.Windows.Forms.NumericUpDown
        Me.StartH0TabFO = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.DescTabFO = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.FasceOrarieDataGridView = New ObjectGraphic.ManagementDataGridView
        Me.Tab_Main = New System.Windows.Forms.TabControl
        Me.TabServices = New System.Windows.Forms.TabPage
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.DescServicesTxt = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.NameServicesTxt = New System.Windows.Forms.TextBox
        Me.ListBoxServices = New System.Windows.Forms.ListBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.ServicesSearch = New System.Windows.Forms.Button
        Me.ServicesClose = New System.Windows.Forms.Button
        Me.ServicesTrash = New System.Windows.Forms.Button
        Me.ServicesSave = New System.Windows.Forms.Button
        Me.ServicesRemove = New System.Windows.Forms.Button
        Me.ServicesEdit = New System.Windows.Forms.Button
        Me.ServicesNew = New System.Windows.Forms.Button
        Me.TabReader = New System.Windows.Forms.TabPage
        Me.GroupReader = New System.Windows.Forms.GroupBox
        Me.ReaderSearch = New System.Windows.Forms.Button
        Me.ReaderPrint = New System.Windows.Forms.Button
        Me.ReaderClose = New System.Windows.Forms.Button
        Me.ReaderTrash = New System.Windows.Forms.Button
        Me.ReaderSave = New System.Windows.Forms.Button
        Me.ReaderRemove = New System.Windows.Forms.Button
        Me.ReaderEdit = New System.Windows.Forms.Button
        Me.ReaderNew = New System.Windows.Forms.Button
        Me.GestioneServizi = New System.Windows.Forms.GroupBox
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.ReaderListBox = New System.Windows.Forms.ListBox
        Me.IdReaderTxt = New System.Windows.Forms.MaskedTextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ComboServiceReader = New System.Windows.Forms.ComboBox
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.EditDisplayTxt = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TxtRow1 = New System.Windows.Forms.TextBox
        Me.TxtRow2 = New System.Windows.Forms.TextBox
        Me.ViewDisplayTxt = New System.Windows.Forms.RadioButton
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.DescReaderTxt = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.NameReaderTxt = New System.Windows.Forms.TextBox
        Me.Tab_Plant.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Tab_Outs.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.PanelSelOut2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.PanelSelOut1.SuspendLayout()
        Me.Tab_Message.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.ReaderMenu.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Tab_Calendar.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.RTimeAss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GReaderList.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.Tab_RangeTime.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupRadio.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.EndM1TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndH1TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartM1TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartH1TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndM0TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndH0TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartM0TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartH0TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Main.SuspendLayout()
        Me.TabServices.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.TabReader.SuspendLayout()
        Me.GroupReader.SuspendLayout()
        Me.GestioneServizi.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'stripMenuDOwn
        '
        Me.stripMenuDOwn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.messageTextStatusLabel})
        Me.stripMenuDOwn.Location = New System.Drawing.Point(0, 769)
        Me.stripMenuDOwn.Name = "stripMenuDOwn"
        Me.stripMenuDOwn.Size = New System.Drawing.Size(1037, 22)
        Me.stripMenuDOwn.TabIndex = 65
        Me.stripMenuDOwn.Text = "StatusStrip1"
        '
        'messageTextStatusLabel
        '
        Me.messageTextStatusLabel.Name = "messageTextStatusLabel"
        Me.messageTextStatusLabel.Size = New System.Drawing.Size(34, 17)
        Me.messageTextStatusLabel.Text = "... ..."
        Me.messageTextStatusLabel.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Tab_Plant
        '
        Me.Tab_Plant.BackColor = System.Drawing.SystemColors.GrayText
        Me.Tab_Plant.Controls.Add(Me.GroupBox31)
        Me.Tab_Plant.Controls.Add(Me.GroupBox24)
        Me.Tab_Plant.Controls.Add(Me.GroupBox12)
        Me.Tab_Plant.Location = New System.Drawing.Point(4, 34)
        Me.Tab_Plant.Name = "Tab_Plant"
        Me.Tab_Plant.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Plant.Size = New System.Drawing.Size(1029, 728)
        Me.Tab_Plant.TabIndex = 5
        Me.Tab_Plant.Text = "Gestione impianto"
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.Label42)
        Me.GroupBox31.Controls.Add(Me.idPlant)
        Me.GroupBox31.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox31.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox31.Location = New System.Drawing.Point(229, 313)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(479, 103)
        Me.GroupBox31.TabIndex = 60
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = " Codice impianto "
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label42.Location = New System.Drawing.Point(216, 34)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(257, 29)
        Me.Label42.TabIndex = 47
        Me.Label42.Text = "Codice autogenerato"
        '
        'idPlant
        '
        Me.idPlant.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.idPlant.Location = New System.Drawing.Point(255, 62)
        Me.idPlant.MaxLength = 12
        Me.idPlant.Name = "idPlant"
        Me.idPlant.ReadOnly = True
        Me.idPlant.Size = New System.Drawing.Size(218, 35)
        Me.idPlant.TabIndex = 5
        Me.idPlant.Text = "4294967295"
        Me.idPlant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox24
        '
        Me.GroupBox24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox24.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox24.Controls.Add(Me.PlantClose)
        Me.GroupBox24.Controls.Add(Me.Button16)
        Me.GroupBox24.Controls.Add(Me.PlantSave)
        Me.GroupBox24.Controls.Add(Me.Button18)
        Me.GroupBox24.Controls.Add(Me.Button19)
        Me.GroupBox24.Controls.Add(Me.Button20)
        Me.GroupBox24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox24.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(1023, 84)
        Me.GroupBox24.TabIndex = 59
        Me.GroupBox24.TabStop = False
        '
        'PlantClose
        '
        Me.PlantClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PlantClose.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PlantClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PlantClose.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlantClose.ForeColor = System.Drawing.SystemColors.InfoText
        Me.PlantClose.Image = My.Resources.Resources.close_32
        Me.PlantClose.Location = New System.Drawing.Point(951, 15)
        Me.PlantClose.Name = "PlantClose"
        Me.PlantClose.Size = New System.Drawing.Size(66, 60)
        Me.PlantClose.TabIndex = 60
        Me.PlantClose.Text = "&Chiudi"
        Me.PlantClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PlantClose.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button16.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button16.Enabled = False
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button16.Image = My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
        Me.Button16.Location = New System.Drawing.Point(298, 15)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(66, 60)
        Me.Button16.TabIndex = 59
        Me.Button16.Text = "&Annulla"
        Me.Button16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button16.UseVisualStyleBackColor = False
        '
        'PlantSave
        '
        Me.PlantSave.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PlantSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PlantSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlantSave.ForeColor = System.Drawing.SystemColors.InfoText
        Me.PlantSave.Image = My.Resources.Resources.SaveData
        Me.PlantSave.Location = New System.Drawing.Point(226, 15)
        Me.PlantSave.Name = "PlantSave"
        Me.PlantSave.Size = New System.Drawing.Size(66, 60)
        Me.PlantSave.TabIndex = 58
        Me.PlantSave.Text = "&Salva"
        Me.PlantSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PlantSave.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button18.Enabled = False
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button18.Image = My.Resources.Resources.RemoveData
        Me.Button18.Location = New System.Drawing.Point(154, 15)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(66, 60)
        Me.Button18.TabIndex = 57
        Me.Button18.Text = "&Rimuovi"
        Me.Button18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button19.Enabled = False
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button19.Image = My.Resources.Resources.EditData
        Me.Button19.Location = New System.Drawing.Point(78, 15)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(70, 60)
        Me.Button19.TabIndex = 56
        Me.Button19.Text = "&Modifica"
        Me.Button19.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button20.Enabled = False
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button20.Image = My.Resources.Resources.NewData
        Me.Button20.Location = New System.Drawing.Point(6, 15)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(66, 60)
        Me.Button20.TabIndex = 55
        Me.Button20.Text = "&Nuovo"
        Me.Button20.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button20.UseVisualStyleBackColor = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label11)
        Me.GroupBox12.Controls.Add(Me.plantKeyText)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox12.Location = New System.Drawing.Point(229, 192)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(479, 103)
        Me.GroupBox12.TabIndex = 48
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = " Codice utente "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(82, 34)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(391, 29)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "Esempio codice: 000000003BAB"
        '
        'plantKeyText
        '
        Me.plantKeyText.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.plantKeyText.Location = New System.Drawing.Point(255, 62)
        Me.plantKeyText.MaxLength = 12
        Me.plantKeyText.Name = "plantKeyText"
        Me.plantKeyText.Size = New System.Drawing.Size(218, 35)
        Me.plantKeyText.TabIndex = 5
        Me.plantKeyText.Text = "FFFFFFFFFFFF"
        Me.plantKeyText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tab_Outs
        '
        Me.Tab_Outs.BackColor = System.Drawing.SystemColors.GrayText
        Me.Tab_Outs.Controls.Add(Me.GroupBox21)
        Me.Tab_Outs.Controls.Add(Me.GroupBox11)
        Me.Tab_Outs.Controls.Add(Me.GroupBox9)
        Me.Tab_Outs.Location = New System.Drawing.Point(4, 34)
        Me.Tab_Outs.Name = "Tab_Outs"
        Me.Tab_Outs.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Outs.Size = New System.Drawing.Size(1029, 728)
        Me.Tab_Outs.TabIndex = 4
        Me.Tab_Outs.Text = "Uscite"
        '
        'GroupBox21
        '
        Me.GroupBox21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox21.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox21.Controls.Add(Me.Label37)
        Me.GroupBox21.Controls.Add(Me.OutsLstRdr)
        Me.GroupBox21.Controls.Add(Me.Button2)
        Me.GroupBox21.Controls.Add(Me.Button3)
        Me.GroupBox21.Controls.Add(Me.OutsSave)
        Me.GroupBox21.Controls.Add(Me.Button5)
        Me.GroupBox21.Controls.Add(Me.Button6)
        Me.GroupBox21.Controls.Add(Me.Button7)
        Me.GroupBox21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox21.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(1023, 84)
        Me.GroupBox21.TabIndex = 58
        Me.GroupBox21.TabStop = False
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(471, 30)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(87, 23)
        Me.Label37.TabIndex = 63
        Me.Label37.Text = "Lettore"
        '
        'OutsLstRdr
        '
        Me.OutsLstRdr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OutsLstRdr.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutsLstRdr.FormattingEnabled = True
        Me.OutsLstRdr.Location = New System.Drawing.Point(564, 27)
        Me.OutsLstRdr.Name = "OutsLstRdr"
        Me.OutsLstRdr.Size = New System.Drawing.Size(309, 33)
        Me.OutsLstRdr.TabIndex = 64
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button2.Image = My.Resources.Resources.close_32
        Me.Button2.Location = New System.Drawing.Point(951, 15)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(66, 60)
        Me.Button2.TabIndex = 60
        Me.Button2.Text = "&Chiudi"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button3.Enabled = False
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button3.Image = My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
        Me.Button3.Location = New System.Drawing.Point(298, 15)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(66, 60)
        Me.Button3.TabIndex = 59
        Me.Button3.Text = "&Annulla"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button3.UseVisualStyleBackColor = False
        '
        'OutsSave
        '
        Me.OutsSave.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.OutsSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OutsSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutsSave.ForeColor = System.Drawing.SystemColors.InfoText
        Me.OutsSave.Image = My.Resources.Resources.SaveData
        Me.OutsSave.Location = New System.Drawing.Point(226, 15)
        Me.OutsSave.Name = "OutsSave"
        Me.OutsSave.Size = New System.Drawing.Size(66, 60)
        Me.OutsSave.TabIndex = 58
        Me.OutsSave.Text = "&Salva"
        Me.OutsSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.OutsSave.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button5.Enabled = False
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button5.Image = My.Resources.Resources.RemoveData
        Me.Button5.Location = New System.Drawing.Point(154, 15)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(66, 60)
        Me.Button5.TabIndex = 57
        Me.Button5.Text = "&Rimuovi"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button6.Enabled = False
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button6.Image = My.Resources.Resources.EditData
        Me.Button6.Location = New System.Drawing.Point(78, 15)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(70, 60)
        Me.Button6.TabIndex = 56
        Me.Button6.Text = "&Modifica"
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button7.Enabled = False
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button7.Image = My.Resources.Resources.NewData
        Me.Button7.Location = New System.Drawing.Point(6, 15)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(66, 60)
        Me.Button7.TabIndex = 55
        Me.Button7.Text = "&Nuovo"
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button7.UseVisualStyleBackColor = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.PanelSelOut2)
        Me.GroupBox11.Controls.Add(Me.Label32)
        Me.GroupBox11.Controls.Add(Me.preTimingS_Out2)
        Me.GroupBox11.Controls.Add(Me.preTimingOut2)
        Me.GroupBox11.Controls.Add(Me.Label33)
        Me.GroupBox11.Controls.Add(Me.Label30)
        Me.GroupBox11.Controls.Add(Me.timingS_Out2)
        Me.GroupBox11.Controls.Add(Me.labelTimingOut2)
        Me.GroupBox11.Controls.Add(Me.timingOut2)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox11.Location = New System.Drawing.Point(249, 388)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(474, 227)
        Me.GroupBox11.TabIndex = 16
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = " Gestione uscita 2  "
        '
        'PanelSelOut2
        '
        Me.PanelSelOut2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSelOut2.Controls.Add(Me.comboModeOut2)
        Me.PanelSelOut2.Location = New System.Drawing.Point(222, 44)
        Me.PanelSelOut2.Name = "PanelSelOut2"
        Me.PanelSelOut2.Size = New System.Drawing.Size(235, 28)
        Me.PanelSelOut2.TabIndex = 59
        '
        'comboModeOut2
        '
        Me.comboModeOut2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboModeOut2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.comboModeOut2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboModeOut2.FormattingEnabled = True
        Me.comboModeOut2.Location = New System.Drawing.Point(0, 0)
        Me.comboModeOut2.Name = "comboModeOut2"
        Me.comboModeOut2.Size = New System.Drawing.Size(235, 28)
        Me.comboModeOut2.TabIndex = 16
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label32.Location = New System.Drawing.Point(252, 119)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(106, 20)
        Me.Label32.TabIndex = 51
        Me.Label32.Text = "espresso in S"
        '
        'preTimingS_Out2
        '
        Me.preTimingS_Out2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.preTimingS_Out2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.preTimingS_Out2.Location = New System.Drawing.Point(364, 113)
        Me.preTimingS_Out2.MaxLength = 5
        Me.preTimingS_Out2.Name = "preTimingS_Out2"
        Me.preTimingS_Out2.ReadOnly = True
        Me.preTimingS_Out2.Size = New System.Drawing.Size(93, 26)
        Me.preTimingS_Out2.TabIndex = 50
        Me.preTimingS_Out2.Text = "0"
        Me.preTimingS_Out2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'preTimingOut2
        '
        Me.preTimingOut2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.preTimingOut2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.preTimingOut2.Location = New System.Drawing.Point(170, 113)
        Me.preTimingOut2.MaxLength = 5
        Me.preTimingOut2.Name = "preTimingOut2"
        Me.preTimingOut2.Size = New System.Drawing.Size(80, 26)
        Me.preTimingOut2.TabIndex = 49
        Me.preTimingOut2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label33.Location = New System.Drawing.Point(12, 111)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(152, 35)
        Me.Label33.TabIndex = 48
        Me.Label33.Text = "Pre timer in decimi di secondo"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label30.Location = New System.Drawing.Point(252, 177)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(106, 20)
        Me.Label30.TabIndex = 47
        Me.Label30.Text = "espresso in S"
        '
        'timingS_Out2
        '
        Me.timingS_Out2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.timingS_Out2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timingS_Out2.Location = New System.Drawing.Point(363, 171)
        Me.timingS_Out2.MaxLength = 5
        Me.timingS_Out2.Name = "timingS_Out2"
        Me.timingS_Out2.ReadOnly = True
        Me.timingS_Out2.Size = New System.Drawing.Size(93, 26)
        Me.timingS_Out2.TabIndex = 46
        Me.timingS_Out2.Text = "0"
        Me.timingS_Out2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labelTimingOut2
        '
        Me.labelTimingOut2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTimingOut2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.labelTimingOut2.Location = New System.Drawing.Point(12, 169)
        Me.labelTimingOut2.Name = "labelTimingOut2"
        Me.labelTimingOut2.Size = New System.Drawing.Size(152, 35)
        Me.labelTimingOut2.TabIndex = 45
        Me.labelTimingOut2.Text = "Impostazione tempo in decimi di secondo"
        '
        'timingOut2
        '
        Me.timingOut2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.timingOut2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timingOut2.Location = New System.Drawing.Point(170, 171)
        Me.timingOut2.MaxLength = 5
        Me.timingOut2.Name = "timingOut2"
        Me.timingOut2.Size = New System.Drawing.Size(80, 26)
        Me.timingOut2.TabIndex = 19
        Me.timingOut2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label22.Location = New System.Drawing.Point(11, 49)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(205, 23)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "Modalità funzionamento"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.PanelSelOut1)
        Me.GroupBox9.Controls.Add(Me.Label31)
        Me.GroupBox9.Controls.Add(Me.preTimingS_Out1)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.timingS_Out1)
        Me.GroupBox9.Controls.Add(Me.preTimingOut1)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.timingOut1)
        Me.GroupBox9.Controls.Add(Me.labelTimingOut1)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox9.Location = New System.Drawing.Point(249, 130)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(474, 227)
        Me.GroupBox9.TabIndex = 15
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = " Gestione uscita 1  "
        '
        'PanelSelOut1
        '
        Me.PanelSelOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSelOut1.Controls.Add(Me.comboModeOut1)
        Me.PanelSelOut1.Location = New System.Drawing.Point(222, 45)
        Me.PanelSelOut1.Name = "PanelSelOut1"
        Me.PanelSelOut1.Size = New System.Drawing.Size(235, 28)
        Me.PanelSelOut1.TabIndex = 60
        '
        'comboModeOut1
        '
        Me.comboModeOut1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboModeOut1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.comboModeOut1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboModeOut1.FormattingEnabled = True
        Me.comboModeOut1.Location = New System.Drawing.Point(0, 0)
        Me.comboModeOut1.Name = "comboModeOut1"
        Me.comboModeOut1.Size = New System.Drawing.Size(235, 28)
        Me.comboModeOut1.TabIndex = 16
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label31.Location = New System.Drawing.Point(256, 116)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(106, 20)
        Me.Label31.TabIndex = 30
        Me.Label31.Text = "espresso in S"
        '
        'preTimingS_Out1
        '
        Me.preTimingS_Out1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.preTimingS_Out1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.preTimingS_Out1.Location = New System.Drawing.Point(364, 110)
        Me.preTimingS_Out1.MaxLength = 5
        Me.preTimingS_Out1.Name = "preTimingS_Out1"
        Me.preTimingS_Out1.ReadOnly = True
        Me.preTimingS_Out1.Size = New System.Drawing.Size(92, 26)
        Me.preTimingS_Out1.TabIndex = 29
        Me.preTimingS_Out1.Text = "0"
        Me.preTimingS_Out1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label29.Location = New System.Drawing.Point(256, 172)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(106, 20)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "espresso in S"
        '
        'timingS_Out1
        '
        Me.timingS_Out1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.timingS_Out1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timingS_Out1.Location = New System.Drawing.Point(363, 166)
        Me.timingS_Out1.MaxLength = 5
        Me.timingS_Out1.Name = "timingS_Out1"
        Me.timingS_Out1.ReadOnly = True
        Me.timingS_Out1.Size = New System.Drawing.Size(93, 26)
        Me.timingS_Out1.TabIndex = 23
        Me.timingS_Out1.Text = "0"
        Me.timingS_Out1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'preTimingOut1
        '
        Me.preTimingOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.preTimingOut1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.preTimingOut1.Location = New System.Drawing.Point(170, 110)
        Me.preTimingOut1.MaxLength = 10
        Me.preTimingOut1.Name = "preTimingOut1"
        Me.preTimingOut1.Size = New System.Drawing.Size(80, 26)
        Me.preTimingOut1.TabIndex = 22
        Me.preTimingOut1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(12, 108)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(152, 35)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "Pre timer in decimi di secondo"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(11, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(205, 23)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Modalità funzionamento"
        '
        'timingOut1
        '
        Me.timingOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.timingOut1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timingOut1.Location = New System.Drawing.Point(170, 166)
        Me.timingOut1.MaxLength = 10
        Me.timingOut1.Name = "timingOut1"
        Me.timingOut1.Size = New System.Drawing.Size(80, 26)
        Me.timingOut1.TabIndex = 19
        Me.timingOut1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labelTimingOut1
        '
        Me.labelTimingOut1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTimingOut1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.labelTimingOut1.Location = New System.Drawing.Point(12, 164)
        Me.labelTimingOut1.Name = "labelTimingOut1"
        Me.labelTimingOut1.Size = New System.Drawing.Size(152, 35)
        Me.labelTimingOut1.TabIndex = 18
        Me.labelTimingOut1.Text = "Durata impulso in decimi di secondo"
        '
        'Tab_Message
        '
        Me.Tab_Message.BackColor = System.Drawing.SystemColors.GrayText
        Me.Tab_Message.Controls.Add(Me.GroupBox28)
        Me.Tab_Message.Controls.Add(Me.GroupBox27)
        Me.Tab_Message.Controls.Add(Me.GroupBox22)
        Me.Tab_Message.Controls.Add(Me.GroupBox10)
        Me.Tab_Message.Controls.Add(Me.GroupBox7)
        Me.Tab_Message.Controls.Add(Me.GroupBox5)
        Me.Tab_Message.Controls.Add(Me.GroupBox1)
        Me.Tab_Message.Controls.Add(Me.GroupBox2)
        Me.Tab_Message.Controls.Add(Me.GroupBox3)
        Me.Tab_Message.Controls.Add(Me.GroupBox6)
        Me.Tab_Message.Controls.Add(Me.GroupBox4)
        Me.Tab_Message.Location = New System.Drawing.Point(4, 34)
        Me.Tab_Message.Name = "Tab_Message"
        Me.Tab_Message.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Message.Size = New System.Drawing.Size(1029, 728)
        Me.Tab_Message.TabIndex = 2
        Me.Tab_Message.Text = "Testo Messaggi"
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.TextMsgService)
        Me.GroupBox28.Controls.Add(Me.Label35)
        Me.GroupBox28.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox28.Location = New System.Drawing.Point(521, 625)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(356, 86)
        Me.GroupBox28.TabIndex = 59
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Messaggio servizio in erogazione "
        '
        'TextMsgService
        '
        Me.TextMsgService.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextMsgService.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextMsgService.Location = New System.Drawing.Point(140, 46)
        Me.TextMsgService.MaxLength = 16
        Me.TextMsgService.Name = "TextMsgService"
        Me.TextMsgService.Size = New System.Drawing.Size(210, 22)
        Me.TextMsgService.TabIndex = 39
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(6, 45)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(127, 23)
        Me.Label35.TabIndex = 37
        Me.Label35.Text = "Messaggio"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.TextMsgWaitService)
        Me.GroupBox27.Controls.Add(Me.Label34)
        Me.GroupBox27.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox27.Location = New System.Drawing.Point(142, 625)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(356, 86)
        Me.GroupBox27.TabIndex = 58
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Messaggio attesa servizio "
        '
        'TextMsgWaitService
        '
        Me.TextMsgWaitService.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextMsgWaitService.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextMsgWaitService.Location = New System.Drawing.Point(139, 46)
        Me.TextMsgWaitService.MaxLength = 16
        Me.TextMsgWaitService.Name = "TextMsgWaitService"
        Me.TextMsgWaitService.Size = New System.Drawing.Size(210, 22)
        Me.TextMsgWaitService.TabIndex = 39
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 45)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(127, 23)
        Me.Label34.TabIndex = 37
        Me.Label34.Text = "Messaggio"
        '
        'GroupBox22
        '
        Me.GroupBox22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox22.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox22.ContextMenuStrip = Me.ReaderMenu
        Me.GroupBox22.Controls.Add(Me.Label36)
        Me.GroupBox22.Controls.Add(Me.TabTxLstRdr)
        Me.GroupBox22.Controls.Add(Me.Button9)
        Me.GroupBox22.Controls.Add(Me.TabTxMsgTrash)
        Me.GroupBox22.Controls.Add(Me.TabTxMsgSave)
        Me.GroupBox22.Controls.Add(Me.TabTxMsgRemove)
        Me.GroupBox22.Controls.Add(Me.TabTxMsgEdit)
        Me.GroupBox22.Controls.Add(Me.TabTxMsgNew)
        Me.GroupBox22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox22.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(1023, 84)
        Me.GroupBox22.TabIndex = 57
        Me.GroupBox22.TabStop = False
        '
        'ReaderMenu
        '
        Me.ReaderMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NameMenu, Me.ToolStripSeparator1, Me.CloneToolStripMenuItem})
        Me.ReaderMenu.Name = "ReaderMenu"
        Me.ReaderMenu.Size = New System.Drawing.Size(161, 70)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(157, 6)
        '
        'CloneToolStripMenuItem
        '
        Me.CloneToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabTxLstRdrCombo})
        Me.CloneToolStripMenuItem.Image = My.Resources.Resources.Copy_32
        Me.CloneToolStripMenuItem.Name = "CloneToolStripMenuItem"
        Me.CloneToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.CloneToolStripMenuItem.Text = "&Importa da"
        '
        'TabTxLstRdrCombo
        '
        Me.TabTxLstRdrCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TabTxLstRdrCombo.Items.AddRange(New Object() {"dxfgdf", "df", "gdf", "gdg", "dfgfd", "g", "dg"})
        Me.TabTxLstRdrCombo.Name = "TabTxLstRdrCombo"
        Me.TabTxLstRdrCombo.Size = New System.Drawing.Size(121, 21)
        '
        'NameMenu
        '
        Me.NameMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NameMenu.Name = "NameMenu"
        Me.NameMenu.Size = New System.Drawing.Size(100, 14)
        Me.NameMenu.Text = "Menu lettore"
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(429, 33)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(87, 23)
        Me.Label36.TabIndex = 60
        Me.Label36.Text = "Lettore"
        '
        'TabTxLstRdr
        '
        Me.TabTxLstRdr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TabTxLstRdr.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxLstRdr.FormattingEnabled = True
        Me.TabTxLstRdr.Location = New System.Drawing.Point(522, 30)
        Me.TabTxLstRdr.Name = "TabTxLstRdr"
        Me.TabTxLstRdr.Size = New System.Drawing.Size(309, 33)
        Me.TabTxLstRdr.TabIndex = 62
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button9.Image = My.Resources.Resources.close_32
        Me.Button9.Location = New System.Drawing.Point(951, 15)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(66, 60)
        Me.Button9.TabIndex = 60
        Me.Button9.Text = "&Chiudi"
        Me.Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button9.UseVisualStyleBackColor = False
        '
        'TabTxMsgTrash
        '
        Me.TabTxMsgTrash.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TabTxMsgTrash.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabTxMsgTrash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabTxMsgTrash.Enabled = False
        Me.TabTxMsgTrash.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TabTxMsgTrash.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxMsgTrash.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabTxMsgTrash.Image = My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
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
        Me.TabTxMsgSave.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabTxMsgSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TabTxMsgSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxMsgSave.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabTxMsgSave.Image = My.Resources.Resources.SaveData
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
        Me.TabTxMsgRemove.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabTxMsgRemove.Enabled = False
        Me.TabTxMsgRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TabTxMsgRemove.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxMsgRemove.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabTxMsgRemove.Image = My.Resources.Resources.RemoveData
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
        Me.TabTxMsgEdit.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabTxMsgEdit.Enabled = False
        Me.TabTxMsgEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TabTxMsgEdit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxMsgEdit.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabTxMsgEdit.Image = My.Resources.Resources.EditData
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
        Me.TabTxMsgNew.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabTxMsgNew.Enabled = False
        Me.TabTxMsgNew.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TabTxMsgNew.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTxMsgNew.ForeColor = System.Drawing.SystemColors.InfoText
        Me.TabTxMsgNew.Image = My.Resources.Resources.NewData
        Me.TabTxMsgNew.Location = New System.Drawing.Point(6, 15)
        Me.TabTxMsgNew.Name = "TabTxMsgNew"
        Me.TabTxMsgNew.Size = New System.Drawing.Size(66, 60)
        Me.TabTxMsgNew.TabIndex = 55
        Me.TabTxMsgNew.Text = "&Nuovo"
        Me.TabTxMsgNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TabTxMsgNew.UseVisualStyleBackColor = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.MessageCheckReader)
        Me.GroupBox10.Controls.Add(Me.MessageCheckClock)
        Me.GroupBox10.Controls.Add(Me.MessageCheckDate)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(142, 102)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(356, 154)
        Me.GroupBox10.TabIndex = 53
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = " Opzione messaggi "
        '
        'MessageCheckReader
        '
        Me.MessageCheckReader.AutoSize = True
        Me.MessageCheckReader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCheckReader.Location = New System.Drawing.Point(59, 116)
        Me.MessageCheckReader.Name = "MessageCheckReader"
        Me.MessageCheckReader.Size = New System.Drawing.Size(226, 24)
        Me.MessageCheckReader.TabIndex = 54
        Me.MessageCheckReader.Text = "Abilita messaggio lettore"
        Me.MessageCheckReader.UseVisualStyleBackColor = True
        '
        'MessageCheckClock
        '
        Me.MessageCheckClock.AutoSize = True
        Me.MessageCheckClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCheckClock.Location = New System.Drawing.Point(59, 36)
        Me.MessageCheckClock.Name = "MessageCheckClock"
        Me.MessageCheckClock.Size = New System.Drawing.Size(254, 24)
        Me.MessageCheckClock.TabIndex = 50
        Me.MessageCheckClock.Text = "Abilita visualizzazione orario"
        Me.MessageCheckClock.UseVisualStyleBackColor = True
        '
        'MessageCheckDate
        '
        Me.MessageCheckDate.AutoSize = True
        Me.MessageCheckDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCheckDate.Location = New System.Drawing.Point(59, 76)
        Me.MessageCheckDate.Name = "MessageCheckDate"
        Me.MessageCheckDate.Size = New System.Drawing.Size(244, 24)
        Me.MessageCheckDate.TabIndex = 51
        Me.MessageCheckDate.Text = "Abilita visualizzazione data"
        Me.MessageCheckDate.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.MessageCheckCommand2)
        Me.GroupBox7.Controls.Add(Me.messageTextMsg_command_2)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(521, 517)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(356, 98)
        Me.GroupBox7.TabIndex = 52
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Messaggio comando 2 "
        '
        'MessageCheckCommand2
        '
        Me.MessageCheckCommand2.AutoSize = True
        Me.MessageCheckCommand2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCheckCommand2.Location = New System.Drawing.Point(173, 28)
        Me.MessageCheckCommand2.Name = "MessageCheckCommand2"
        Me.MessageCheckCommand2.Size = New System.Drawing.Size(169, 24)
        Me.MessageCheckCommand2.TabIndex = 43
        Me.MessageCheckCommand2.Text = "Abilita messaggio"
        Me.MessageCheckCommand2.UseVisualStyleBackColor = True
        '
        'messageTextMsg_command_2
        '
        Me.messageTextMsg_command_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_command_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_command_2.Location = New System.Drawing.Point(139, 60)
        Me.messageTextMsg_command_2.MaxLength = 16
        Me.messageTextMsg_command_2.Name = "messageTextMsg_command_2"
        Me.messageTextMsg_command_2.Size = New System.Drawing.Size(210, 22)
        Me.messageTextMsg_command_2.TabIndex = 40
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(127, 23)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = " Comando 2"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.MessageCheckWait)
        Me.GroupBox5.Controls.Add(Me.messageTextMsg_Standby_down)
        Me.GroupBox5.Controls.Add(Me.messageTextMsg_Standby_up)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(521, 102)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(356, 154)
        Me.GroupBox5.TabIndex = 47
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Messaggi di attesa "
        '
        'MessageCheckWait
        '
        Me.MessageCheckWait.AutoSize = True
        Me.MessageCheckWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCheckWait.Location = New System.Drawing.Point(173, 36)
        Me.MessageCheckWait.Name = "MessageCheckWait"
        Me.MessageCheckWait.Size = New System.Drawing.Size(169, 24)
        Me.MessageCheckWait.TabIndex = 48
        Me.MessageCheckWait.Text = "Abilita messaggio"
        Me.MessageCheckWait.UseVisualStyleBackColor = True
        '
        'messageTextMsg_Standby_down
        '
        Me.messageTextMsg_Standby_down.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_Standby_down.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_Standby_down.Location = New System.Drawing.Point(139, 113)
        Me.messageTextMsg_Standby_down.MaxLength = 16
        Me.messageTextMsg_Standby_down.Name = "messageTextMsg_Standby_down"
        Me.messageTextMsg_Standby_down.Size = New System.Drawing.Size(210, 26)
        Me.messageTextMsg_Standby_down.TabIndex = 40
        '
        'messageTextMsg_Standby_up
        '
        Me.messageTextMsg_Standby_up.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_Standby_up.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_Standby_up.Location = New System.Drawing.Point(139, 66)
        Me.messageTextMsg_Standby_up.MaxLength = 16
        Me.messageTextMsg_Standby_up.Name = "messageTextMsg_Standby_up"
        Me.messageTextMsg_Standby_up.Size = New System.Drawing.Size(210, 26)
        Me.messageTextMsg_Standby_up.TabIndex = 39
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 23)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = " Attesa riga 2"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(127, 23)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = " Attesa riga 1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MessageCheckInput1)
        Me.GroupBox1.Controls.Add(Me.messageTextMsg_input_1_off)
        Me.GroupBox1.Controls.Add(Me.messageTextMsg_input_1_on)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(142, 283)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(356, 102)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Messaggio input 1 "
        '
        'MessageCheckInput1
        '
        Me.MessageCheckInput1.AutoSize = True
        Me.MessageCheckInput1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCheckInput1.Location = New System.Drawing.Point(180, 17)
        Me.MessageCheckInput1.Name = "MessageCheckInput1"
        Me.MessageCheckInput1.Size = New System.Drawing.Size(169, 24)
        Me.MessageCheckInput1.TabIndex = 44
        Me.MessageCheckInput1.Text = "Abilita messaggio"
        Me.MessageCheckInput1.UseVisualStyleBackColor = True
        '
        'messageTextMsg_input_1_off
        '
        Me.messageTextMsg_input_1_off.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_input_1_off.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_input_1_off.Location = New System.Drawing.Point(139, 71)
        Me.messageTextMsg_input_1_off.MaxLength = 16
        Me.messageTextMsg_input_1_off.Name = "messageTextMsg_input_1_off"
        Me.messageTextMsg_input_1_off.Size = New System.Drawing.Size(210, 22)
        Me.messageTextMsg_input_1_off.TabIndex = 40
        '
        'messageTextMsg_input_1_on
        '
        Me.messageTextMsg_input_1_on.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_input_1_on.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_input_1_on.Location = New System.Drawing.Point(139, 46)
        Me.messageTextMsg_input_1_on.MaxLength = 16
        Me.messageTextMsg_input_1_on.Name = "messageTextMsg_input_1_on"
        Me.messageTextMsg_input_1_on.Size = New System.Drawing.Size(210, 22)
        Me.messageTextMsg_input_1_on.TabIndex = 39
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(127, 23)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Messaggio di Off"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 23)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Messaggio di On"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.MessageCheckInput2)
        Me.GroupBox2.Controls.Add(Me.messageTextMsg_input_2_off)
        Me.GroupBox2.Controls.Add(Me.messageTextMsg_input_2_on)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(521, 283)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(356, 102)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Messaggio input 2"
        '
        'MessageCheckInput2
        '
        Me.MessageCheckInput2.AutoSize = True
        Me.MessageCheckInput2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCheckInput2.Location = New System.Drawing.Point(173, 17)
        Me.MessageCheckInput2.Name = "MessageCheckInput2"
        Me.MessageCheckInput2.Size = New System.Drawing.Size(169, 24)
        Me.MessageCheckInput2.TabIndex = 48
        Me.MessageCheckInput2.Text = "Abilita messaggio"
        Me.MessageCheckInput2.UseVisualStyleBackColor = True
        '
        'messageTextMsg_input_2_off
        '
        Me.messageTextMsg_input_2_off.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_input_2_off.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_input_2_off.Location = New System.Drawing.Point(139, 67)
        Me.messageTextMsg_input_2_off.MaxLength = 16
        Me.messageTextMsg_input_2_off.Name = "messageTextMsg_input_2_off"
        Me.messageTextMsg_input_2_off.Size = New System.Drawing.Size(210, 22)
        Me.messageTextMsg_input_2_off.TabIndex = 40
        '
        'messageTextMsg_input_2_on
        '
        Me.messageTextMsg_input_2_on.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_input_2_on.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_input_2_on.Location = New System.Drawing.Point(139, 42)
        Me.messageTextMsg_input_2_on.MaxLength = 16
        Me.messageTextMsg_input_2_on.Name = "messageTextMsg_input_2_on"
        Me.messageTextMsg_input_2_on.Size = New System.Drawing.Size(210, 22)
        Me.messageTextMsg_input_2_on.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 23)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Messaggio di Off"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 23)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Messaggio di On"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.MessageCheckOutput2)
        Me.GroupBox3.Controls.Add(Me.messageTextMsg_out_2_off)
        Me.GroupBox3.Controls.Add(Me.messageTextMsg_out_2_on)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(521, 402)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(356, 104)
        Me.GroupBox3.TabIndex = 45
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Messaggio output 2 "
        '
        'MessageCheckOutput2
        '
        Me.MessageCheckOutput2.AutoSize = True
        Me.MessageCheckOutput2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCheckOutput2.Location = New System.Drawing.Point(173, 19)
        Me.MessageCheckOutput2.Name = "MessageCheckOutput2"
        Me.MessageCheckOutput2.Size = New System.Drawing.Size(169, 24)
        Me.MessageCheckOutput2.TabIndex = 48
        Me.MessageCheckOutput2.Text = "Abilita messaggio"
        Me.MessageCheckOutput2.UseVisualStyleBackColor = True
        '
        'messageTextMsg_out_2_off
        '
        Me.messageTextMsg_out_2_off.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_out_2_off.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_out_2_off.Location = New System.Drawing.Point(139, 72)
        Me.messageTextMsg_out_2_off.MaxLength = 16
        Me.messageTextMsg_out_2_off.Name = "messageTextMsg_out_2_off"
        Me.messageTextMsg_out_2_off.Size = New System.Drawing.Size(210, 22)
        Me.messageTextMsg_out_2_off.TabIndex = 40
        '
        'messageTextMsg_out_2_on
        '
        Me.messageTextMsg_out_2_on.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_out_2_on.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_out_2_on.Location = New System.Drawing.Point(139, 47)
        Me.messageTextMsg_out_2_on.MaxLength = 16
        Me.messageTextMsg_out_2_on.Name = "messageTextMsg_out_2_on"
        Me.messageTextMsg_out_2_on.Size = New System.Drawing.Size(210, 22)
        Me.messageTextMsg_out_2_on.TabIndex = 39
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 23)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Messaggio di Off"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 23)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Messaggio di On"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.MessageCheckCommand1)
        Me.GroupBox6.Controls.Add(Me.messageTextMsg_command_1)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(142, 517)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(356, 98)
        Me.GroupBox6.TabIndex = 46
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Messaggio comando 1 "
        '
        'MessageCheckCommand1
        '
        Me.MessageCheckCommand1.AutoSize = True
        Me.MessageCheckCommand1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCheckCommand1.Location = New System.Drawing.Point(180, 28)
        Me.MessageCheckCommand1.Name = "MessageCheckCommand1"
        Me.MessageCheckCommand1.Size = New System.Drawing.Size(169, 24)
        Me.MessageCheckCommand1.TabIndex = 43
        Me.MessageCheckCommand1.Text = "Abilita messaggio"
        Me.MessageCheckCommand1.UseVisualStyleBackColor = True
        '
        'messageTextMsg_command_1
        '
        Me.messageTextMsg_command_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_command_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_command_1.Location = New System.Drawing.Point(139, 64)
        Me.messageTextMsg_command_1.MaxLength = 16
        Me.messageTextMsg_command_1.Name = "messageTextMsg_command_1"
        Me.messageTextMsg_command_1.Size = New System.Drawing.Size(210, 22)
        Me.messageTextMsg_command_1.TabIndex = 39
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(127, 23)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = " Comando 1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.MessageCheckOutput1)
        Me.GroupBox4.Controls.Add(Me.messageTextMsg_out_1_off)
        Me.GroupBox4.Controls.Add(Me.messageTextMsg_out_1_on)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(142, 402)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(356, 104)
        Me.GroupBox4.TabIndex = 44
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Messaggio output 1 "
        '
        'MessageCheckOutput1
        '
        Me.MessageCheckOutput1.AutoSize = True
        Me.MessageCheckOutput1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageCheckOutput1.Location = New System.Drawing.Point(180, 19)
        Me.MessageCheckOutput1.Name = "MessageCheckOutput1"
        Me.MessageCheckOutput1.Size = New System.Drawing.Size(169, 24)
        Me.MessageCheckOutput1.TabIndex = 47
        Me.MessageCheckOutput1.Text = "Abilita messaggio"
        Me.MessageCheckOutput1.UseVisualStyleBackColor = True
        '
        'messageTextMsg_out_1_off
        '
        Me.messageTextMsg_out_1_off.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_out_1_off.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_out_1_off.Location = New System.Drawing.Point(139, 72)
        Me.messageTextMsg_out_1_off.MaxLength = 16
        Me.messageTextMsg_out_1_off.Name = "messageTextMsg_out_1_off"
        Me.messageTextMsg_out_1_off.Size = New System.Drawing.Size(210, 22)
        Me.messageTextMsg_out_1_off.TabIndex = 40
        '
        'messageTextMsg_out_1_on
        '
        Me.messageTextMsg_out_1_on.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.messageTextMsg_out_1_on.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageTextMsg_out_1_on.Location = New System.Drawing.Point(139, 47)
        Me.messageTextMsg_out_1_on.MaxLength = 16
        Me.messageTextMsg_out_1_on.Name = "messageTextMsg_out_1_on"
        Me.messageTextMsg_out_1_on.Size = New System.Drawing.Size(210, 22)
        Me.messageTextMsg_out_1_on.TabIndex = 39
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 23)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Messaggio di Off"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 23)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Messaggio di On"
        '
        'Tab_Calendar
        '
        Me.Tab_Calendar.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Tab_Calendar.Controls.Add(Me.GroupBox25)
        Me.Tab_Calendar.Controls.Add(Me.GroupBox20)
        Me.Tab_Calendar.Controls.Add(Me.GroupBox15)
        Me.Tab_Calendar.Location = New System.Drawing.Point(4, 34)
        Me.Tab_Calendar.Name = "Tab_Calendar"
        Me.Tab_Calendar.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Calendar.Size = New System.Drawing.Size(1029, 728)
        Me.Tab_Calendar.TabIndex = 1
        Me.Tab_Calendar.Text = "Calendario"
        '
        'GroupBox25
        '
        Me.GroupBox25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox25.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox25.Controls.Add(Me.Button21)
        Me.GroupBox25.Controls.Add(Me.Button22)
        Me.GroupBox25.Controls.Add(Me.ClassListTrash)
        Me.GroupBox25.Controls.Add(Me.ClassListSave)
        Me.GroupBox25.Controls.Add(Me.ClassListRemove)
        Me.GroupBox25.Controls.Add(Me.ClassListEdit)
        Me.GroupBox25.Controls.Add(Me.ClassListNew)
        Me.GroupBox25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox25.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox25.MaximumSize = New System.Drawing.Size(1023, 84)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(1023, 84)
        Me.GroupBox25.TabIndex = 59
        Me.GroupBox25.TabStop = False
        '
        'Button21
        '
        Me.Button21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button21.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button21.Image = My.Resources.Resources.Print_32
        Me.Button21.Location = New System.Drawing.Point(879, 15)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(66, 60)
        Me.Button21.TabIndex = 61
        Me.Button21.Text = "&Stampa"
        Me.Button21.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button22.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button22.Image = My.Resources.Resources.close_32
        Me.Button22.Location = New System.Drawing.Point(951, 15)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(66, 60)
        Me.Button22.TabIndex = 60
        Me.Button22.Text = "&Chiudi"
        Me.Button22.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button22.UseVisualStyleBackColor = False
        '
        'ClassListTrash
        '
        Me.ClassListTrash.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClassListTrash.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClassListTrash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClassListTrash.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ClassListTrash.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListTrash.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ClassListTrash.Image = My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
        Me.ClassListTrash.Location = New System.Drawing.Point(298, 15)
        Me.ClassListTrash.Name = "ClassListTrash"
        Me.ClassListTrash.Size = New System.Drawing.Size(66, 60)
        Me.ClassListTrash.TabIndex = 59
        Me.ClassListTrash.Text = "&Annulla"
        Me.ClassListTrash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ClassListTrash.UseVisualStyleBackColor = False
        '
        'ClassListSave
        '
        Me.ClassListSave.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClassListSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ClassListSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListSave.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ClassListSave.Image = My.Resources.Resources.SaveData
        Me.ClassListSave.Location = New System.Drawing.Point(226, 15)
        Me.ClassListSave.Name = "ClassListSave"
        Me.ClassListSave.Size = New System.Drawing.Size(66, 60)
        Me.ClassListSave.TabIndex = 58
        Me.ClassListSave.Text = "&Salva"
        Me.ClassListSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ClassListSave.UseVisualStyleBackColor = False
        '
        'ClassListRemove
        '
        Me.ClassListRemove.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClassListRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ClassListRemove.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListRemove.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ClassListRemove.Image = My.Resources.Resources.RemoveData
        Me.ClassListRemove.Location = New System.Drawing.Point(154, 15)
        Me.ClassListRemove.Name = "ClassListRemove"
        Me.ClassListRemove.Size = New System.Drawing.Size(66, 60)
        Me.ClassListRemove.TabIndex = 57
        Me.ClassListRemove.Text = "&Rimuovi"
        Me.ClassListRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ClassListRemove.UseVisualStyleBackColor = False
        '
        'ClassListEdit
        '
        Me.ClassListEdit.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClassListEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ClassListEdit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListEdit.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ClassListEdit.Image = My.Resources.Resources.EditData
        Me.ClassListEdit.Location = New System.Drawing.Point(78, 15)
        Me.ClassListEdit.Name = "ClassListEdit"
        Me.ClassListEdit.Size = New System.Drawing.Size(70, 60)
        Me.ClassListEdit.TabIndex = 56
        Me.ClassListEdit.Text = "&Modifica"
        Me.ClassListEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ClassListEdit.UseVisualStyleBackColor = False
        '
        'ClassListNew
        '
        Me.ClassListNew.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClassListNew.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ClassListNew.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListNew.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ClassListNew.Image = My.Resources.Resources.NewData
        Me.ClassListNew.Location = New System.Drawing.Point(6, 15)
        Me.ClassListNew.Name = "ClassListNew"
        Me.ClassListNew.Size = New System.Drawing.Size(66, 60)
        Me.ClassListNew.TabIndex = 55
        Me.ClassListNew.Text = "&Nuovo"
        Me.ClassListNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ClassListNew.UseVisualStyleBackColor = False
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.ClassListDV)
        Me.GroupBox20.Location = New System.Drawing.Point(8, 458)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(1015, 264)
        Me.GroupBox20.TabIndex = 10
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = " &Riepilogo calendario "
        '
        'ClassListDV
        '
        Me.ClassListDV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClassListDV.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClassListDV.dataMaxRows = -1
        Me.ClassListDV.Location = New System.Drawing.Point(6, 25)
        Me.ClassListDV.Name = "ClassListDV"
        Me.ClassListDV.SelectionRowMode = System.Windows.Forms.DataGridViewSelectionMode.RowHeaderSelect
        Me.ClassListDV.Size = New System.Drawing.Size(1003, 233)
        Me.ClassListDV.TabIndex = 21
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.GroupBox30)
        Me.GroupBox15.Controls.Add(Me.ClassListDesc)
        Me.GroupBox15.Controls.Add(Me.GroupBox19)
        Me.GroupBox15.Controls.Add(Me.GroupBox16)
        Me.GroupBox15.Controls.Add(Me.GroupBox17)
        Me.GroupBox15.Controls.Add(Me.GroupBox18)
        Me.GroupBox15.Controls.Add(Me.Label27)
        Me.GroupBox15.Controls.Add(Me.ClassListEnDis)
        Me.GroupBox15.Location = New System.Drawing.Point(8, 90)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(1015, 355)
        Me.GroupBox15.TabIndex = 9
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "&Dati calendario"
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.Label43)
        Me.GroupBox30.Controls.Add(Me.overbookingText)
        Me.GroupBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox30.Location = New System.Drawing.Point(843, 27)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(161, 70)
        Me.GroupBox30.TabIndex = 31
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Overbooking"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(6, 39)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(87, 16)
        Me.Label43.TabIndex = 97
        Me.Label43.Text = "Occorrenze"
        '
        'overbookingText
        '
        Me.overbookingText.AcceptsReturn = True
        Me.overbookingText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.overbookingText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.overbookingText.Location = New System.Drawing.Point(99, 35)
        Me.overbookingText.Name = "overbookingText"
        Me.overbookingText.Size = New System.Drawing.Size(58, 26)
        Me.overbookingText.TabIndex = 0
        Me.overbookingText.Text = "20"
        Me.overbookingText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ClassListDesc
        '
        Me.ClassListDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ClassListDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListDesc.HideSelection = False
        Me.ClassListDesc.Location = New System.Drawing.Point(103, 56)
        Me.ClassListDesc.MaxLength = 16
        Me.ClassListDesc.Name = "ClassListDesc"
        Me.ClassListDesc.Size = New System.Drawing.Size(277, 26)
        Me.ClassListDesc.TabIndex = 11
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.RTimeAss)
        Me.GroupBox19.Controls.Add(Me.GReaderList)
        Me.GroupBox19.Controls.Add(Me.ClassListART)
        Me.GroupBox19.Controls.Add(Me.RTimeSelect)
        Me.GroupBox19.Controls.Add(Me.ClassListRRT)
        Me.GroupBox19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.Location = New System.Drawing.Point(14, 115)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(990, 231)
        Me.GroupBox19.TabIndex = 30
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = " Fasce orarie "
        '
        'RTimeAss
        '
        Me.RTimeAss.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTimeAss.auto_column = False
        Me.RTimeAss.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RTimeAss.Location = New System.Drawing.Point(9, 113)
        Me.RTimeAss.Name = "RTimeAss"
        Me.RTimeAss.Size = New System.Drawing.Size(971, 112)
        Me.RTimeAss.TabIndex = 25
        '
        'GReaderList
        '
        Me.GReaderList.Controls.Add(Me.ServiceList)
        Me.GReaderList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GReaderList.Location = New System.Drawing.Point(684, 21)
        Me.GReaderList.Name = "GReaderList"
        Me.GReaderList.Size = New System.Drawing.Size(296, 82)
        Me.GReaderList.TabIndex = 24
        Me.GReaderList.TabStop = False
        Me.GReaderList.Text = "  Servizi "
        '
        'ServiceList
        '
        Me.ServiceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ServiceList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ServiceList.FormattingEnabled = True
        Me.ServiceList.Location = New System.Drawing.Point(6, 36)
        Me.ServiceList.Name = "ServiceList"
        Me.ServiceList.Size = New System.Drawing.Size(284, 24)
        Me.ServiceList.TabIndex = 17
        '
        'ClassListART
        '
        Me.ClassListART.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListART.Image = My.Resources.Resources.Add_32
        Me.ClassListART.Location = New System.Drawing.Point(550, 21)
        Me.ClassListART.Name = "ClassListART"
        Me.ClassListART.Size = New System.Drawing.Size(122, 40)
        Me.ClassListART.TabIndex = 18
        Me.ClassListART.Text = "Aggiungi"
        Me.ClassListART.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ClassListART.UseVisualStyleBackColor = True
        '
        'RTimeSelect
        '
        Me.RTimeSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTimeSelect.Location = New System.Drawing.Point(9, 22)
        Me.RTimeSelect.Margin = New System.Windows.Forms.Padding(6)
        Me.RTimeSelect.Name = "RTimeSelect"
        Me.RTimeSelect.Size = New System.Drawing.Size(538, 84)
        Me.RTimeSelect.TabIndex = 16
        '
        'ClassListRRT
        '
        Me.ClassListRRT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListRRT.Image = My.Resources.Resources.Remove_32
        Me.ClassListRRT.Location = New System.Drawing.Point(550, 67)
        Me.ClassListRRT.Name = "ClassListRRT"
        Me.ClassListRRT.Size = New System.Drawing.Size(122, 40)
        Me.ClassListRRT.TabIndex = 19
        Me.ClassListRRT.Text = "Rimuovi"
        Me.ClassListRRT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ClassListRRT.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.ClassListCredit)
        Me.GroupBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.Location = New System.Drawing.Point(386, 27)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(82, 70)
        Me.GroupBox16.TabIndex = 29
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = " Costo "
        '
        'ClassListCredit
        '
        Me.ClassListCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListCredit.HideSelection = False
        Me.ClassListCredit.Location = New System.Drawing.Point(13, 29)
        Me.ClassListCredit.Name = "ClassListCredit"
        Me.ClassListCredit.Size = New System.Drawing.Size(57, 26)
        Me.ClassListCredit.TabIndex = 12
        Me.ClassListCredit.Text = "0"
        Me.ClassListCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.ClassListOut1)
        Me.GroupBox17.Controls.Add(Me.ClassListOut2)
        Me.GroupBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.Location = New System.Drawing.Point(683, 27)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(145, 70)
        Me.GroupBox17.TabIndex = 27
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Attivazione uscite"
        '
        'ClassListOut1
        '
        Me.ClassListOut1.AutoSize = True
        Me.ClassListOut1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListOut1.Location = New System.Drawing.Point(6, 24)
        Me.ClassListOut1.Name = "ClassListOut1"
        Me.ClassListOut1.Size = New System.Drawing.Size(83, 20)
        Me.ClassListOut1.TabIndex = 15
        Me.ClassListOut1.Text = "Uscita 1"
        Me.ClassListOut1.UseVisualStyleBackColor = True
        '
        'ClassListOut2
        '
        Me.ClassListOut2.AutoSize = True
        Me.ClassListOut2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListOut2.Location = New System.Drawing.Point(56, 46)
        Me.ClassListOut2.Name = "ClassListOut2"
        Me.ClassListOut2.Size = New System.Drawing.Size(83, 20)
        Me.ClassListOut2.TabIndex = 16
        Me.ClassListOut2.Text = "Uscita 2"
        Me.ClassListOut2.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.ClassListStart)
        Me.GroupBox18.Controls.Add(Me.ClassListEnd)
        Me.GroupBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.Location = New System.Drawing.Point(485, 27)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(178, 70)
        Me.GroupBox18.TabIndex = 28
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Disabilita validità card "
        '
        'ClassListStart
        '
        Me.ClassListStart.AutoSize = True
        Me.ClassListStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListStart.Location = New System.Drawing.Point(6, 24)
        Me.ClassListStart.Name = "ClassListStart"
        Me.ClassListStart.Size = New System.Drawing.Size(100, 20)
        Me.ClassListStart.TabIndex = 13
        Me.ClassListStart.Text = "Data inizio"
        Me.ClassListStart.UseVisualStyleBackColor = True
        '
        'ClassListEnd
        '
        Me.ClassListEnd.AutoSize = True
        Me.ClassListEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListEnd.Location = New System.Drawing.Point(88, 44)
        Me.ClassListEnd.Name = "ClassListEnd"
        Me.ClassListEnd.Size = New System.Drawing.Size(89, 20)
        Me.ClassListEnd.TabIndex = 14
        Me.ClassListEnd.Text = "Data fine"
        Me.ClassListEnd.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(11, 62)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(99, 20)
        Me.Label27.TabIndex = 25
        Me.Label27.Text = "Descrizione"
        '
        'ClassListEnDis
        '
        Me.ClassListEnDis.AutoSize = True
        Me.ClassListEnDis.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ClassListEnDis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListEnDis.Location = New System.Drawing.Point(14, 25)
        Me.ClassListEnDis.Name = "ClassListEnDis"
        Me.ClassListEnDis.Size = New System.Drawing.Size(108, 20)
        Me.ClassListEnDis.TabIndex = 10
        Me.ClassListEnDis.Text = "Abilitazione"
        Me.ClassListEnDis.UseVisualStyleBackColor = True
        '
        'Tab_RangeTime
        '
        Me.Tab_RangeTime.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Tab_RangeTime.Controls.Add(Me.GroupBox26)
        Me.Tab_RangeTime.Controls.Add(Me.PreviousButtonTabFO)
        Me.Tab_RangeTime.Controls.Add(Me.NextButtonTabFO)
        Me.Tab_RangeTime.Controls.Add(Me.GroupBox8)
        Me.Tab_RangeTime.Controls.Add(Me.FasceOrarieDataGridView)
        Me.Tab_RangeTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab_RangeTime.Location = New System.Drawing.Point(4, 34)
        Me.Tab_RangeTime.Name = "Tab_RangeTime"
        Me.Tab_RangeTime.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_RangeTime.Size = New System.Drawing.Size(1029, 728)
        Me.Tab_RangeTime.TabIndex = 0
        Me.Tab_RangeTime.Text = "Fasce Orarie"
        '
        'GroupBox26
        '
        Me.GroupBox26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox26.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox26.Controls.Add(Me.Button23)
        Me.GroupBox26.Controls.Add(Me.RTimeClose)
        Me.GroupBox26.Controls.Add(Me.RTimeTrash)
        Me.GroupBox26.Controls.Add(Me.RTimeSave)
        Me.GroupBox26.Controls.Add(Me.RTimeRemove)
        Me.GroupBox26.Controls.Add(Me.RTimeEdit)
        Me.GroupBox26.Controls.Add(Me.RTimeNew)
        Me.GroupBox26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox26.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(1023, 84)
        Me.GroupBox26.TabIndex = 60
        Me.GroupBox26.TabStop = False
        '
        'Button23
        '
        Me.Button23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button23.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button23.Enabled = False
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Button23.Image = My.Resources.Resources.Print_32
        Me.Button23.Location = New System.Drawing.Point(879, 15)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(66, 60)
        Me.Button23.TabIndex = 61
        Me.Button23.Text = "&Stampa"
        Me.Button23.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button23.UseVisualStyleBackColor = False
        '
        'RTimeClose
        '
        Me.RTimeClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTimeClose.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.RTimeClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RTimeClose.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTimeClose.ForeColor = System.Drawing.SystemColors.InfoText
        Me.RTimeClose.Image = My.Resources.Resources.close_32
        Me.RTimeClose.Location = New System.Drawing.Point(951, 15)
        Me.RTimeClose.Name = "RTimeClose"
        Me.RTimeClose.Size = New System.Drawing.Size(66, 60)
        Me.RTimeClose.TabIndex = 60
        Me.RTimeClose.Text = "&Chiudi"
        Me.RTimeClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RTimeClose.UseVisualStyleBackColor = False
        '
        'RTimeTrash
        '
        Me.RTimeTrash.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RTimeTrash.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.RTimeTrash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RTimeTrash.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RTimeTrash.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTimeTrash.ForeColor = System.Drawing.SystemColors.InfoText
        Me.RTimeTrash.Image = My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
        Me.RTimeTrash.Location = New System.Drawing.Point(298, 15)
        Me.RTimeTrash.Name = "RTimeTrash"
        Me.RTimeTrash.Size = New System.Drawing.Size(66, 60)
        Me.RTimeTrash.TabIndex = 59
        Me.RTimeTrash.Text = "&Annulla"
        Me.RTimeTrash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RTimeTrash.UseVisualStyleBackColor = False
        '
        'RTimeSave
        '
        Me.RTimeSave.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.RTimeSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RTimeSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTimeSave.ForeColor = System.Drawing.SystemColors.InfoText
        Me.RTimeSave.Image = My.Resources.Resources.SaveData
        Me.RTimeSave.Location = New System.Drawing.Point(226, 15)
        Me.RTimeSave.Name = "RTimeSave"
        Me.RTimeSave.Size = New System.Drawing.Size(66, 60)
        Me.RTimeSave.TabIndex = 58
        Me.RTimeSave.Text = "&Salva"
        Me.RTimeSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RTimeSave.UseVisualStyleBackColor = False
        '
        'RTimeRemove
        '
        Me.RTimeRemove.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.RTimeRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RTimeRemove.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTimeRemove.ForeColor = System.Drawing.SystemColors.InfoText
        Me.RTimeRemove.Image = My.Resources.Resources.RemoveData
        Me.RTimeRemove.Location = New System.Drawing.Point(154, 15)
        Me.RTimeRemove.Name = "RTimeRemove"
        Me.RTimeRemove.Size = New System.Drawing.Size(66, 60)
        Me.RTimeRemove.TabIndex = 57
        Me.RTimeRemove.Text = "&Rimuovi"
        Me.RTimeRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RTimeRemove.UseVisualStyleBackColor = False
        '
        'RTimeEdit
        '
        Me.RTimeEdit.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.RTimeEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RTimeEdit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTimeEdit.ForeColor = System.Drawing.SystemColors.InfoText
        Me.RTimeEdit.Image = My.Resources.Resources.EditData
        Me.RTimeEdit.Location = New System.Drawing.Point(78, 15)
        Me.RTimeEdit.Name = "RTimeEdit"
        Me.RTimeEdit.Size = New System.Drawing.Size(70, 60)
        Me.RTimeEdit.TabIndex = 56
        Me.RTimeEdit.Text = "&Modifica"
        Me.RTimeEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RTimeEdit.UseVisualStyleBackColor = False
        '
        'RTimeNew
        '
        Me.RTimeNew.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.RTimeNew.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RTimeNew.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTimeNew.ForeColor = System.Drawing.SystemColors.InfoText
        Me.RTimeNew.Image = My.Resources.Resources.NewData
        Me.RTimeNew.Location = New System.Drawing.Point(6, 15)
        Me.RTimeNew.Name = "RTimeNew"
        Me.RTimeNew.Size = New System.Drawing.Size(66, 60)
        Me.RTimeNew.TabIndex = 55
        Me.RTimeNew.Text = "&Nuovo"
        Me.RTimeNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.RTimeNew.UseVisualStyleBackColor = False
        '
        'PreviousButtonTabFO
        '
        Me.PreviousButtonTabFO.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.PreviousButtonTabFO.Image = My.Resources.Resources.Previous_32
        Me.PreviousButtonTabFO.Location = New System.Drawing.Point(314, 685)
        Me.PreviousButtonTabFO.Name = "PreviousButtonTabFO"
        Me.PreviousButtonTabFO.Size = New System.Drawing.Size(80, 40)
        Me.PreviousButtonTabFO.TabIndex = 24
        Me.PreviousButtonTabFO.UseVisualStyleBackColor = True
        '
        'NextButtonTabFO
        '
        Me.NextButtonTabFO.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.NextButtonTabFO.Image = My.Resources.Resources.Next_32
        Me.NextButtonTabFO.Location = New System.Drawing.Point(600, 685)
        Me.NextButtonTabFO.Name = "NextButtonTabFO"
        Me.NextButtonTabFO.Size = New System.Drawing.Size(80, 40)
        Me.NextButtonTabFO.TabIndex = 23
        Me.NextButtonTabFO.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.GroupBox14)
        Me.GroupBox8.Controls.Add(Me.GroupBox13)
        Me.GroupBox8.Controls.Add(Me.DescTabFO)
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(8, 90)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(1015, 246)
        Me.GroupBox8.TabIndex = 22
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = " Fascia oraria "
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.GroupRadio)
        Me.GroupBox14.Controls.Add(Me.SunTabFO)
        Me.GroupBox14.Controls.Add(Me.SatTabFO)
        Me.GroupBox14.Controls.Add(Me.FriTabFO)
        Me.GroupBox14.Controls.Add(Me.MonTabF0)
        Me.GroupBox14.Controls.Add(Me.ThuTabFO)
        Me.GroupBox14.Controls.Add(Me.TueTabF0)
        Me.GroupBox14.Controls.Add(Me.WedTabFO)
        Me.GroupBox14.Location = New System.Drawing.Point(27, 71)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(554, 147)
        Me.GroupBox14.TabIndex = 18
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = " Giorni "
        '
        'GroupRadio
        '
        Me.GroupRadio.Controls.Add(Me.SelDisTb0)
        Me.GroupRadio.Controls.Add(Me.SelAllTb0)
        Me.GroupRadio.Controls.Add(Me.SelPariTb0)
        Me.GroupRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupRadio.Location = New System.Drawing.Point(10, 18)
        Me.GroupRadio.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupRadio.Name = "GroupRadio"
        Me.GroupRadio.Size = New System.Drawing.Size(527, 43)
        Me.GroupRadio.TabIndex = 25
        Me.GroupRadio.TabStop = False
        '
        'SelDisTb0
        '
        Me.SelDisTb0.AutoSize = True
        Me.SelDisTb0.Location = New System.Drawing.Point(337, 13)
        Me.SelDisTb0.Name = "SelDisTb0"
        Me.SelDisTb0.Size = New System.Drawing.Size(188, 28)
        Me.SelDisTb0.TabIndex = 3
        Me.SelDisTb0.TabStop = True
        Me.SelDisTb0.Text = "&Seleziona dispari"
        Me.SelDisTb0.UseVisualStyleBackColor = True
        '
        'SelAllTb0
        '
        Me.SelAllTb0.AutoSize = True
        Me.SelAllTb0.Location = New System.Drawing.Point(6, 13)
        Me.SelAllTb0.Name = "SelAllTb0"
        Me.SelAllTb0.Size = New System.Drawing.Size(158, 28)
        Me.SelAllTb0.TabIndex = 1
        Me.SelAllTb0.TabStop = True
        Me.SelAllTb0.Text = "&Seleziona tutti"
        Me.SelAllTb0.UseVisualStyleBackColor = True
        '
        'SelPariTb0
        '
        Me.SelPariTb0.AutoSize = True
        Me.SelPariTb0.Location = New System.Drawing.Point(170, 13)
        Me.SelPariTb0.Name = "SelPariTb0"
        Me.SelPariTb0.Size = New System.Drawing.Size(161, 28)
        Me.SelPariTb0.TabIndex = 2
        Me.SelPariTb0.TabStop = True
        Me.SelPariTb0.Text = "&Seleziona pari"
        Me.SelPariTb0.UseVisualStyleBackColor = True
        '
        'SunTabFO
        '
        Me.SunTabFO.AutoSize = True
        Me.SunTabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunTabFO.Location = New System.Drawing.Point(291, 112)
        Me.SunTabFO.Name = "SunTabFO"
        Me.SunTabFO.Size = New System.Drawing.Size(123, 28)
        Me.SunTabFO.TabIndex = 14
        Me.SunTabFO.Text = "Domenica"
        Me.SunTabFO.UseVisualStyleBackColor = True
        '
        'SatTabFO
        '
        Me.SatTabFO.AutoSize = True
        Me.SatTabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SatTabFO.Location = New System.Drawing.Point(155, 112)
        Me.SatTabFO.Name = "SatTabFO"
        Me.SatTabFO.Size = New System.Drawing.Size(93, 28)
        Me.SatTabFO.TabIndex = 13
        Me.SatTabFO.Text = "Sabato"
        Me.SatTabFO.UseVisualStyleBackColor = True
        '
        'FriTabFO
        '
        Me.FriTabFO.AutoSize = True
        Me.FriTabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FriTabFO.Location = New System.Drawing.Point(10, 112)
        Me.FriTabFO.Name = "FriTabFO"
        Me.FriTabFO.Size = New System.Drawing.Size(103, 28)
        Me.FriTabFO.TabIndex = 12
        Me.FriTabFO.Text = "Venerdì"
        Me.FriTabFO.UseVisualStyleBackColor = True
        '
        'MonTabF0
        '
        Me.MonTabF0.AutoSize = True
        Me.MonTabF0.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonTabF0.Location = New System.Drawing.Point(10, 74)
        Me.MonTabF0.Name = "MonTabF0"
        Me.MonTabF0.Size = New System.Drawing.Size(93, 28)
        Me.MonTabF0.TabIndex = 8
        Me.MonTabF0.Text = "Lunedì"
        Me.MonTabF0.UseVisualStyleBackColor = True
        '
        'ThuTabFO
        '
        Me.ThuTabFO.AutoSize = True
        Me.ThuTabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThuTabFO.Location = New System.Drawing.Point(435, 74)
        Me.ThuTabFO.Name = "ThuTabFO"
        Me.ThuTabFO.Size = New System.Drawing.Size(100, 28)
        Me.ThuTabFO.TabIndex = 11
        Me.ThuTabFO.Text = "Giovedì"
        Me.ThuTabFO.UseVisualStyleBackColor = True
        '
        'TueTabF0
        '
        Me.TueTabF0.AutoSize = True
        Me.TueTabF0.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TueTabF0.Location = New System.Drawing.Point(155, 74)
        Me.TueTabF0.Name = "TueTabF0"
        Me.TueTabF0.Size = New System.Drawing.Size(98, 28)
        Me.TueTabF0.TabIndex = 9
        Me.TueTabF0.Text = "Martedì"
        Me.TueTabF0.UseVisualStyleBackColor = True
        '
        'WedTabFO
        '
        Me.WedTabFO.AutoSize = True
        Me.WedTabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WedTabFO.Location = New System.Drawing.Point(291, 74)
        Me.WedTabFO.Name = "WedTabFO"
        Me.WedTabFO.Size = New System.Drawing.Size(122, 28)
        Me.WedTabFO.TabIndex = 10
        Me.WedTabFO.Text = "Mercoledì"
        Me.WedTabFO.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label14)
        Me.GroupBox13.Controls.Add(Me.Label17)
        Me.GroupBox13.Controls.Add(Me.EndM1TabFO)
        Me.GroupBox13.Controls.Add(Me.EndH1TabFO)
        Me.GroupBox13.Controls.Add(Me.Label20)
        Me.GroupBox13.Controls.Add(Me.StartM1TabFO)
        Me.GroupBox13.Controls.Add(Me.StartH1TabFO)
        Me.GroupBox13.Controls.Add(Me.Label24)
        Me.GroupBox13.Controls.Add(Me.Label19)
        Me.GroupBox13.Controls.Add(Me.Label18)
        Me.GroupBox13.Controls.Add(Me.EndM0TabFO)
        Me.GroupBox13.Controls.Add(Me.EndH0TabFO)
        Me.GroupBox13.Controls.Add(Me.Label21)
        Me.GroupBox13.Controls.Add(Me.StartM0TabFO)
        Me.GroupBox13.Controls.Add(Me.StartH0TabFO)
        Me.GroupBox13.Controls.Add(Me.Label25)
        Me.GroupBox13.Location = New System.Drawing.Point(604, 71)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(378, 147)
        Me.GroupBox13.TabIndex = 17
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = " Orari "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(230, 84)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 24)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Fascia 2 fine"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(32, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(143, 24)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Fascia 2 inizio"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndM1TabFO
        '
        Me.EndM1TabFO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EndM1TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndM1TabFO.Location = New System.Drawing.Point(301, 111)
        Me.EndM1TabFO.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.EndM1TabFO.Name = "EndM1TabFO"
        Me.EndM1TabFO.Size = New System.Drawing.Size(46, 29)
        Me.EndM1TabFO.TabIndex = 37
        Me.EndM1TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EndH1TabFO
        '
        Me.EndH1TabFO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EndH1TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndH1TabFO.Location = New System.Drawing.Point(239, 111)
        Me.EndH1TabFO.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.EndH1TabFO.Name = "EndH1TabFO"
        Me.EndH1TabFO.Size = New System.Drawing.Size(46, 29)
        Me.EndH1TabFO.TabIndex = 35
        Me.EndH1TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(286, 108)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 24)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = ":"
        '
        'StartM1TabFO
        '
        Me.StartM1TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartM1TabFO.Location = New System.Drawing.Point(107, 110)
        Me.StartM1TabFO.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.StartM1TabFO.Name = "StartM1TabFO"
        Me.StartM1TabFO.Size = New System.Drawing.Size(46, 29)
        Me.StartM1TabFO.TabIndex = 34
        Me.StartM1TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StartH1TabFO
        '
        Me.StartH1TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartH1TabFO.Location = New System.Drawing.Point(39, 110)
        Me.StartH1TabFO.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.StartH1TabFO.Name = "StartH1TabFO"
        Me.StartH1TabFO.Size = New System.Drawing.Size(46, 29)
        Me.StartH1TabFO.TabIndex = 32
        Me.StartH1TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(91, 108)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 24)
        Me.Label24.TabIndex = 33
        Me.Label24.Text = ":"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(230, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(128, 24)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Fascia 1 fine"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(32, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(143, 24)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Fascia 1 inizio"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndM0TabFO
        '
        Me.EndM0TabFO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EndM0TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndM0TabFO.Location = New System.Drawing.Point(301, 50)
        Me.EndM0TabFO.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.EndM0TabFO.Name = "EndM0TabFO"
        Me.EndM0TabFO.Size = New System.Drawing.Size(46, 29)
        Me.EndM0TabFO.TabIndex = 26
        Me.EndM0TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EndH0TabFO
        '
        Me.EndH0TabFO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EndH0TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndH0TabFO.Location = New System.Drawing.Point(239, 50)
        Me.EndH0TabFO.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.EndH0TabFO.Name = "EndH0TabFO"
        Me.EndH0TabFO.Size = New System.Drawing.Size(46, 29)
        Me.EndH0TabFO.TabIndex = 24
        Me.EndH0TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(286, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 24)
        Me.Label21.TabIndex = 25
        Me.Label21.Text = ":"
        '
        'StartM0TabFO
        '
        Me.StartM0TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartM0TabFO.Location = New System.Drawing.Point(107, 50)
        Me.StartM0TabFO.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.StartM0TabFO.Name = "StartM0TabFO"
        Me.StartM0TabFO.Size = New System.Drawing.Size(46, 29)
        Me.StartM0TabFO.TabIndex = 20
        Me.StartM0TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StartH0TabFO
        '
        Me.StartH0TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartH0TabFO.Location = New System.Drawing.Point(39, 49)
        Me.StartH0TabFO.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.StartH0TabFO.Name = "StartH0TabFO"
        Me.StartH0TabFO.Size = New System.Drawing.Size(46, 29)
        Me.StartH0TabFO.TabIndex = 18
        Me.StartH0TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(91, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 24)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = ":"
        '
        'DescTabFO
        '
        Me.DescTabFO.BackColor = System.Drawing.SystemColors.Window
        Me.DescTabFO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DescTabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescTabFO.Location = New System.Drawing.Point(381, 27)
        Me.DescTabFO.MaxLength = 32
        Me.DescTabFO.Multiline = True
        Me.DescTabFO.Name = "DescTabFO"
        Me.DescTabFO.Size = New System.Drawing.Size(317, 31)
        Me.DescTabFO.TabIndex = 7
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(269, 30)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(106, 18)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "&Descrizione"
        '
        'FasceOrarieDataGridView
        '
        Me.FasceOrarieDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FasceOrarieDataGridView.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FasceOrarieDataGridView.dataMaxRows = -1
        Me.FasceOrarieDataGridView.Location = New System.Drawing.Point(8, 342)
        Me.FasceOrarieDataGridView.Name = "FasceOrarieDataGridView"
        Me.FasceOrarieDataGridView.SelectionRowMode = System.Windows.Forms.DataGridViewSelectionMode.RowHeaderSelect
        Me.FasceOrarieDataGridView.Size = New System.Drawing.Size(1015, 340)
        Me.FasceOrarieDataGridView.TabIndex = 21
        '
        'Tab_Main
        '
        Me.Tab_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_Main.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.Tab_Main.Controls.Add(Me.TabServices)
        Me.Tab_Main.Controls.Add(Me.TabReader)
        Me.Tab_Main.Controls.Add(Me.Tab_Message)
        Me.Tab_Main.Controls.Add(Me.Tab_Outs)
        Me.Tab_Main.Controls.Add(Me.Tab_RangeTime)
        Me.Tab_Main.Controls.Add(Me.Tab_Calendar)
        Me.Tab_Main.Controls.Add(Me.Tab_Plant)
        Me.Tab_Main.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tab_Main.Location = New System.Drawing.Point(0, 0)
        Me.Tab_Main.Name = "Tab_Main"
        Me.Tab_Main.SelectedIndex = 0
        Me.Tab_Main.Size = New System.Drawing.Size(1037, 766)
        Me.Tab_Main.TabIndex = 0
        '
        'TabServices
        '
        Me.TabServices.BackColor = System.Drawing.SystemColors.GrayText
        Me.TabServices.Controls.Add(Me.GroupBox29)
        Me.TabServices.Controls.Add(Me.GroupBox23)
        Me.TabServices.Location = New System.Drawing.Point(4, 34)
        Me.TabServices.Name = "TabServices"
        Me.TabServices.Padding = New System.Windows.Forms.Padding(3)
        Me.TabServices.Size = New System.Drawing.Size(1029, 728)
        Me.TabServices.TabIndex = 7
        Me.TabServices.Text = "Servizi"
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Label41)
        Me.GroupBox29.Controls.Add(Me.DescServicesTxt)
        Me.GroupBox29.Controls.Add(Me.Label40)
        Me.GroupBox29.Controls.Add(Me.NameServicesTxt)
        Me.GroupBox29.Controls.Add(Me.ListBoxServices)
        Me.GroupBox29.Font = New System.Drawing.Font("Trebuchet MS", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox29.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox29.Location = New System.Drawing.Point(8, 102)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(1018, 620)
        Me.GroupBox29.TabIndex = 66
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = " &Gestione Servizi "
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Trebuchet MS", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label41.Location = New System.Drawing.Point(132, 275)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(143, 29)
        Me.Label41.TabIndex = 70
        Me.Label41.Text = "&Descrizione"
        '
        'DescServicesTxt
        '
        Me.DescServicesTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DescServicesTxt.Font = New System.Drawing.Font("Trebuchet MS", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescServicesTxt.Location = New System.Drawing.Point(137, 307)
        Me.DescServicesTxt.MaxLength = 50
        Me.DescServicesTxt.Multiline = True
        Me.DescServicesTxt.Name = "DescServicesTxt"
        Me.DescServicesTxt.Size = New System.Drawing.Size(362, 116)
        Me.DescServicesTxt.TabIndex = 69
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Trebuchet MS", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label40.Location = New System.Drawing.Point(132, 133)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(173, 29)
        Me.Label40.TabIndex = 68
        Me.Label40.Text = "&Nome servizio"
        '
        'NameServicesTxt
        '
        Me.NameServicesTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NameServicesTxt.Font = New System.Drawing.Font("Trebuchet MS", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameServicesTxt.Location = New System.Drawing.Point(137, 165)
        Me.NameServicesTxt.MaxLength = 16
        Me.NameServicesTxt.Name = "NameServicesTxt"
        Me.NameServicesTxt.Size = New System.Drawing.Size(362, 35)
        Me.NameServicesTxt.TabIndex = 67
        '
        'ListBoxServices
        '
        Me.ListBoxServices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxServices.Font = New System.Drawing.Font("Trebuchet MS", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxServices.FormattingEnabled = True
        Me.ListBoxServices.HorizontalScrollbar = True
        Me.ListBoxServices.ItemHeight = 29
        Me.ListBoxServices.Location = New System.Drawing.Point(604, 51)
        Me.ListBoxServices.Name = "ListBoxServices"
        Me.ListBoxServices.Size = New System.Drawing.Size(304, 495)
        Me.ListBoxServices.TabIndex = 66
        '
        'GroupBox23
        '
        Me.GroupBox23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox23.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox23.Controls.Add(Me.ServicesSearch)
        Me.GroupBox23.Controls.Add(Me.ServicesClose)
        Me.GroupBox23.Controls.Add(Me.ServicesTrash)
        Me.GroupBox23.Controls.Add(Me.ServicesSave)
        Me.GroupBox23.Controls.Add(Me.ServicesRemove)
        Me.GroupBox23.Controls.Add(Me.ServicesEdit)
        Me.GroupBox23.Controls.Add(Me.ServicesNew)
        Me.GroupBox23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox23.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox23.MinimumSize = New System.Drawing.Size(200, 84)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(1037, 84)
        Me.GroupBox23.TabIndex = 60
        Me.GroupBox23.TabStop = False
        '
        'ServicesSearch
        '
        Me.ServicesSearch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ServicesSearch.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ServicesSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ServicesSearch.Enabled = False
        Me.ServicesSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ServicesSearch.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServicesSearch.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ServicesSearch.Location = New System.Drawing.Point(879, 15)
        Me.ServicesSearch.Name = "ServicesSearch"
        Me.ServicesSearch.Size = New System.Drawing.Size(66, 60)
        Me.ServicesSearch.TabIndex = 61
        Me.ServicesSearch.Text = "&Ricerca"
        Me.ServicesSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ServicesSearch.UseVisualStyleBackColor = False
        Me.ServicesSearch.Visible = False
        '
        'ServicesClose
        '
        Me.ServicesClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ServicesClose.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ServicesClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ServicesClose.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServicesClose.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ServicesClose.Image = My.Resources.Resources.close_32
        Me.ServicesClose.Location = New System.Drawing.Point(965, 15)
        Me.ServicesClose.Name = "ServicesClose"
        Me.ServicesClose.Size = New System.Drawing.Size(66, 60)
        Me.ServicesClose.TabIndex = 60
        Me.ServicesClose.Text = "&Chiudi"
        Me.ServicesClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ServicesClose.UseVisualStyleBackColor = False
        '
        'ServicesTrash
        '
        Me.ServicesTrash.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ServicesTrash.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ServicesTrash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ServicesTrash.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ServicesTrash.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServicesTrash.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ServicesTrash.Image = My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
        Me.ServicesTrash.Location = New System.Drawing.Point(298, 15)
        Me.ServicesTrash.Name = "ServicesTrash"
        Me.ServicesTrash.Size = New System.Drawing.Size(66, 60)
        Me.ServicesTrash.TabIndex = 59
        Me.ServicesTrash.Text = "&Annulla"
        Me.ServicesTrash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ServicesTrash.UseVisualStyleBackColor = False
        '
        'ServicesSave
        '
        Me.ServicesSave.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ServicesSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ServicesSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServicesSave.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ServicesSave.Image = My.Resources.Resources.SaveData
        Me.ServicesSave.Location = New System.Drawing.Point(226, 15)
        Me.ServicesSave.Name = "ServicesSave"
        Me.ServicesSave.Size = New System.Drawing.Size(66, 60)
        Me.ServicesSave.TabIndex = 58
        Me.ServicesSave.Text = "&Salva"
        Me.ServicesSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ServicesSave.UseVisualStyleBackColor = False
        '
        'ServicesRemove
        '
        Me.ServicesRemove.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ServicesRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ServicesRemove.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServicesRemove.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ServicesRemove.Image = My.Resources.Resources.RemoveData
        Me.ServicesRemove.Location = New System.Drawing.Point(154, 15)
        Me.ServicesRemove.Name = "ServicesRemove"
        Me.ServicesRemove.Size = New System.Drawing.Size(66, 60)
        Me.ServicesRemove.TabIndex = 57
        Me.ServicesRemove.Text = "&Rimuovi"
        Me.ServicesRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ServicesRemove.UseVisualStyleBackColor = False
        '
        'ServicesEdit
        '
        Me.ServicesEdit.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ServicesEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ServicesEdit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServicesEdit.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ServicesEdit.Image = My.Resources.Resources.EditData
        Me.ServicesEdit.Location = New System.Drawing.Point(78, 15)
        Me.ServicesEdit.Name = "ServicesEdit"
        Me.ServicesEdit.Size = New System.Drawing.Size(70, 60)
        Me.ServicesEdit.TabIndex = 56
        Me.ServicesEdit.Text = "&Modifica"
        Me.ServicesEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ServicesEdit.UseVisualStyleBackColor = False
        '
        'ServicesNew
        '
        Me.ServicesNew.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ServicesNew.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ServicesNew.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServicesNew.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ServicesNew.Image = My.Resources.Resources.NewData
        Me.ServicesNew.Location = New System.Drawing.Point(6, 15)
        Me.ServicesNew.Name = "ServicesNew"
        Me.ServicesNew.Size = New System.Drawing.Size(66, 60)
        Me.ServicesNew.TabIndex = 55
        Me.ServicesNew.Text = "&Nuovo"
        Me.ServicesNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ServicesNew.UseVisualStyleBackColor = False
        '
        'TabReader
        '
        Me.TabReader.BackColor = System.Drawing.SystemColors.GrayText
        Me.TabReader.Controls.Add(Me.GroupReader)
        Me.TabReader.Controls.Add(Me.GestioneServizi)
        Me.TabReader.Location = New System.Drawing.Point(4, 34)
        Me.TabReader.Name = "TabReader"
        Me.TabReader.Padding = New System.Windows.Forms.Padding(3)
        Me.TabReader.Size = New System.Drawing.Size(1029, 728)
        Me.TabReader.TabIndex = 6
        Me.TabReader.Text = "Lettori"
        '
        'GroupReader
        '
        Me.GroupReader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupReader.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupReader.Controls.Add(Me.ReaderSearch)
        Me.GroupReader.Controls.Add(Me.ReaderPrint)
        Me.GroupReader.Controls.Add(Me.ReaderClose)
        Me.GroupReader.Controls.Add(Me.ReaderTrash)
        Me.GroupReader.Controls.Add(Me.ReaderSave)
        Me.GroupReader.Controls.Add(Me.ReaderRemove)
        Me.GroupReader.Controls.Add(Me.ReaderEdit)
        Me.GroupReader.Controls.Add(Me.ReaderNew)
        Me.GroupReader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupReader.Location = New System.Drawing.Point(3, 0)
        Me.GroupReader.MinimumSize = New System.Drawing.Size(1023, 84)
        Me.GroupReader.Name = "GroupReader"
        Me.GroupReader.Size = New System.Drawing.Size(1023, 84)
        Me.GroupReader.TabIndex = 58
        Me.GroupReader.TabStop = False
        '
        'ReaderSearch
        '
        Me.ReaderSearch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ReaderSearch.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ReaderSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ReaderSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ReaderSearch.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReaderSearch.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ReaderSearch.Image = My.Resources.Resources.Search2_32
        Me.ReaderSearch.Location = New System.Drawing.Point(807, 15)
        Me.ReaderSearch.Name = "ReaderSearch"
        Me.ReaderSearch.Size = New System.Drawing.Size(66, 60)
        Me.ReaderSearch.TabIndex = 62
        Me.ReaderSearch.Text = "&Ricerca"
        Me.ReaderSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ReaderSearch.UseVisualStyleBackColor = False
        '
        'ReaderPrint
        '
        Me.ReaderPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReaderPrint.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ReaderPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ReaderPrint.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReaderPrint.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ReaderPrint.Image = My.Resources.Resources.Print_32
        Me.ReaderPrint.Location = New System.Drawing.Point(879, 15)
        Me.ReaderPrint.Name = "ReaderPrint"
        Me.ReaderPrint.Size = New System.Drawing.Size(66, 60)
        Me.ReaderPrint.TabIndex = 61
        Me.ReaderPrint.Text = "&Stampa"
        Me.ReaderPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ReaderPrint.UseVisualStyleBackColor = False
        '
        'ReaderClose
        '
        Me.ReaderClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReaderClose.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ReaderClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ReaderClose.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReaderClose.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ReaderClose.Image = My.Resources.Resources.close_32
        Me.ReaderClose.Location = New System.Drawing.Point(951, 15)
        Me.ReaderClose.Name = "ReaderClose"
        Me.ReaderClose.Size = New System.Drawing.Size(66, 60)
        Me.ReaderClose.TabIndex = 60
        Me.ReaderClose.Text = "&Chiudi"
        Me.ReaderClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ReaderClose.UseVisualStyleBackColor = False
        '
        'ReaderTrash
        '
        Me.ReaderTrash.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ReaderTrash.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ReaderTrash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ReaderTrash.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ReaderTrash.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReaderTrash.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ReaderTrash.Image = My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
        Me.ReaderTrash.Location = New System.Drawing.Point(298, 15)
        Me.ReaderTrash.Name = "ReaderTrash"
        Me.ReaderTrash.Size = New System.Drawing.Size(66, 60)
        Me.ReaderTrash.TabIndex = 59
        Me.ReaderTrash.Text = "&Annulla"
        Me.ReaderTrash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ReaderTrash.UseVisualStyleBackColor = False
        '
        'ReaderSave
        '
        Me.ReaderSave.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ReaderSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ReaderSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReaderSave.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ReaderSave.Image = My.Resources.Resources.SaveData
        Me.ReaderSave.Location = New System.Drawing.Point(226, 15)
        Me.ReaderSave.Name = "ReaderSave"
        Me.ReaderSave.Size = New System.Drawing.Size(66, 60)
        Me.ReaderSave.TabIndex = 58
        Me.ReaderSave.Text = "&Salva"
        Me.ReaderSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ReaderSave.UseVisualStyleBackColor = False
        '
        'ReaderRemove
        '
        Me.ReaderRemove.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ReaderRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ReaderRemove.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReaderRemove.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ReaderRemove.Image = My.Resources.Resources.RemoveData
        Me.ReaderRemove.Location = New System.Drawing.Point(154, 15)
        Me.ReaderRemove.Name = "ReaderRemove"
        Me.ReaderRemove.Size = New System.Drawing.Size(66, 60)
        Me.ReaderRemove.TabIndex = 57
        Me.ReaderRemove.Text = "&Rimuovi"
        Me.ReaderRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ReaderRemove.UseVisualStyleBackColor = False
        '
        'ReaderEdit
        '
        Me.ReaderEdit.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ReaderEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ReaderEdit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReaderEdit.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ReaderEdit.Image = My.Resources.Resources.EditData
        Me.ReaderEdit.Location = New System.Drawing.Point(78, 15)
        Me.ReaderEdit.Name = "ReaderEdit"
        Me.ReaderEdit.Size = New System.Drawing.Size(70, 60)
        Me.ReaderEdit.TabIndex = 56
        Me.ReaderEdit.Text = "&Modifica"
        Me.ReaderEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ReaderEdit.UseVisualStyleBackColor = False
        '
        'ReaderNew
        '
        Me.ReaderNew.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ReaderNew.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ReaderNew.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReaderNew.ForeColor = System.Drawing.SystemColors.InfoText
        Me.ReaderNew.Image = My.Resources.Resources.NewData
        Me.ReaderNew.Location = New System.Drawing.Point(6, 15)
        Me.ReaderNew.Name = "ReaderNew"
        Me.ReaderNew.Size = New System.Drawing.Size(66, 60)
        Me.ReaderNew.TabIndex = 55
        Me.ReaderNew.Text = "&Nuovo"
        Me.ReaderNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ReaderNew.UseVisualStyleBackColor = False
        '
        'GestioneServizi
        '
        Me.GestioneServizi.BackColor = System.Drawing.SystemColors.GrayText
        Me.GestioneServizi.Controls.Add(Me.GroupBox32)
        Me.GestioneServizi.Controls.Add(Me.IdReaderTxt)
        Me.GestioneServizi.Controls.Add(Me.Panel3)
        Me.GestioneServizi.Controls.Add(Me.GroupBox33)
        Me.GestioneServizi.Controls.Add(Me.Label39)
        Me.GestioneServizi.Controls.Add(Me.Label38)
        Me.GestioneServizi.Controls.Add(Me.Label16)
        Me.GestioneServizi.Controls.Add(Me.DescReaderTxt)
        Me.GestioneServizi.Controls.Add(Me.Label15)
        Me.GestioneServizi.Controls.Add(Me.NameReaderTxt)
        Me.GestioneServizi.Font = New System.Drawing.Font("Trebuchet MS", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GestioneServizi.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GestioneServizi.Location = New System.Drawing.Point(8, 102)
        Me.GestioneServizi.Name = "GestioneServizi"
        Me.GestioneServizi.Size = New System.Drawing.Size(1018, 620)
        Me.GestioneServizi.TabIndex = 0
        Me.GestioneServizi.TabStop = False
        Me.GestioneServizi.Text = " &Gestione Lettori "
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.ReaderListBox)
        Me.GroupBox32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox32.Location = New System.Drawing.Point(595, 253)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(327, 309)
        Me.GroupBox32.TabIndex = 75
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = " &Elenco lettori "
        '
        'ReaderListBox
        '
        Me.ReaderListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReaderListBox.FormattingEnabled = True
        Me.ReaderListBox.HorizontalScrollbar = True
        Me.ReaderListBox.ItemHeight = 29
        Me.ReaderListBox.Location = New System.Drawing.Point(13, 55)
        Me.ReaderListBox.Name = "ReaderListBox"
        Me.ReaderListBox.Size = New System.Drawing.Size(300, 234)
        Me.ReaderListBox.TabIndex = 52
        '
        'IdReaderTxt
        '
        Me.IdReaderTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IdReaderTxt.HideSelection = False
        Me.IdReaderTxt.Location = New System.Drawing.Point(136, 329)
        Me.IdReaderTxt.Mask = "00000"
        Me.IdReaderTxt.Name = "IdReaderTxt"
        Me.IdReaderTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IdReaderTxt.Size = New System.Drawing.Size(364, 35)
        Me.IdReaderTxt.TabIndex = 74
        Me.IdReaderTxt.Text = "00000"
        Me.IdReaderTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.ComboServiceReader)
        Me.Panel3.Location = New System.Drawing.Point(136, 203)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(365, 40)
        Me.Panel3.TabIndex = 73
        '
        'ComboServiceReader
        '
        Me.ComboServiceReader.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboServiceReader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboServiceReader.FormattingEnabled = True
        Me.ComboServiceReader.Location = New System.Drawing.Point(0, 0)
        Me.ComboServiceReader.Name = "ComboServiceReader"
        Me.ComboServiceReader.Size = New System.Drawing.Size(363, 37)
        Me.ComboServiceReader.TabIndex = 58
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.EditDisplayTxt)
        Me.GroupBox33.Controls.Add(Me.Panel2)
        Me.GroupBox33.Controls.Add(Me.ViewDisplayTxt)
        Me.GroupBox33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox33.Location = New System.Drawing.Point(595, 51)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(327, 171)
        Me.GroupBox33.TabIndex = 72
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = " &Display lettore "
        '
        'EditDisplayTxt
        '
        Me.EditDisplayTxt.AutoSize = True
        Me.EditDisplayTxt.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditDisplayTxt.Location = New System.Drawing.Point(83, 42)
        Me.EditDisplayTxt.Name = "EditDisplayTxt"
        Me.EditDisplayTxt.Size = New System.Drawing.Size(103, 28)
        Me.EditDisplayTxt.TabIndex = 67
        Me.EditDisplayTxt.TabStop = True
        Me.EditDisplayTxt.Text = "Modifica"
        Me.EditDisplayTxt.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(6, 76)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(314, 88)
        Me.Panel2.TabIndex = 62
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
        'TxtRow1
        '
        Me.TxtRow1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRow1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRow1.Location = New System.Drawing.Point(8, 6)
        Me.TxtRow1.MaxLength = 16
        Me.TxtRow1.Name = "TxtRow1"
        Me.TxtRow1.Size = New System.Drawing.Size(285, 29)
        Me.TxtRow1.TabIndex = 0
        '
        'TxtRow2
        '
        Me.TxtRow2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRow2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRow2.Location = New System.Drawing.Point(8, 41)
        Me.TxtRow2.MaxLength = 16
        Me.TxtRow2.Name = "TxtRow2"
        Me.TxtRow2.Size = New System.Drawing.Size(285, 29)
        Me.TxtRow2.TabIndex = 1
        '
        'ViewDisplayTxt
        '
        Me.ViewDisplayTxt.AutoSize = True
        Me.ViewDisplayTxt.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewDisplayTxt.Location = New System.Drawing.Point(192, 42)
        Me.ViewDisplayTxt.Name = "ViewDisplayTxt"
        Me.ViewDisplayTxt.Size = New System.Drawing.Size(117, 28)
        Me.ViewDisplayTxt.TabIndex = 68
        Me.ViewDisplayTxt.TabStop = True
        Me.ViewDisplayTxt.Text = "Visualizza"
        Me.ViewDisplayTxt.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label39.Location = New System.Drawing.Point(131, 297)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(164, 29)
        Me.Label39.TabIndex = 57
        Me.Label39.Text = "&Identificativo"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label38.Location = New System.Drawing.Point(134, 171)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(325, 29)
        Me.Label38.TabIndex = 55
        Me.Label38.Text = "&Mappa il lettore sul servizio"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(134, 414)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(143, 29)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "&Descrizione"
        '
        'DescReaderTxt
        '
        Me.DescReaderTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DescReaderTxt.Location = New System.Drawing.Point(139, 446)
        Me.DescReaderTxt.MaxLength = 50
        Me.DescReaderTxt.Multiline = True
        Me.DescReaderTxt.Name = "DescReaderTxt"
        Me.DescReaderTxt.Size = New System.Drawing.Size(362, 116)
        Me.DescReaderTxt.TabIndex = 51
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(134, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(164, 29)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "&Nome lettore"
        '
        'NameReaderTxt
        '
        Me.NameReaderTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NameReaderTxt.Enabled = False
        Me.NameReaderTxt.Location = New System.Drawing.Point(139, 83)
        Me.NameReaderTxt.MaxLength = 16
        Me.NameReaderTxt.Name = "NameReaderTxt"
        Me.NameReaderTxt.Size = New System.Drawing.Size(362, 35)
        Me.NameReaderTxt.TabIndex = 48
        '
        'OnlySetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1037, 791)
        Me.Controls.Add(Me.stripMenuDOwn)
        Me.Controls.Add(Me.Tab_Main)
        Me.Icon = My.Resources.Resources.Folder_actions_setup
        Me.MinimumSize = New System.Drawing.Size(1045, 825)
        Me.Name = "OnlySetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup"
        Me.Tab_Plant.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Tab_Outs.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.PanelSelOut2.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.PanelSelOut1.ResumeLayout(False)
        Me.Tab_Message.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.ReaderMenu.ResumeLayout(False)
        Me.ReaderMenu.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Tab_Calendar.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        CType(Me.RTimeAss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GReaderList.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.Tab_RangeTime.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupRadio.ResumeLayout(False)
        Me.GroupRadio.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.EndM1TabFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndH1TabFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartM1TabFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartH1TabFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndM0TabFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndH0TabFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartM0TabFO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartH0TabFO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Main.ResumeLayout(False)
        Me.TabServices.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.TabReader.ResumeLayout(False)
        Me.GroupReader.ResumeLayout(False)
        Me.GestioneServizi.ResumeLayout(False)
        Me.GestioneServizi.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
