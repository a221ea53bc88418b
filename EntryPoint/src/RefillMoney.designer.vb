<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RefillMoney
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
        Me.refillMoneyButton = New System.Windows.Forms.Button()
        Me.moneyTextNew = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.surnameText = New System.Windows.Forms.TextBox()
        Me.nameUser = New System.Windows.Forms.TextBox()
        Me.labPresCard = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.moneyTextNow = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cardIdText = New System.Windows.Forms.TextBox()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.messageLabelStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.TimerCheckState = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProgressBar = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.editDateButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dateEndWarningMessage = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.stopValidCard = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ReaderList = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'refillMoneyButton
        '
        Me.refillMoneyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.refillMoneyButton.Location = New System.Drawing.Point(322, 287)
        Me.refillMoneyButton.Name = "refillMoneyButton"
        Me.refillMoneyButton.Size = New System.Drawing.Size(237, 70)
        Me.refillMoneyButton.TabIndex = 0
        Me.refillMoneyButton.Text = "Ricarica"
        Me.refillMoneyButton.UseVisualStyleBackColor = True
        '
        'moneyTextNew
        '
        Me.moneyTextNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.moneyTextNew.Location = New System.Drawing.Point(29, 224)
        Me.moneyTextNew.Name = "moneyTextNew"
        Me.moneyTextNew.Size = New System.Drawing.Size(301, 49)
        Me.moneyTextNew.TabIndex = 1
        Me.moneyTextNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.surnameText)
        Me.GroupBox1.Controls.Add(Me.nameUser)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(509, 161)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Dati utente "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(355, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 32)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Cognome"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(146, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 32)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Nome"
        '
        'surnameText
        '
        Me.surnameText.BackColor = System.Drawing.Color.Ivory
        Me.surnameText.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.surnameText.Location = New System.Drawing.Point(266, 92)
        Me.surnameText.Name = "surnameText"
        Me.surnameText.ReadOnly = True
        Me.surnameText.Size = New System.Drawing.Size(227, 40)
        Me.surnameText.TabIndex = 4
        Me.surnameText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nameUser
        '
        Me.nameUser.BackColor = System.Drawing.Color.Ivory
        Me.nameUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nameUser.Location = New System.Drawing.Point(9, 92)
        Me.nameUser.Name = "nameUser"
        Me.nameUser.ReadOnly = True
        Me.nameUser.Size = New System.Drawing.Size(227, 40)
        Me.nameUser.TabIndex = 3
        Me.nameUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labPresCard
        '
        Me.labPresCard.BackColor = System.Drawing.Color.Red
        Me.labPresCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPresCard.Location = New System.Drawing.Point(22, 58)
        Me.labPresCard.Name = "labPresCard"
        Me.labPresCard.Size = New System.Drawing.Size(277, 90)
        Me.labPresCard.TabIndex = 71
        Me.labPresCard.Text = "Card presente"
        Me.labPresCard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(387, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(172, 32)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Codice Card"
        '
        'moneyTextNow
        '
        Me.moneyTextNow.BackColor = System.Drawing.Color.Ivory
        Me.moneyTextNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.moneyTextNow.Location = New System.Drawing.Point(364, 93)
        Me.moneyTextNow.Name = "moneyTextNow"
        Me.moneyTextNow.ReadOnly = True
        Me.moneyTextNow.Size = New System.Drawing.Size(195, 39)
        Me.moneyTextNow.TabIndex = 10
        Me.moneyTextNow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(358, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 32)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Credito attuale"
        '
        'cardIdText
        '
        Me.cardIdText.BackColor = System.Drawing.Color.Ivory
        Me.cardIdText.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cardIdText.Location = New System.Drawing.Point(352, 106)
        Me.cardIdText.Name = "cardIdText"
        Me.cardIdText.ReadOnly = True
        Me.cardIdText.Size = New System.Drawing.Size(207, 40)
        Me.cardIdText.TabIndex = 2
        Me.cardIdText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StatusStrip
        '
        Me.StatusStrip.AutoSize = False
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.messageLabelStatus, Me.ProgressBar})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 574)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1103, 26)
        Me.StatusStrip.TabIndex = 8
        Me.StatusStrip.Text = "StatusStrip"
        '
        'messageLabelStatus
        '
        Me.messageLabelStatus.Name = "messageLabelStatus"
        Me.messageLabelStatus.Size = New System.Drawing.Size(38, 21)
        Me.messageLabelStatus.Text = "Status"
        '
        'ProgressBar
        '
        Me.ProgressBar.AutoSize = False
        Me.ProgressBar.Maximum = 5
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(600, 20)
        Me.ProgressBar.Step = 1
        Me.ProgressBar.Visible = False
        '
        'TimerCheckState
        '
        Me.TimerCheckState.Interval = 800
        '
        'TimerProgressBar
        '
        Me.TimerProgressBar.Interval = 200
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(177, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 42)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Ricarica"
        '
        'editDateButton
        '
        Me.editDateButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editDateButton.Location = New System.Drawing.Point(9, 262)
        Me.editDateButton.Name = "editDateButton"
        Me.editDateButton.Size = New System.Drawing.Size(494, 70)
        Me.editDateButton.TabIndex = 12
        Me.editDateButton.Text = "Rinnova card"
        Me.editDateButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.dateEndWarningMessage)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.stopValidCard)
        Me.GroupBox2.Controls.Add(Me.editDateButton)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 199)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(509, 363)
        Me.GroupBox2.TabIndex = 72
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Scadenza card "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(263, 142)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(230, 32)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Scadenza avviso"
        '
        'dateEndWarningMessage
        '
        Me.dateEndWarningMessage.Enabled = False
        Me.dateEndWarningMessage.Location = New System.Drawing.Point(29, 177)
        Me.dateEndWarningMessage.Name = "dateEndWarningMessage"
        Me.dateEndWarningMessage.Size = New System.Drawing.Size(464, 44)
        Me.dateEndWarningMessage.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(289, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(204, 32)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Scadenza card"
        '
        'stopValidCard
        '
        Me.stopValidCard.Enabled = False
        Me.stopValidCard.Location = New System.Drawing.Point(29, 82)
        Me.stopValidCard.Name = "stopValidCard"
        Me.stopValidCard.Size = New System.Drawing.Size(464, 44)
        Me.stopValidCard.TabIndex = 13
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.cardIdText)
        Me.GroupBox3.Controls.Add(Me.labPresCard)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(518, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(565, 161)
        Me.GroupBox3.TabIndex = 73
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Dati card "
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.ReaderList)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.moneyTextNow)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.moneyTextNew)
        Me.GroupBox4.Controls.Add(Me.refillMoneyButton)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(518, 199)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(565, 363)
        Me.GroupBox4.TabIndex = 74
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Dati card "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(213, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 32)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Servizio"
        '
        'ReaderList
        '
        Me.ReaderList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReaderList.Enabled = False
        Me.ReaderList.FormattingEnabled = True
        Me.ReaderList.Location = New System.Drawing.Point(29, 90)
        Me.ReaderList.Name = "ReaderList"
        Me.ReaderList.Size = New System.Drawing.Size(301, 45)
        Me.ReaderList.TabIndex = 12
        '
        'RefillMoney
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Tan
        Me.ClientSize = New System.Drawing.Size(1103, 600)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.currency_black_euro
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RefillMoney"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione card"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents refillMoneyButton As System.Windows.Forms.Button
    Friend WithEvents moneyTextNew As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents surnameText As System.Windows.Forms.TextBox
    Friend WithEvents nameUser As System.Windows.Forms.TextBox
    Friend WithEvents cardIdText As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Public WithEvents messageLabelStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TimerCheckState As System.Windows.Forms.Timer
    Friend WithEvents TimerProgressBar As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents moneyTextNow As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents editDateButton As System.Windows.Forms.Button
    Friend WithEvents labPresCard As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dateEndWarningMessage As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents stopValidCard As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ReaderList As System.Windows.Forms.ComboBox

End Class
