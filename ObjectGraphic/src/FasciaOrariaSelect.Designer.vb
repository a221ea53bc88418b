<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FasciaOrariaSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ComboBoxListDataTime = New System.Windows.Forms.ComboBox()
        Me.GroupDataBox = New System.Windows.Forms.GroupBox()
        Me.VScrollBar = New System.Windows.Forms.VScrollBar()
        Me.endM = New System.Windows.Forms.ComboBox()
        Me.startM = New System.Windows.Forms.ComboBox()
        Me.endH = New System.Windows.Forms.ComboBox()
        Me.d7 = New System.Windows.Forms.CheckBox()
        Me.startH = New System.Windows.Forms.ComboBox()
        Me.d1 = New System.Windows.Forms.CheckBox()
        Me.d6 = New System.Windows.Forms.CheckBox()
        Me.d5 = New System.Windows.Forms.CheckBox()
        Me.d4 = New System.Windows.Forms.CheckBox()
        Me.d3 = New System.Windows.Forms.CheckBox()
        Me.d2 = New System.Windows.Forms.CheckBox()
        Me.ToolTipData = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupDataBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBoxListDataTime
        '
        Me.ComboBoxListDataTime.FormattingEnabled = True
        Me.ComboBoxListDataTime.Location = New System.Drawing.Point(6, 19)
        Me.ComboBoxListDataTime.Name = "ComboBoxListDataTime"
        Me.ComboBoxListDataTime.Size = New System.Drawing.Size(421, 21)
        Me.ComboBoxListDataTime.TabIndex = 13
        '
        'GroupDataBox
        '
        Me.GroupDataBox.Controls.Add(Me.VScrollBar)
        Me.GroupDataBox.Controls.Add(Me.endM)
        Me.GroupDataBox.Controls.Add(Me.ComboBoxListDataTime)
        Me.GroupDataBox.Controls.Add(Me.startM)
        Me.GroupDataBox.Controls.Add(Me.endH)
        Me.GroupDataBox.Controls.Add(Me.d7)
        Me.GroupDataBox.Controls.Add(Me.startH)
        Me.GroupDataBox.Controls.Add(Me.d1)
        Me.GroupDataBox.Controls.Add(Me.d6)
        Me.GroupDataBox.Controls.Add(Me.d5)
        Me.GroupDataBox.Controls.Add(Me.d4)
        Me.GroupDataBox.Controls.Add(Me.d3)
        Me.GroupDataBox.Controls.Add(Me.d2)
        Me.GroupDataBox.Location = New System.Drawing.Point(3, 0)
        Me.GroupDataBox.Name = "GroupDataBox"
        Me.GroupDataBox.Size = New System.Drawing.Size(465, 77)
        Me.GroupDataBox.TabIndex = 7
        Me.GroupDataBox.TabStop = False
        Me.GroupDataBox.Text = "Fascia oraria"
        '
        'VScrollBar
        '
        Me.VScrollBar.LargeChange = 1
        Me.VScrollBar.Location = New System.Drawing.Point(439, 19)
        Me.VScrollBar.Maximum = 32
        Me.VScrollBar.Name = "VScrollBar"
        Me.VScrollBar.Size = New System.Drawing.Size(17, 48)
        Me.VScrollBar.TabIndex = 12
        '
        'endM
        '
        Me.endM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.endM.FormattingEnabled = True
        Me.endM.Location = New System.Drawing.Point(363, 46)
        Me.endM.Name = "endM"
        Me.endM.Size = New System.Drawing.Size(64, 21)
        Me.endM.TabIndex = 11
        '
        'startM
        '
        Me.startM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.startM.FormattingEnabled = True
        Me.startM.Location = New System.Drawing.Point(223, 46)
        Me.startM.Name = "startM"
        Me.startM.Size = New System.Drawing.Size(64, 21)
        Me.startM.TabIndex = 9
        '
        'endH
        '
        Me.endH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.endH.FormattingEnabled = True
        Me.endH.Location = New System.Drawing.Point(293, 46)
        Me.endH.Name = "endH"
        Me.endH.Size = New System.Drawing.Size(64, 21)
        Me.endH.TabIndex = 10
        '
        'd7
        '
        Me.d7.AutoSize = True
        Me.d7.Location = New System.Drawing.Point(132, 49)
        Me.d7.Name = "d7"
        Me.d7.Size = New System.Drawing.Size(15, 14)
        Me.d7.TabIndex = 7
        Me.d7.UseVisualStyleBackColor = True
        '
        'startH
        '
        Me.startH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.startH.FormattingEnabled = True
        Me.startH.Location = New System.Drawing.Point(153, 46)
        Me.startH.Name = "startH"
        Me.startH.Size = New System.Drawing.Size(64, 21)
        Me.startH.TabIndex = 8
        '
        'd1
        '
        Me.d1.AutoSize = True
        Me.d1.Location = New System.Drawing.Point(6, 49)
        Me.d1.Name = "d1"
        Me.d1.Size = New System.Drawing.Size(15, 14)
        Me.d1.TabIndex = 1
        Me.d1.UseVisualStyleBackColor = True
        '
        'd6
        '
        Me.d6.AutoSize = True
        Me.d6.Location = New System.Drawing.Point(111, 49)
        Me.d6.Name = "d6"
        Me.d6.Size = New System.Drawing.Size(15, 14)
        Me.d6.TabIndex = 6
        Me.d6.UseVisualStyleBackColor = True
        '
        'd5
        '
        Me.d5.AutoSize = True
        Me.d5.Location = New System.Drawing.Point(90, 49)
        Me.d5.Name = "d5"
        Me.d5.Size = New System.Drawing.Size(15, 14)
        Me.d5.TabIndex = 5
        Me.d5.UseVisualStyleBackColor = True
        '
        'd4
        '
        Me.d4.AutoSize = True
        Me.d4.Location = New System.Drawing.Point(69, 49)
        Me.d4.Name = "d4"
        Me.d4.Size = New System.Drawing.Size(15, 14)
        Me.d4.TabIndex = 4
        Me.d4.UseVisualStyleBackColor = True
        '
        'd3
        '
        Me.d3.AutoSize = True
        Me.d3.Location = New System.Drawing.Point(48, 49)
        Me.d3.Name = "d3"
        Me.d3.Size = New System.Drawing.Size(15, 14)
        Me.d3.TabIndex = 3
        Me.d3.UseVisualStyleBackColor = True
        '
        'd2
        '
        Me.d2.AutoSize = True
        Me.d2.Location = New System.Drawing.Point(27, 49)
        Me.d2.Name = "d2"
        Me.d2.Size = New System.Drawing.Size(15, 14)
        Me.d2.TabIndex = 2
        Me.d2.UseVisualStyleBackColor = True
        '
        'FasciaOrariaSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupDataBox)
        Me.Name = "FasciaOrariaSelect"
        Me.Size = New System.Drawing.Size(475, 82)
        Me.GroupDataBox.ResumeLayout(False)
        Me.GroupDataBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBoxListDataTime As System.Windows.Forms.ComboBox
    Friend WithEvents GroupDataBox As System.Windows.Forms.GroupBox
    Public WithEvents endM As System.Windows.Forms.ComboBox
    Public WithEvents startM As System.Windows.Forms.ComboBox
    Public WithEvents endH As System.Windows.Forms.ComboBox
    Private WithEvents d7 As System.Windows.Forms.CheckBox
    Public WithEvents startH As System.Windows.Forms.ComboBox
    Private WithEvents d1 As System.Windows.Forms.CheckBox
    Private WithEvents d6 As System.Windows.Forms.CheckBox
    Private WithEvents d5 As System.Windows.Forms.CheckBox
    Private WithEvents d4 As System.Windows.Forms.CheckBox
    Private WithEvents d3 As System.Windows.Forms.CheckBox
    Private WithEvents d2 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTipData As System.Windows.Forms.ToolTip
    Friend WithEvents VScrollBar As System.Windows.Forms.VScrollBar

End Class
