<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolMainTab = New System.Windows.Forms.TabControl()
        Me.TabRangeTime = New System.Windows.Forms.TabPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.CloseRangeTime = New System.Windows.Forms.ToolStripButton()
        Me.SaveRangeTime = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.SunTabFO = New System.Windows.Forms.CheckBox()
        Me.SatTabFO = New System.Windows.Forms.CheckBox()
        Me.FriTabFO = New System.Windows.Forms.CheckBox()
        Me.MonTabF0 = New System.Windows.Forms.CheckBox()
        Me.ThuTabFO = New System.Windows.Forms.CheckBox()
        Me.TueTabF0 = New System.Windows.Forms.CheckBox()
        Me.WedTabFO = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.EndM1TabFO = New System.Windows.Forms.NumericUpDown()
        Me.EndH1TabFO = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.StartM1TabFO = New System.Windows.Forms.NumericUpDown()
        Me.StartH1TabFO = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.EndM0TabFO = New System.Windows.Forms.NumericUpDown()
        Me.EndH0TabFO = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.StartM0TabFO = New System.Windows.Forms.NumericUpDown()
        Me.StartH0TabFO = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TabCalendar = New System.Windows.Forms.TabPage()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.ClassListCredit = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabReader = New System.Windows.Forms.TabPage()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtRow1 = New System.Windows.Forms.TextBox()
        Me.TxtRow2 = New System.Windows.Forms.TextBox()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.CloseReader = New System.Windows.Forms.ToolStripButton()
        Me.SaveReader = New System.Windows.Forms.ToolStripButton()
        Me.GroupId = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.IncReaderCk = New System.Windows.Forms.CheckBox()
        Me.IdReaderTxt = New System.Windows.Forms.TextBox()
        Me.GroupName = New System.Windows.Forms.GroupBox()
        Me.TabMainReader = New System.Windows.Forms.TabControl()
        Me.TabTxtReader = New System.Windows.Forms.TabPage()
        Me.TxtTabReader = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.TabDataCard = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TabMainCard = New System.Windows.Forms.TabControl()
        Me.TabTxtCard = New System.Windows.Forms.TabPage()
        Me.TxtTabCard = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.stopValidCard = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.SelectCalendar = New ObjectGraphic.DataView()
        Me.AllCalendar = New ObjectGraphic.DataView()
        Me.RemoveCalendar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AddCalendar = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cardWMessageTxt = New System.Windows.Forms.TextBox()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.CloseCard = New System.Windows.Forms.ToolStripButton()
        Me.SaveCard = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.overbookingText = New System.Windows.Forms.TextBox()
        Me.ToolMainTab.SuspendLayout()
        Me.TabRangeTime.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.EndM1TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndH1TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartM1TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartH1TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndM0TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndH0TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartM0TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartH0TabFO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabCalendar.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabReader.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.GroupId.SuspendLayout()
        Me.GroupName.SuspendLayout()
        Me.TabMainReader.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.TabDataCard.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabMainCard.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.SelectCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 555)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(948, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolMainTab
        '
        Me.ToolMainTab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolMainTab.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.ToolMainTab.Controls.Add(Me.TabRangeTime)
        Me.ToolMainTab.Controls.Add(Me.TabCalendar)
        Me.ToolMainTab.Controls.Add(Me.TabReader)
        Me.ToolMainTab.Controls.Add(Me.TabPage3)
        Me.ToolMainTab.Controls.Add(Me.TabPage4)
        Me.ToolMainTab.Controls.Add(Me.TabDataCard)
        Me.ToolMainTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolMainTab.Location = New System.Drawing.Point(12, 12)
        Me.ToolMainTab.Name = "ToolMainTab"
        Me.ToolMainTab.SelectedIndex = 0
        Me.ToolMainTab.Size = New System.Drawing.Size(924, 540)
        Me.ToolMainTab.TabIndex = 3
        '
        'TabRangeTime
        '
        Me.TabRangeTime.BackColor = System.Drawing.Color.BurlyWood
        Me.TabRangeTime.Controls.Add(Me.ToolStrip1)
        Me.TabRangeTime.Controls.Add(Me.GroupBox14)
        Me.TabRangeTime.Controls.Add(Me.GroupBox13)
        Me.TabRangeTime.Controls.Add(Me.GroupBox2)
        Me.TabRangeTime.Location = New System.Drawing.Point(4, 32)
        Me.TabRangeTime.Name = "TabRangeTime"
        Me.TabRangeTime.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRangeTime.Size = New System.Drawing.Size(916, 565)
        Me.TabRangeTime.TabIndex = 0
        Me.TabRangeTime.Text = "Fasce Orarie"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseRangeTime, Me.SaveRangeTime})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(910, 70)
        Me.ToolStrip1.TabIndex = 100
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'CloseRangeTime
        '
        Me.CloseRangeTime.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CloseRangeTime.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseRangeTime.Image = My.Resources.Resources.close_32
        Me.CloseRangeTime.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CloseRangeTime.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CloseRangeTime.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseRangeTime.Name = "CloseRangeTime"
        Me.CloseRangeTime.Size = New System.Drawing.Size(50, 67)
        Me.CloseRangeTime.Text = "&Chiudi"
        Me.CloseRangeTime.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveRangeTime
        '
        Me.SaveRangeTime.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SaveRangeTime.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveRangeTime.Image = My.Resources.Resources.SaveData
        Me.SaveRangeTime.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveRangeTime.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveRangeTime.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveRangeTime.Name = "SaveRangeTime"
        Me.SaveRangeTime.Size = New System.Drawing.Size(47, 67)
        Me.SaveRangeTime.Text = "&Salva"
        Me.SaveRangeTime.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.SunTabFO)
        Me.GroupBox14.Controls.Add(Me.SatTabFO)
        Me.GroupBox14.Controls.Add(Me.FriTabFO)
        Me.GroupBox14.Controls.Add(Me.MonTabF0)
        Me.GroupBox14.Controls.Add(Me.ThuTabFO)
        Me.GroupBox14.Controls.Add(Me.TueTabF0)
        Me.GroupBox14.Controls.Add(Me.WedTabFO)
        Me.GroupBox14.Location = New System.Drawing.Point(17, 268)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(408, 134)
        Me.GroupBox14.TabIndex = 99
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = " Giorni "
        '
        'SunTabFO
        '
        Me.SunTabFO.AutoSize = True
        Me.SunTabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SunTabFO.Location = New System.Drawing.Point(10, 98)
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
        Me.SatTabFO.Location = New System.Drawing.Point(266, 64)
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
        Me.FriTabFO.Location = New System.Drawing.Point(141, 64)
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
        Me.MonTabF0.Location = New System.Drawing.Point(10, 30)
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
        Me.ThuTabFO.Location = New System.Drawing.Point(10, 64)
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
        Me.TueTabF0.Location = New System.Drawing.Point(141, 30)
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
        Me.WedTabFO.Location = New System.Drawing.Point(266, 30)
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
        Me.GroupBox13.Location = New System.Drawing.Point(444, 86)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(378, 176)
        Me.GroupBox13.TabIndex = 98
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = " Orari "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(230, 103)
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
        Me.Label17.Location = New System.Drawing.Point(32, 103)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(143, 24)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Fascia 2 inizio"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndM1TabFO
        '
        Me.EndM1TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndM1TabFO.Location = New System.Drawing.Point(301, 130)
        Me.EndM1TabFO.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.EndM1TabFO.Name = "EndM1TabFO"
        Me.EndM1TabFO.Size = New System.Drawing.Size(46, 29)
        Me.EndM1TabFO.TabIndex = 37
        Me.EndM1TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EndH1TabFO
        '
        Me.EndH1TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndH1TabFO.Location = New System.Drawing.Point(239, 130)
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
        Me.Label20.Location = New System.Drawing.Point(286, 127)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 24)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = ":"
        '
        'StartM1TabFO
        '
        Me.StartM1TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartM1TabFO.Location = New System.Drawing.Point(107, 129)
        Me.StartM1TabFO.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.StartM1TabFO.Name = "StartM1TabFO"
        Me.StartM1TabFO.Size = New System.Drawing.Size(46, 29)
        Me.StartM1TabFO.TabIndex = 34
        Me.StartM1TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StartH1TabFO
        '
        Me.StartH1TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartH1TabFO.Location = New System.Drawing.Point(39, 129)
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
        Me.Label24.Location = New System.Drawing.Point(91, 127)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 24)
        Me.Label24.TabIndex = 33
        Me.Label24.Text = ":"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(230, 29)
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
        Me.Label18.Location = New System.Drawing.Point(32, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(143, 24)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Fascia 1 inizio"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EndM0TabFO
        '
        Me.EndM0TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndM0TabFO.Location = New System.Drawing.Point(301, 54)
        Me.EndM0TabFO.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.EndM0TabFO.Name = "EndM0TabFO"
        Me.EndM0TabFO.Size = New System.Drawing.Size(46, 29)
        Me.EndM0TabFO.TabIndex = 26
        Me.EndM0TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EndH0TabFO
        '
        Me.EndH0TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndH0TabFO.Location = New System.Drawing.Point(239, 54)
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
        Me.Label21.Location = New System.Drawing.Point(286, 53)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 24)
        Me.Label21.TabIndex = 25
        Me.Label21.Text = ":"
        '
        'StartM0TabFO
        '
        Me.StartM0TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartM0TabFO.Location = New System.Drawing.Point(107, 54)
        Me.StartM0TabFO.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.StartM0TabFO.Name = "StartM0TabFO"
        Me.StartM0TabFO.Size = New System.Drawing.Size(46, 29)
        Me.StartM0TabFO.TabIndex = 20
        Me.StartM0TabFO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StartH0TabFO
        '
        Me.StartH0TabFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartH0TabFO.Location = New System.Drawing.Point(39, 53)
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
        Me.Label25.Location = New System.Drawing.Point(91, 53)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 24)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = ":"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TabControl2)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(17, 86)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 176)
        Me.GroupBox2.TabIndex = 97
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Valore nome tab "
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(6, 70)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(389, 100)
        Me.TabControl2.TabIndex = 95
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(381, 67)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "TabPage"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(6, 38)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(389, 26)
        Me.TextBox1.TabIndex = 0
        '
        'TabCalendar
        '
        Me.TabCalendar.BackColor = System.Drawing.Color.BurlyWood
        Me.TabCalendar.Controls.Add(Me.GroupBox4)
        Me.TabCalendar.Controls.Add(Me.ToolStrip2)
        Me.TabCalendar.Controls.Add(Me.GroupBox16)
        Me.TabCalendar.Controls.Add(Me.GroupBox1)
        Me.TabCalendar.Location = New System.Drawing.Point(4, 32)
        Me.TabCalendar.Name = "TabCalendar"
        Me.TabCalendar.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCalendar.Size = New System.Drawing.Size(916, 504)
        Me.TabCalendar.TabIndex = 2
        Me.TabCalendar.Text = "Calendario"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton4})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(910, 70)
        Me.ToolStrip2.TabIndex = 98
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton3.Image = My.Resources.Resources.close_32
        Me.ToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(50, 67)
        Me.ToolStripButton3.Text = "&Chiudi"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton4.Image = My.Resources.Resources.SaveData
        Me.ToolStripButton4.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(47, 67)
        Me.ToolStripButton4.Text = "&Salva"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.ClassListCredit)
        Me.GroupBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.Location = New System.Drawing.Point(426, 86)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(137, 70)
        Me.GroupBox16.TabIndex = 97
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = " Costo crediti "
        '
        'ClassListCredit
        '
        Me.ClassListCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClassListCredit.HideSelection = False
        Me.ClassListCredit.Location = New System.Drawing.Point(32, 29)
        Me.ClassListCredit.Name = "ClassListCredit"
        Me.ClassListCredit.Size = New System.Drawing.Size(90, 26)
        Me.ClassListCredit.TabIndex = 12
        Me.ClassListCredit.Text = "0"
        Me.ClassListCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 86)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 176)
        Me.GroupBox1.TabIndex = 96
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Valore nome tab "
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(6, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(389, 100)
        Me.TabControl1.TabIndex = 95
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(381, 67)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(6, 38)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(389, 26)
        Me.TextBox2.TabIndex = 0
        '
        'TabReader
        '
        Me.TabReader.BackColor = System.Drawing.Color.BurlyWood
        Me.TabReader.Controls.Add(Me.GroupBox33)
        Me.TabReader.Controls.Add(Me.ToolStrip3)
        Me.TabReader.Controls.Add(Me.GroupId)
        Me.TabReader.Controls.Add(Me.GroupName)
        Me.TabReader.Location = New System.Drawing.Point(4, 32)
        Me.TabReader.Name = "TabReader"
        Me.TabReader.Padding = New System.Windows.Forms.Padding(3)
        Me.TabReader.Size = New System.Drawing.Size(916, 565)
        Me.TabReader.TabIndex = 3
        Me.TabReader.Text = "Lettori"
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.Label8)
        Me.GroupBox33.Controls.Add(Me.Label7)
        Me.GroupBox33.Controls.Add(Me.Label6)
        Me.GroupBox33.Controls.Add(Me.Panel2)
        Me.GroupBox33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox33.Location = New System.Drawing.Point(512, 169)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(330, 210)
        Me.GroupBox33.TabIndex = 99
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = " &Display lettore "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 140)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(157, 20)
        Me.Label8.TabIndex = 102
        Me.Label8.Text = "%l = Valore lettore"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 182)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(206, 20)
        Me.Label7.TabIndex = 101
        Me.Label7.Text = "%i = Valore identificativo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 20)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "%s = Nome servizio"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(6, 38)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(314, 88)
        Me.Panel2.TabIndex = 98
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
        Me.TxtRow1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRow1.Location = New System.Drawing.Point(8, 6)
        Me.TxtRow1.MaxLength = 16
        Me.TxtRow1.Name = "TxtRow1"
        Me.TxtRow1.Size = New System.Drawing.Size(285, 29)
        Me.TxtRow1.TabIndex = 0
        '
        'TxtRow2
        '
        Me.TxtRow2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRow2.Location = New System.Drawing.Point(8, 41)
        Me.TxtRow2.MaxLength = 16
        Me.TxtRow2.Name = "TxtRow2"
        Me.TxtRow2.Size = New System.Drawing.Size(285, 29)
        Me.TxtRow2.TabIndex = 1
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseReader, Me.SaveReader})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(910, 70)
        Me.ToolStrip3.TabIndex = 97
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'CloseReader
        '
        Me.CloseReader.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CloseReader.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseReader.Image = My.Resources.Resources.close_32
        Me.CloseReader.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CloseReader.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CloseReader.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseReader.Name = "CloseReader"
        Me.CloseReader.Size = New System.Drawing.Size(50, 67)
        Me.CloseReader.Text = "&Chiudi"
        Me.CloseReader.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveReader
        '
        Me.SaveReader.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SaveReader.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveReader.Image = My.Resources.Resources.SaveData
        Me.SaveReader.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveReader.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveReader.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveReader.Name = "SaveReader"
        Me.SaveReader.Size = New System.Drawing.Size(47, 67)
        Me.SaveReader.Text = "&Salva"
        Me.SaveReader.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupId
        '
        Me.GroupId.Controls.Add(Me.Label1)
        Me.GroupId.Controls.Add(Me.IncReaderCk)
        Me.GroupId.Controls.Add(Me.IdReaderTxt)
        Me.GroupId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupId.Location = New System.Drawing.Point(68, 309)
        Me.GroupId.Name = "GroupId"
        Me.GroupId.Size = New System.Drawing.Size(408, 87)
        Me.GroupId.TabIndex = 96
        Me.GroupId.TabStop = False
        Me.GroupId.Text = " Campo identificativo  "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 20)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "Valore predefinito"
        '
        'IncReaderCk
        '
        Me.IncReaderCk.AutoSize = True
        Me.IncReaderCk.Location = New System.Drawing.Point(247, 25)
        Me.IncReaderCk.Name = "IncReaderCk"
        Me.IncReaderCk.Size = New System.Drawing.Size(155, 24)
        Me.IncReaderCk.TabIndex = 1
        Me.IncReaderCk.Text = "Autoincremento"
        Me.IncReaderCk.UseVisualStyleBackColor = True
        '
        'IdReaderTxt
        '
        Me.IdReaderTxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IdReaderTxt.Location = New System.Drawing.Point(211, 55)
        Me.IdReaderTxt.Name = "IdReaderTxt"
        Me.IdReaderTxt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.IdReaderTxt.Size = New System.Drawing.Size(191, 26)
        Me.IdReaderTxt.TabIndex = 0
        Me.IdReaderTxt.Text = "0"
        '
        'GroupName
        '
        Me.GroupName.Controls.Add(Me.TabMainReader)
        Me.GroupName.Controls.Add(Me.TxtTabReader)
        Me.GroupName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupName.Location = New System.Drawing.Point(68, 127)
        Me.GroupName.Name = "GroupName"
        Me.GroupName.Size = New System.Drawing.Size(408, 176)
        Me.GroupName.TabIndex = 95
        Me.GroupName.TabStop = False
        Me.GroupName.Text = " Valore nome tab "
        '
        'TabMainReader
        '
        Me.TabMainReader.Controls.Add(Me.TabTxtReader)
        Me.TabMainReader.Location = New System.Drawing.Point(6, 70)
        Me.TabMainReader.Name = "TabMainReader"
        Me.TabMainReader.SelectedIndex = 0
        Me.TabMainReader.Size = New System.Drawing.Size(389, 100)
        Me.TabMainReader.TabIndex = 95
        '
        'TabTxtReader
        '
        Me.TabTxtReader.Location = New System.Drawing.Point(4, 29)
        Me.TabTxtReader.Name = "TabTxtReader"
        Me.TabTxtReader.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTxtReader.Size = New System.Drawing.Size(381, 67)
        Me.TabTxtReader.TabIndex = 0
        Me.TabTxtReader.Text = "TabPage"
        Me.TabTxtReader.UseVisualStyleBackColor = True
        '
        'TxtTabReader
        '
        Me.TxtTabReader.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTabReader.Location = New System.Drawing.Point(6, 38)
        Me.TxtTabReader.Name = "TxtTabReader"
        Me.TxtTabReader.Size = New System.Drawing.Size(389, 26)
        Me.TxtTabReader.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage3.Controls.Add(Me.ToolStrip4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 32)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(916, 565)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Text = "Testo messaggi"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton9, Me.ToolStripButton10})
        Me.ToolStrip4.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(910, 70)
        Me.ToolStrip4.TabIndex = 5
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton9.Image = My.Resources.Resources.close_32
        Me.ToolStripButton9.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(50, 67)
        Me.ToolStripButton9.Text = "&Chiudi"
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton10.Image = My.Resources.Resources.SaveData
        Me.ToolStripButton10.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(47, 67)
        Me.ToolStripButton10.Text = "&Salva"
        Me.ToolStripButton10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage4.Controls.Add(Me.ToolStrip6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 32)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(916, 565)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "Uscite"
        '
        'ToolStrip6
        '
        Me.ToolStrip6.AutoSize = False
        Me.ToolStrip6.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton11, Me.ToolStripButton12})
        Me.ToolStrip6.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(910, 70)
        Me.ToolStrip6.TabIndex = 5
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton11.Image = My.Resources.Resources.close_32
        Me.ToolStripButton11.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(50, 67)
        Me.ToolStripButton11.Text = "&Chiudi"
        Me.ToolStripButton11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton12.Image = My.Resources.Resources.SaveData
        Me.ToolStripButton12.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(47, 67)
        Me.ToolStripButton12.Text = "&Salva"
        Me.ToolStripButton12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TabDataCard
        '
        Me.TabDataCard.BackColor = System.Drawing.Color.BurlyWood
        Me.TabDataCard.Controls.Add(Me.GroupBox3)
        Me.TabDataCard.Controls.Add(Me.GroupBox7)
        Me.TabDataCard.Controls.Add(Me.GroupBox6)
        Me.TabDataCard.Controls.Add(Me.GroupBox5)
        Me.TabDataCard.Controls.Add(Me.ToolStrip5)
        Me.TabDataCard.Location = New System.Drawing.Point(4, 32)
        Me.TabDataCard.Name = "TabDataCard"
        Me.TabDataCard.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDataCard.Size = New System.Drawing.Size(916, 504)
        Me.TabDataCard.TabIndex = 6
        Me.TabDataCard.Text = "Dati scheda"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TabMainCard)
        Me.GroupBox3.Controls.Add(Me.TxtTabCard)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(12, 86)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(408, 176)
        Me.GroupBox3.TabIndex = 112
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Valore nome tab "
        '
        'TabMainCard
        '
        Me.TabMainCard.Controls.Add(Me.TabTxtCard)
        Me.TabMainCard.Location = New System.Drawing.Point(6, 70)
        Me.TabMainCard.Name = "TabMainCard"
        Me.TabMainCard.SelectedIndex = 0
        Me.TabMainCard.Size = New System.Drawing.Size(389, 96)
        Me.TabMainCard.TabIndex = 95
        '
        'TabTxtCard
        '
        Me.TabTxtCard.Location = New System.Drawing.Point(4, 29)
        Me.TabTxtCard.Name = "TabTxtCard"
        Me.TabTxtCard.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTxtCard.Size = New System.Drawing.Size(381, 63)
        Me.TabTxtCard.TabIndex = 0
        Me.TabTxtCard.Text = "TabPage"
        Me.TabTxtCard.UseVisualStyleBackColor = True
        '
        'TxtTabCard
        '
        Me.TxtTabCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTabCard.Location = New System.Drawing.Point(6, 38)
        Me.TxtTabCard.Name = "TxtTabCard"
        Me.TxtTabCard.Size = New System.Drawing.Size(389, 26)
        Me.TxtTabCard.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.stopValidCard)
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox7.Location = New System.Drawing.Point(522, 86)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(382, 69)
        Me.GroupBox7.TabIndex = 111
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = " Durata abbonamento minimo "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(42, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 20)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Valore esprimibile in giorni "
        '
        'stopValidCard
        '
        Me.stopValidCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.stopValidCard.Location = New System.Drawing.Point(273, 33)
        Me.stopValidCard.Name = "stopValidCard"
        Me.stopValidCard.Size = New System.Drawing.Size(103, 26)
        Me.stopValidCard.TabIndex = 0
        Me.stopValidCard.Text = "30"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.SelectCalendar)
        Me.GroupBox6.Controls.Add(Me.AllCalendar)
        Me.GroupBox6.Controls.Add(Me.RemoveCalendar)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.AddCalendar)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox6.Location = New System.Drawing.Point(6, 281)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(898, 212)
        Me.GroupBox6.TabIndex = 110
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " Campo credito su associazione card "
        '
        'SelectCalendar
        '
        Me.SelectCalendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SelectCalendar.Location = New System.Drawing.Point(409, 51)
        Me.SelectCalendar.Name = "SelectCalendar"
        Me.SelectCalendar.Size = New System.Drawing.Size(483, 151)
        Me.SelectCalendar.TabIndex = 113
        '
        'AllCalendar
        '
        Me.AllCalendar.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.AllCalendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AllCalendar.Location = New System.Drawing.Point(6, 51)
        Me.AllCalendar.Name = "AllCalendar"
        Me.AllCalendar.Size = New System.Drawing.Size(326, 151)
        Me.AllCalendar.TabIndex = 112
        '
        'RemoveCalendar
        '
        Me.RemoveCalendar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RemoveCalendar.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.RemoveCalendar.Image = My.Resources.Resources.Remove_32
        Me.RemoveCalendar.Location = New System.Drawing.Point(338, 127)
        Me.RemoveCalendar.Name = "RemoveCalendar"
        Me.RemoveCalendar.Size = New System.Drawing.Size(65, 38)
        Me.RemoveCalendar.TabIndex = 98
        Me.RemoveCalendar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RemoveCalendar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RemoveCalendar.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(731, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 20)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Calendari associati"
        '
        'AddCalendar
        '
        Me.AddCalendar.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.AddCalendar.Image = My.Resources.Resources.Add_32
        Me.AddCalendar.Location = New System.Drawing.Point(338, 81)
        Me.AddCalendar.Name = "AddCalendar"
        Me.AddCalendar.Size = New System.Drawing.Size(65, 38)
        Me.AddCalendar.TabIndex = 96
        Me.AddCalendar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AddCalendar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.AddCalendar.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(163, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(169, 20)
        Me.Label4.TabIndex = 95
        Me.Label4.Text = "Calendari disponibili"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.cardWMessageTxt)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Location = New System.Drawing.Point(522, 183)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(382, 69)
        Me.GroupBox5.TabIndex = 101
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " Campo avviso scadenza "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 20)
        Me.Label2.TabIndex = 97
        Me.Label2.Text = "Valore predefinito"
        '
        'cardWMessageTxt
        '
        Me.cardWMessageTxt.AcceptsReturn = True
        Me.cardWMessageTxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cardWMessageTxt.Location = New System.Drawing.Point(185, 33)
        Me.cardWMessageTxt.Name = "cardWMessageTxt"
        Me.cardWMessageTxt.Size = New System.Drawing.Size(191, 26)
        Me.cardWMessageTxt.TabIndex = 0
        Me.cardWMessageTxt.Text = "avviso"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.AutoSize = False
        Me.ToolStrip5.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseCard, Me.SaveCard})
        Me.ToolStrip5.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(910, 70)
        Me.ToolStrip5.TabIndex = 4
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'CloseCard
        '
        Me.CloseCard.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CloseCard.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseCard.Image = My.Resources.Resources.close_32
        Me.CloseCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CloseCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CloseCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseCard.Name = "CloseCard"
        Me.CloseCard.Size = New System.Drawing.Size(50, 67)
        Me.CloseCard.Text = "&Chiudi"
        Me.CloseCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveCard
        '
        Me.SaveCard.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SaveCard.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveCard.Image = My.Resources.Resources.SaveData
        Me.SaveCard.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveCard.Name = "SaveCard"
        Me.SaveCard.Size = New System.Drawing.Size(47, 67)
        Me.SaveCard.Text = "&Salva"
        Me.SaveCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.overbookingText)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Location = New System.Drawing.Point(458, 183)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(382, 69)
        Me.GroupBox4.TabIndex = 114
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Overbooking "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(302, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 20)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "persone"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(27, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 20)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "Valore predefinito"
        '
        'overbookingText
        '
        Me.overbookingText.AcceptsReturn = True
        Me.overbookingText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.overbookingText.Location = New System.Drawing.Point(185, 33)
        Me.overbookingText.Name = "overbookingText"
        Me.overbookingText.Size = New System.Drawing.Size(111, 26)
        Me.overbookingText.TabIndex = 0
        Me.overbookingText.Text = "20"
        Me.overbookingText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(948, 577)
        Me.Controls.Add(Me.ToolMainTab)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = My.Resources.Resources.wizard
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurazione"
        Me.ToolMainTab.ResumeLayout(False)
        Me.TabRangeTime.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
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
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabCalendar.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabReader.ResumeLayout(False)
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.GroupId.ResumeLayout(False)
        Me.GroupId.PerformLayout()
        Me.GroupName.ResumeLayout(False)
        Me.GroupName.PerformLayout()
        Me.TabMainReader.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.TabDataCard.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabMainCard.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.SelectCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TabRangeTime As System.Windows.Forms.TabPage
    Friend WithEvents TabCalendar As System.Windows.Forms.TabPage
    Friend WithEvents GroupName As System.Windows.Forms.GroupBox
    Friend WithEvents TabMainReader As System.Windows.Forms.TabControl
    Friend WithEvents TabTxtReader As System.Windows.Forms.TabPage
    Friend WithEvents GroupId As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents IncReaderCk As System.Windows.Forms.CheckBox
    Friend WithEvents IdReaderTxt As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents SunTabFO As System.Windows.Forms.CheckBox
    Friend WithEvents SatTabFO As System.Windows.Forms.CheckBox
    Friend WithEvents FriTabFO As System.Windows.Forms.CheckBox
    Friend WithEvents MonTabF0 As System.Windows.Forms.CheckBox
    Friend WithEvents ThuTabFO As System.Windows.Forms.CheckBox
    Friend WithEvents TueTabF0 As System.Windows.Forms.CheckBox
    Friend WithEvents WedTabFO As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents EndM1TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents EndH1TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents StartM1TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartH1TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents EndM0TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents EndH0TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents StartM0TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartH0TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents ClassListCredit As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabDataCard As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cardWMessageTxt As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RemoveCalendar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AddCalendar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents stopValidCard As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents CloseRangeTime As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveRangeTime As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents CloseReader As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveReader As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip6 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents CloseCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveCard As System.Windows.Forms.ToolStripButton
    Public WithEvents TabReader As System.Windows.Forms.TabPage
    Protected WithEvents ToolMainTab As System.Windows.Forms.TabControl
    Public WithEvents TxtTabReader As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtRow1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtRow2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AllCalendar As ObjectGraphic.DataView
    Friend WithEvents SelectCalendar As ObjectGraphic.DataView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TabMainCard As System.Windows.Forms.TabControl
    Friend WithEvents TabTxtCard As System.Windows.Forms.TabPage
    Public WithEvents TxtTabCard As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents overbookingText As System.Windows.Forms.TextBox
End Class
