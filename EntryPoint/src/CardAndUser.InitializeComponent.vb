Partial Class CardAndUser
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CardAndUser))
        Me.MainTab = New System.Windows.Forms.TabControl
        Me.TabUsers = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.maritalStatus = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.occupation = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.qualification = New System.Windows.Forms.TextBox
        Me.NewCardUser = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cellText = New System.Windows.Forms.TextBox
        Me.telText = New System.Windows.Forms.TextBox
        Me.postaText = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.User_List = New ObjectGraphic.DataView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.PP = New System.Windows.Forms.CheckBox
        Me.Mailing = New System.Windows.Forms.CheckBox
        Me.ToolStripImage = New System.Windows.Forms.ToolStrip
        Me.UploadImage = New System.Windows.Forms.ToolStripButton
        Me.RemoveImage = New System.Windows.Forms.ToolStripButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Privacy = New System.Windows.Forms.CheckBox
        Me.UserImage = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cf = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.oldText = New System.Windows.Forms.TextBox
        Me.birthday = New System.Windows.Forms.MaskedTextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cap = New System.Windows.Forms.TextBox
        Me.province = New System.Windows.Forms.TextBox
        Me.city = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.birthplace = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Woman = New System.Windows.Forms.RadioButton
        Me.Man = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.indirizzoText = New System.Windows.Forms.TextBox
        Me.surname = New System.Windows.Forms.TextBox
        Me.namee = New System.Windows.Forms.TextBox
        Me.ToolStripUser = New System.Windows.Forms.ToolStrip
        Me.NewUser = New System.Windows.Forms.ToolStripButton
        Me.EditUser = New System.Windows.Forms.ToolStripButton
        Me.RemoveUser = New System.Windows.Forms.ToolStripButton
        Me.SaveUser = New System.Windows.Forms.ToolStripButton
        Me.TrashUser = New System.Windows.Forms.ToolStripButton
        Me.UserSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.SearchUser = New System.Windows.Forms.ToolStripButton
        Me.ReportUser = New System.Windows.Forms.ToolStripButton
        Me.TabCard = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Card_List = New ObjectGraphic.DataView
        Me.GP1TabCard = New System.Windows.Forms.GroupBox
        Me.TextUser = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.stopValidCard = New System.Windows.Forms.DateTimePicker
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.dateCreditDay = New System.Windows.Forms.DateTimePicker
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.dateWM = New System.Windows.Forms.DateTimePicker
        Me.startValidCard = New System.Windows.Forms.DateTimePicker
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.AddCalendars = New System.Windows.Forms.Button
        Me.AllCalendar = New ObjectGraphic.DataView
        Me.SelectCalendar = New ObjectGraphic.DataView
        Me.RemoveCalendar = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.AddCalendar = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.IdCard = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.CardWMessageTxt = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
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
        Me.CardSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.LogCard = New System.Windows.Forms.ToolStripButton
        Me.OneDayCard = New System.Windows.Forms.ToolStripButton
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.cardTextStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.jProgressStatus = New System.Windows.Forms.ToolStripProgressBar
        Me.timeRfid = New System.Windows.Forms.Timer(Me.components)
        Me.timeProgress = New System.Windows.Forms.Timer(Me.components)
        Me.timeReadCard = New System.Windows.Forms.Timer(Me.components)
        Me.FileDialogImage = New System.Windows.Forms.OpenFileDialog
        Me.MainTab.SuspendLayout()
        Me.TabUsers.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.User_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStripImage.SuspendLayout()
        CType(Me.UserImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStripUser.SuspendLayout()
        Me.TabCard.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.Card_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP1TabCard.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.AllCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CardToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTab
        '
        Me.MainTab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.MainTab.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.MainTab.Controls.Add(Me.TabUsers)
        Me.MainTab.Controls.Add(Me.TabCard)
        Me.MainTab.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTab.ImageList = Me.ImageList
        Me.MainTab.Location = New System.Drawing.Point(12, 12)
        Me.MainTab.Name = "MainTab"
        Me.MainTab.SelectedIndex = 0
        Me.MainTab.Size = New System.Drawing.Size(926, 643)
        Me.MainTab.TabIndex = 0
        '
        'TabUsers
        '
        Me.TabUsers.BackColor = System.Drawing.Color.AntiqueWhite
        Me.TabUsers.Controls.Add(Me.Panel3)
        Me.TabUsers.Controls.Add(Me.GroupBox5)
        Me.TabUsers.Controls.Add(Me.GroupBox3)
        Me.TabUsers.Controls.Add(Me.GroupBox2)
        Me.TabUsers.Controls.Add(Me.GroupBox1)
        Me.TabUsers.Controls.Add(Me.ToolStripUser)
        Me.TabUsers.ImageIndex = 1
        Me.TabUsers.Location = New System.Drawing.Point(4, 34)
        Me.TabUsers.Name = "TabUsers"
        Me.TabUsers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabUsers.Size = New System.Drawing.Size(918, 605)
        Me.TabUsers.TabIndex = 0
        Me.TabUsers.Text = "Dati utente"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(694, 422)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(215, 2)
        Me.Panel3.TabIndex = 90
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.maritalStatus)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.occupation)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.qualification)
        Me.GroupBox5.Controls.Add(Me.NewCardUser)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.cellText)
        Me.GroupBox5.Controls.Add(Me.telText)
        Me.GroupBox5.Controls.Add(Me.postaText)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 310)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(682, 196)
        Me.GroupBox5.TabIndex = 93
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " Dati di riferimento "
        '
        'Label25
        '
        Me.Label25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label25.Location = New System.Drawing.Point(476, 27)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(99, 20)
        Me.Label25.TabIndex = 82
        Me.Label25.Text = "&Stato civile"
        '
        'maritalStatus
        '
        Me.maritalStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.maritalStatus.Location = New System.Drawing.Point(476, 50)
        Me.maritalStatus.Name = "maritalStatus"
        Me.maritalStatus.Size = New System.Drawing.Size(200, 26)
        Me.maritalStatus.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(247, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 20)
        Me.Label24.TabIndex = 80
        Me.Label24.Text = "&Professione"
        '
        'occupation
        '
        Me.occupation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.occupation.Location = New System.Drawing.Point(246, 50)
        Me.occupation.Name = "occupation"
        Me.occupation.Size = New System.Drawing.Size(200, 26)
        Me.occupation.TabIndex = 10
        '
        'Label23
        '
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(6, 27)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(145, 20)
        Me.Label23.TabIndex = 78
        Me.Label23.Text = "Titolo di studio"
        '
        'qualification
        '
        Me.qualification.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qualification.Location = New System.Drawing.Point(5, 50)
        Me.qualification.Name = "qualification"
        Me.qualification.Size = New System.Drawing.Size(200, 26)
        Me.qualification.TabIndex = 9
        '
        'NewCardUser
        '
        Me.NewCardUser.BackgroundImage = My.Resources.Resources.Next_32
        Me.NewCardUser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.NewCardUser.Image = My.Resources.Resources.credit_cards_32
        Me.NewCardUser.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NewCardUser.Location = New System.Drawing.Point(541, 136)
        Me.NewCardUser.Name = "NewCardUser"
        Me.NewCardUser.Size = New System.Drawing.Size(135, 38)
        Me.NewCardUser.TabIndex = 78
        Me.NewCardUser.Text = "Card"
        Me.NewCardUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NewCardUser.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(247, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(167, 20)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "Cellulare"
        '
        'Label12
        '
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(6, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(167, 20)
        Me.Label12.TabIndex = 75
        Me.Label12.Text = "Telefono"
        '
        'cellText
        '
        Me.cellText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cellText.Location = New System.Drawing.Point(246, 104)
        Me.cellText.Name = "cellText"
        Me.cellText.Size = New System.Drawing.Size(200, 26)
        Me.cellText.TabIndex = 13
        '
        'telText
        '
        Me.telText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.telText.Location = New System.Drawing.Point(5, 104)
        Me.telText.Name = "telText"
        Me.telText.Size = New System.Drawing.Size(200, 26)
        Me.telText.TabIndex = 12
        '
        'postaText
        '
        Me.postaText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.postaText.Location = New System.Drawing.Point(476, 104)
        Me.postaText.Name = "postaText"
        Me.postaText.Size = New System.Drawing.Size(200, 26)
        Me.postaText.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(476, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(167, 20)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "Email"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.User_List)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 512)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(906, 87)
        Me.GroupBox3.TabIndex = 92
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Lista utenti "
        '
        'User_List
        '
        Me.User_List.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.User_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.User_List.Location = New System.Drawing.Point(5, 25)
        Me.User_List.Name = "User_List"
        Me.User_List.Size = New System.Drawing.Size(893, 56)
        Me.User_List.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.PP)
        Me.GroupBox2.Controls.Add(Me.Mailing)
        Me.GroupBox2.Controls.Add(Me.ToolStripImage)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Privacy)
        Me.GroupBox2.Controls.Add(Me.UserImage)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cf)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(694, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(218, 418)
        Me.GroupBox2.TabIndex = 82
        Me.GroupBox2.TabStop = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(182, 256)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox4.TabIndex = 90
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'PP
        '
        Me.PP.AutoSize = True
        Me.PP.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PP.Location = New System.Drawing.Point(6, 389)
        Me.PP.Name = "PP"
        Me.PP.Size = New System.Drawing.Size(192, 24)
        Me.PP.TabIndex = 74
        Me.PP.Text = "Autorizzazione genitori"
        Me.PP.UseVisualStyleBackColor = True
        '
        'Mailing
        '
        Me.Mailing.AutoSize = True
        Me.Mailing.Location = New System.Drawing.Point(6, 366)
        Me.Mailing.Name = "Mailing"
        Me.Mailing.Size = New System.Drawing.Size(191, 26)
        Me.Mailing.TabIndex = 74
        Me.Mailing.Text = "Consenso alla mailing"
        Me.Mailing.UseVisualStyleBackColor = True
        '
        'ToolStripImage
        '
        Me.ToolStripImage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStripImage.AutoSize = False
        Me.ToolStripImage.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ToolStripImage.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripImage.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripImage.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UploadImage, Me.RemoveImage})
        Me.ToolStripImage.Location = New System.Drawing.Point(3, 276)
        Me.ToolStripImage.Name = "ToolStripImage"
        Me.ToolStripImage.Size = New System.Drawing.Size(215, 60)
        Me.ToolStripImage.TabIndex = 2
        Me.ToolStripImage.Text = "ToolStrip2"
        '
        'UploadImage
        '
        Me.UploadImage.BackColor = System.Drawing.Color.Transparent
        Me.UploadImage.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UploadImage.Image = My.Resources.Resources.Database_upload_32x32
        Me.UploadImage.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.UploadImage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UploadImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UploadImage.Name = "UploadImage"
        Me.UploadImage.Size = New System.Drawing.Size(82, 57)
        Me.UploadImage.Text = "&Carica Foto"
        Me.UploadImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RemoveImage
        '
        Me.RemoveImage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.RemoveImage.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveImage.Image = My.Resources.Resources.RemoveData
        Me.RemoveImage.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RemoveImage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveImage.Name = "RemoveImage"
        Me.RemoveImage.Size = New System.Drawing.Size(88, 57)
        Me.RemoveImage.Text = "&Elimina Foto"
        Me.RemoveImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(1, 274)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(215, 2)
        Me.Panel2.TabIndex = 89
        '
        'Privacy
        '
        Me.Privacy.AutoSize = True
        Me.Privacy.Location = New System.Drawing.Point(6, 343)
        Me.Privacy.Name = "Privacy"
        Me.Privacy.Size = New System.Drawing.Size(191, 26)
        Me.Privacy.TabIndex = 73
        Me.Privacy.Text = "Consenso alla privacy"
        Me.Privacy.UseVisualStyleBackColor = True
        '
        'UserImage
        '
        Me.UserImage.Image = My.Resources.Resources.anonimous
        Me.UserImage.Location = New System.Drawing.Point(10, 16)
        Me.UserImage.Name = "UserImage"
        Me.UserImage.Size = New System.Drawing.Size(200, 200)
        Me.UserImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UserImage.TabIndex = 72
        Me.UserImage.TabStop = False
        '
        'Label1
        '
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(6, 251)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 20)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "&Blocco CF"
        '
        'cf
        '
        Me.cf.BackColor = System.Drawing.SystemColors.Window
        Me.cf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cf.Location = New System.Drawing.Point(10, 222)
        Me.cf.MaxLength = 16
        Me.cf.Name = "cf"
        Me.cf.Size = New System.Drawing.Size(200, 26)
        Me.cf.TabIndex = 64
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.AntiqueWhite
        Me.GroupBox1.Controls.Add(Me.oldText)
        Me.GroupBox1.Controls.Add(Me.birthday)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.cap)
        Me.GroupBox1.Controls.Add(Me.province)
        Me.GroupBox1.Controls.Add(Me.city)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.birthplace)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.indirizzoText)
        Me.GroupBox1.Controls.Add(Me.surname)
        Me.GroupBox1.Controls.Add(Me.namee)
        Me.GroupBox1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(682, 215)
        Me.GroupBox1.TabIndex = 91
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Dati anagrafici "
        '
        'oldText
        '
        Me.oldText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.oldText.Location = New System.Drawing.Point(476, 116)
        Me.oldText.Name = "oldText"
        Me.oldText.ReadOnly = True
        Me.oldText.Size = New System.Drawing.Size(200, 26)
        Me.oldText.TabIndex = 95
        '
        'birthday
        '
        Me.birthday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.birthday.Location = New System.Drawing.Point(246, 115)
        ' Sotto Mono il testo della data vuota porta il carattere di prompt: con lo spazio birthday_TextChanged la vede incompleta.
        Me.birthday.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.birthday.Mask = "00/00/0000"
        Me.birthday.Name = "birthday"
        Me.birthday.Size = New System.Drawing.Size(200, 26)
        Me.birthday.TabIndex = 4
        Me.birthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.birthday.ValidatingType = GetType(Date)
        '
        'Label22
        '
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(577, 151)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 20)
        Me.Label22.TabIndex = 94
        Me.Label22.Text = "&CAP"
        '
        'Label21
        '
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(476, 151)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 20)
        Me.Label21.TabIndex = 93
        Me.Label21.Text = "&Prov."
        '
        'Label20
        '
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(247, 151)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(199, 20)
        Me.Label20.TabIndex = 92
        Me.Label20.Text = "&Luogo di residenza"
        '
        'cap
        '
        Me.cap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cap.Location = New System.Drawing.Point(577, 174)
        Me.cap.Name = "cap"
        Me.cap.ReadOnly = True
        Me.cap.Size = New System.Drawing.Size(99, 26)
        Me.cap.TabIndex = 8
        '
        'province
        '
        Me.province.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.province.Location = New System.Drawing.Point(476, 174)
        Me.province.Name = "province"
        Me.province.ReadOnly = True
        Me.province.Size = New System.Drawing.Size(95, 26)
        Me.province.TabIndex = 7
        '
        'city
        '
        Me.city.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.city.Location = New System.Drawing.Point(246, 174)
        Me.city.Name = "city"
        Me.city.Size = New System.Drawing.Size(200, 26)
        Me.city.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(476, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 20)
        Me.Label17.TabIndex = 88
        Me.Label17.Text = "Età"
        '
        'Label8
        '
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(247, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(145, 20)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "&Data di nascita"
        '
        'Label6
        '
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(6, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(145, 20)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "&Luogo di nascita"
        '
        'birthplace
        '
        Me.birthplace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.birthplace.Location = New System.Drawing.Point(5, 115)
        Me.birthplace.Name = "birthplace"
        Me.birthplace.Size = New System.Drawing.Size(200, 26)
        Me.birthplace.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(476, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 20)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "&Sesso"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Woman)
        Me.Panel1.Controls.Add(Me.Man)
        Me.Panel1.Location = New System.Drawing.Point(476, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 26)
        Me.Panel1.TabIndex = 2
        '
        'Woman
        '
        Me.Woman.AutoSize = True
        Me.Woman.BackColor = System.Drawing.SystemColors.Control
        Me.Woman.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Woman.Location = New System.Drawing.Point(126, 1)
        Me.Woman.Name = "Woman"
        Me.Woman.Size = New System.Drawing.Size(73, 20)
        Me.Woman.TabIndex = 82
        Me.Woman.Text = "Femmina"
        Me.Woman.UseVisualStyleBackColor = True
        '
        'Man
        '
        Me.Man.AutoSize = True
        Me.Man.BackColor = System.Drawing.SystemColors.Control
        Me.Man.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Man.Location = New System.Drawing.Point(3, 1)
        Me.Man.Name = "Man"
        Me.Man.Size = New System.Drawing.Size(69, 20)
        Me.Man.TabIndex = 81
        Me.Man.Text = "Maschio"
        Me.Man.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(6, 34)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(109, 20)
        Me.Label14.TabIndex = 74
        Me.Label14.Text = "&Cognome"
        '
        'Label9
        '
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(6, 151)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(199, 20)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "&Indirizzo di residenza"
        '
        'Label13
        '
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(247, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(99, 20)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "&Nome"
        '
        'indirizzoText
        '
        Me.indirizzoText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.indirizzoText.Location = New System.Drawing.Point(5, 174)
        Me.indirizzoText.Name = "indirizzoText"
        Me.indirizzoText.Size = New System.Drawing.Size(200, 26)
        Me.indirizzoText.TabIndex = 5
        '
        'surname
        '
        Me.surname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.surname.Location = New System.Drawing.Point(5, 57)
        Me.surname.MaxLength = 20
        Me.surname.Name = "surname"
        Me.surname.Size = New System.Drawing.Size(200, 26)
        Me.surname.TabIndex = 0
        '
        'namee
        '
        Me.namee.BackColor = System.Drawing.SystemColors.Window
        Me.namee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.namee.Location = New System.Drawing.Point(246, 57)
        Me.namee.MaxLength = 20
        Me.namee.Name = "namee"
        Me.namee.Size = New System.Drawing.Size(200, 26)
        Me.namee.TabIndex = 1
        '
        'ToolStripUser
        '
        Me.ToolStripUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStripUser.AutoSize = False
        Me.ToolStripUser.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStripUser.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripUser.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripUser.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripUser.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewUser, Me.EditUser, Me.RemoveUser, Me.SaveUser, Me.TrashUser, Me.UserSeparator, Me.SearchUser, Me.ReportUser})
        Me.ToolStripUser.Location = New System.Drawing.Point(3, 3)
        Me.ToolStripUser.Name = "ToolStripUser"
        Me.ToolStripUser.Size = New System.Drawing.Size(912, 70)
        Me.ToolStripUser.TabIndex = 0
        Me.ToolStripUser.Text = "ToolStrip1"
        '
        'NewUser
        '
        Me.NewUser.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewUser.Image = My.Resources.Resources.NewData
        Me.NewUser.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NewUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewUser.Name = "NewUser"
        Me.NewUser.Size = New System.Drawing.Size(50, 67)
        Me.NewUser.Text = "&Nuovo"
        Me.NewUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'EditUser
        '
        Me.EditUser.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditUser.Image = My.Resources.Resources.EditData
        Me.EditUser.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.EditUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EditUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditUser.Name = "EditUser"
        Me.EditUser.Size = New System.Drawing.Size(64, 67)
        Me.EditUser.Text = "&Modifica"
        Me.EditUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RemoveUser
        '
        Me.RemoveUser.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveUser.Image = My.Resources.Resources.RemoveData
        Me.RemoveUser.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RemoveUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveUser.Name = "RemoveUser"
        Me.RemoveUser.Size = New System.Drawing.Size(61, 67)
        Me.RemoveUser.Text = "&Rimuovi"
        Me.RemoveUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveUser
        '
        Me.SaveUser.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveUser.Image = My.Resources.Resources.SaveData
        Me.SaveUser.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveUser.Name = "SaveUser"
        Me.SaveUser.Size = New System.Drawing.Size(44, 67)
        Me.SaveUser.Text = "&Salva"
        Me.SaveUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TrashUser
        '
        Me.TrashUser.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrashUser.Image = My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
        Me.TrashUser.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TrashUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TrashUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TrashUser.Name = "TrashUser"
        Me.TrashUser.Size = New System.Drawing.Size(59, 67)
        Me.TrashUser.Text = "&Annulla"
        Me.TrashUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'UserSeparator
        '
        Me.UserSeparator.Name = "UserSeparator"
        Me.UserSeparator.Size = New System.Drawing.Size(6, 70)
        '
        'SearchUser
        '
        Me.SearchUser.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.SearchUser.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchUser.Image = My.Resources.Resources.Search2_32
        Me.SearchUser.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SearchUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SearchUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SearchUser.Name = "SearchUser"
        Me.SearchUser.Size = New System.Drawing.Size(58, 67)
        Me.SearchUser.Text = "&Ricerca"
        Me.SearchUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ReportUser
        '
        Me.ReportUser.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ReportUser.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportUser.Image = My.Resources.Resources.Report_32
        Me.ReportUser.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ReportUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ReportUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ReportUser.Name = "ReportUser"
        Me.ReportUser.Size = New System.Drawing.Size(53, 67)
        Me.ReportUser.Text = "&Report"
        Me.ReportUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TabCard
        '
        Me.TabCard.BackColor = System.Drawing.Color.Wheat
        Me.TabCard.Controls.Add(Me.GroupBox4)
        Me.TabCard.Controls.Add(Me.GP1TabCard)
        Me.TabCard.Controls.Add(Me.CardToolStrip)
        Me.TabCard.ImageIndex = 0
        Me.TabCard.Location = New System.Drawing.Point(4, 34)
        Me.TabCard.Name = "TabCard"
        Me.TabCard.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCard.Size = New System.Drawing.Size(918, 605)
        Me.TabCard.TabIndex = 1
        Me.TabCard.Text = "Dati scheda"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Card_List)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Location = New System.Drawing.Point(6, 453)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(884, 146)
        Me.GroupBox4.TabIndex = 91
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Lista card e servizi associati "
        '
        'Card_List
        '
        Me.Card_List.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Card_List.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Card_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Card_List.Location = New System.Drawing.Point(10, 25)
        Me.Card_List.Name = "Card_List"
        Me.Card_List.Size = New System.Drawing.Size(868, 115)
        Me.Card_List.TabIndex = 0
        '
        'GP1TabCard
        '
        Me.GP1TabCard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GP1TabCard.Controls.Add(Me.TextUser)
        Me.GP1TabCard.Controls.Add(Me.Panel7)
        Me.GP1TabCard.Controls.Add(Me.Panel6)
        Me.GP1TabCard.Controls.Add(Me.Panel5)
        Me.GP1TabCard.Controls.Add(Me.startValidCard)
        Me.GP1TabCard.Controls.Add(Me.Panel4)
        Me.GP1TabCard.Controls.Add(Me.AddCalendars)
        Me.GP1TabCard.Controls.Add(Me.AllCalendar)
        Me.GP1TabCard.Controls.Add(Me.SelectCalendar)
        Me.GP1TabCard.Controls.Add(Me.RemoveCalendar)
        Me.GP1TabCard.Controls.Add(Me.Label19)
        Me.GP1TabCard.Controls.Add(Me.AddCalendar)
        Me.GP1TabCard.Controls.Add(Me.Label18)
        Me.GP1TabCard.Controls.Add(Me.IdCard)
        Me.GP1TabCard.Controls.Add(Me.Label16)
        Me.GP1TabCard.Controls.Add(Me.Label15)
        Me.GP1TabCard.Controls.Add(Me.CardWMessageTxt)
        Me.GP1TabCard.Controls.Add(Me.Label7)
        Me.GP1TabCard.Controls.Add(Me.Label3)
        Me.GP1TabCard.Controls.Add(Me.Label4)
        Me.GP1TabCard.Controls.Add(Me.Label5)
        Me.GP1TabCard.Location = New System.Drawing.Point(2, 90)
        Me.GP1TabCard.Name = "GP1TabCard"
        Me.GP1TabCard.Size = New System.Drawing.Size(888, 357)
        Me.GP1TabCard.TabIndex = 89
        Me.GP1TabCard.TabStop = False
        '
        'TextUser
        '
        Me.TextUser.AutoSize = True
        Me.TextUser.Font = New System.Drawing.Font("Trebuchet MS", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextUser.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TextUser.Location = New System.Drawing.Point(142, -2)
        Me.TextUser.Name = "TextUser"
        Me.TextUser.Size = New System.Drawing.Size(241, 27)
        Me.TextUser.TabIndex = 99
        Me.TextUser.Text = "Utente: XXXXX XXXXXX"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.stopValidCard)
        Me.Panel7.Location = New System.Drawing.Point(639, 59)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(237, 28)
        Me.Panel7.TabIndex = 98
        '
        'stopValidCard
        '
        Me.stopValidCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stopValidCard.Location = New System.Drawing.Point(0, 0)
        Me.stopValidCard.Name = "stopValidCard"
        Me.stopValidCard.Size = New System.Drawing.Size(235, 26)
        Me.stopValidCard.TabIndex = 40
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.dateCreditDay)
        Me.Panel6.Location = New System.Drawing.Point(640, 111)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(238, 28)
        Me.Panel6.TabIndex = 97
        '
        'dateCreditDay
        '
        Me.dateCreditDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateCreditDay.Location = New System.Drawing.Point(0, 0)
        Me.dateCreditDay.Name = "dateCreditDay"
        Me.dateCreditDay.Size = New System.Drawing.Size(236, 26)
        Me.dateCreditDay.TabIndex = 50
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.dateWM)
        Me.Panel5.Location = New System.Drawing.Point(37, 112)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(236, 28)
        Me.Panel5.TabIndex = 96
        '
        'dateWM
        '
        Me.dateWM.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateWM.Location = New System.Drawing.Point(0, 0)
        Me.dateWM.Name = "dateWM"
        Me.dateWM.Size = New System.Drawing.Size(234, 26)
        Me.dateWM.TabIndex = 45
        '
        'startValidCard
        '
        Me.startValidCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.startValidCard.Location = New System.Drawing.Point(336, 57)
        Me.startValidCard.Name = "startValidCard"
        Me.startValidCard.Size = New System.Drawing.Size(247, 26)
        Me.startValidCard.TabIndex = 54
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(335, 56)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(249, 28)
        Me.Panel4.TabIndex = 95
        '
        'AddCalendars
        '
        Me.AddCalendars.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.AddCalendars.Image = My.Resources.Resources.Adds_32
        Me.AddCalendars.Location = New System.Drawing.Point(348, 239)
        Me.AddCalendars.Name = "AddCalendars"
        Me.AddCalendars.Size = New System.Drawing.Size(65, 38)
        Me.AddCalendars.TabIndex = 94
        Me.AddCalendars.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AddCalendars.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.AddCalendars.UseVisualStyleBackColor = False
        '
        'AllCalendar
        '
        Me.AllCalendar.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.AllCalendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AllCalendar.Location = New System.Drawing.Point(14, 196)
        Me.AllCalendar.Name = "AllCalendar"
        Me.AllCalendar.Size = New System.Drawing.Size(328, 150)
        Me.AllCalendar.TabIndex = 93
        '
        'SelectCalendar
        '
        Me.SelectCalendar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectCalendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SelectCalendar.Location = New System.Drawing.Point(419, 195)
        Me.SelectCalendar.Name = "SelectCalendar"
        Me.SelectCalendar.Size = New System.Drawing.Size(463, 151)
        Me.SelectCalendar.TabIndex = 1
        '
        'RemoveCalendar
        '
        Me.RemoveCalendar.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.RemoveCalendar.Image = My.Resources.Resources.Remove_32
        Me.RemoveCalendar.Location = New System.Drawing.Point(348, 292)
        Me.RemoveCalendar.Name = "RemoveCalendar"
        Me.RemoveCalendar.Size = New System.Drawing.Size(65, 38)
        Me.RemoveCalendar.TabIndex = 92
        Me.RemoveCalendar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RemoveCalendar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RemoveCalendar.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(721, 172)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(153, 22)
        Me.Label19.TabIndex = 91
        Me.Label19.Text = "Calendari associati"
        '
        'AddCalendar
        '
        Me.AddCalendar.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.AddCalendar.Image = My.Resources.Resources.Add_32
        Me.AddCalendar.Location = New System.Drawing.Point(348, 195)
        Me.AddCalendar.Name = "AddCalendar"
        Me.AddCalendar.Size = New System.Drawing.Size(65, 38)
        Me.AddCalendar.TabIndex = 90
        Me.AddCalendar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AddCalendar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.AddCalendar.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 172)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(163, 22)
        Me.Label18.TabIndex = 89
        Me.Label18.Text = "Calendari disponibili"
        '
        'IdCard
        '
        Me.IdCard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IdCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IdCard.Location = New System.Drawing.Point(39, 56)
        Me.IdCard.MaxLength = 16
        Me.IdCard.Name = "IdCard"
        Me.IdCard.Size = New System.Drawing.Size(235, 26)
        Me.IdCard.TabIndex = 57
        Me.IdCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(123, 36)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(150, 17)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "Codice card"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(391, 37)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(193, 17)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Inizio validità card"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CardWMessageTxt
        '
        Me.CardWMessageTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CardWMessageTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CardWMessageTxt.Location = New System.Drawing.Point(337, 113)
        Me.CardWMessageTxt.MaxLength = 16
        Me.CardWMessageTxt.Name = "CardWMessageTxt"
        Me.CardWMessageTxt.Size = New System.Drawing.Size(247, 26)
        Me.CardWMessageTxt.TabIndex = 39
        Me.CardWMessageTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(681, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(193, 17)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Fine validità card"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(681, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(193, 20)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Data credito giornaliero"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(80, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(193, 17)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Data scadenza avviso"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(415, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(169, 20)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Avviso su scadenza"
        '
        'CardToolStrip
        '
        Me.CardToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CardToolStrip.AutoSize = False
        Me.CardToolStrip.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CardToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.CardToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.CardToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewCard, Me.EditCard, Me.RemoveCard, Me.SaveCard, Me.TrashCard, Me.AddWizard, Me.StopCard, Me.ReadCard, Me.InitCard, Me.CardSeparator, Me.LogCard, Me.OneDayCard})
        Me.CardToolStrip.Location = New System.Drawing.Point(3, 3)
        Me.CardToolStrip.Name = "CardToolStrip"
        Me.CardToolStrip.Size = New System.Drawing.Size(912, 70)
        Me.CardToolStrip.TabIndex = 1
        Me.CardToolStrip.Text = "ToolStrip2"
        '
        'NewCard
        '
        Me.NewCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewCard.Image = My.Resources.Resources.NewData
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
        Me.EditCard.Image = My.Resources.Resources.EditData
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
        Me.RemoveCard.Image = My.Resources.Resources.RemoveData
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
        Me.SaveCard.Image = My.Resources.Resources.SaveData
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
        Me.TrashCard.Image = My.Resources.Resources.HP_Recycle_Empty_Dock_32x32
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
        Me.AddWizard.Image = My.Resources.Resources.wizard_32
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
        Me.StopCard.Image = My.Resources.Resources.Stop_32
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
        Me.ReadCard.Image = My.Resources.Resources.Barcode_reader_32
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
        Me.InitCard.Image = My.Resources.Resources.Cards_Binds_32
        Me.InitCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.InitCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.InitCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.InitCard.Name = "InitCard"
        Me.InitCard.Size = New System.Drawing.Size(66, 67)
        Me.InitCard.Text = "&Init Card"
        Me.InitCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CardSeparator
        '
        Me.CardSeparator.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CardSeparator.Name = "CardSeparator"
        Me.CardSeparator.Size = New System.Drawing.Size(6, 70)
        '
        'LogCard
        '
        Me.LogCard.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LogCard.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogCard.Image = My.Resources.Resources.Blog_32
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
        Me.OneDayCard.Image = My.Resources.Resources._1day_32
        Me.OneDayCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OneDayCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OneDayCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OneDayCard.Name = "OneDayCard"
        Me.OneDayCard.Size = New System.Drawing.Size(81, 67)
        Me.OneDayCard.Text = "&Giornaliero"
        Me.OneDayCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ImageList
        '
        Me.ImageList.Images.AddRange(New System.Drawing.Image() {My.Resources.credit_cards_32, My.Resources.anonimous})
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "credit_cards.ico")
        Me.ImageList.Images.SetKeyName(1, "user.ico")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 658)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(950, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'cardTextStatus
        '
        Me.cardTextStatus.Name = "cardTextStatus"
        Me.cardTextStatus.Size = New System.Drawing.Size(19, 17)
        Me.cardTextStatus.Text = "..."
        '
        'jProgressStatus
        '
        Me.jProgressStatus.Maximum = 20
        Me.jProgressStatus.Name = "jProgressStatus"
        Me.jProgressStatus.Size = New System.Drawing.Size(100, 16)
        '
        'timeRfid
        '
        Me.timeRfid.Interval = 200
        '
        'FileDialogImage
        '
        Me.FileDialogImage.FileName = "*.jpg; *.png"
        Me.FileDialogImage.Filter = """All Files|*.*|Bitmaps|*.bmp|GIFs|*.gif|JPEGs|*.jpg"""
        '
        'CardAndUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(950, 680)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainTab)
        Me.Icon = My.Resources.Resources.credit_cards
        Me.MinimumSize = New System.Drawing.Size(958, 714)
        Me.Name = "CardAndUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Card e utenti"
        Me.MainTab.ResumeLayout(False)
        Me.TabUsers.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.User_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStripImage.ResumeLayout(False)
        Me.ToolStripImage.PerformLayout()
        CType(Me.UserImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStripUser.ResumeLayout(False)
        Me.ToolStripUser.PerformLayout()
        Me.TabCard.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.Card_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP1TabCard.ResumeLayout(False)
        Me.GP1TabCard.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.AllCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CardToolStrip.ResumeLayout(False)
        Me.CardToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
