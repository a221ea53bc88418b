<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FasciaOrariaOnlyReadSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ComboBoxListDataTime = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.endM2 = New System.Windows.Forms.Label
        Me.endH2 = New System.Windows.Forms.Label
        Me.startM2 = New System.Windows.Forms.Label
        Me.startH2 = New System.Windows.Forms.Label
        Me.endM1 = New System.Windows.Forms.Label
        Me.endH1 = New System.Windows.Forms.Label
        Me.startM1 = New System.Windows.Forms.Label
        Me.startH1 = New System.Windows.Forms.Label
        Me.d7 = New System.Windows.Forms.CheckBox
        Me.d1 = New System.Windows.Forms.CheckBox
        Me.d6 = New System.Windows.Forms.CheckBox
        Me.d5 = New System.Windows.Forms.CheckBox
        Me.d4 = New System.Windows.Forms.CheckBox
        Me.d3 = New System.Windows.Forms.CheckBox
        Me.d2 = New System.Windows.Forms.CheckBox
        Me.ToolTipData = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBoxListDataTime
        '
        Me.ComboBoxListDataTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxListDataTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxListDataTime.FormattingEnabled = True
        Me.ComboBoxListDataTime.Location = New System.Drawing.Point(6, 19)
        Me.ComboBoxListDataTime.Name = "ComboBoxListDataTime"
        Me.ComboBoxListDataTime.Size = New System.Drawing.Size(429, 24)
        Me.ComboBoxListDataTime.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.endM2)
        Me.GroupBox1.Controls.Add(Me.endH2)
        Me.GroupBox1.Controls.Add(Me.startM2)
        Me.GroupBox1.Controls.Add(Me.startH2)
        Me.GroupBox1.Controls.Add(Me.endM1)
        Me.GroupBox1.Controls.Add(Me.endH1)
        Me.GroupBox1.Controls.Add(Me.startM1)
        Me.GroupBox1.Controls.Add(Me.startH1)
        Me.GroupBox1.Controls.Add(Me.d7)
        Me.GroupBox1.Controls.Add(Me.d1)
        Me.GroupBox1.Controls.Add(Me.d6)
        Me.GroupBox1.Controls.Add(Me.d5)
        Me.GroupBox1.Controls.Add(Me.d4)
        Me.GroupBox1.Controls.Add(Me.d3)
        Me.GroupBox1.Controls.Add(Me.d2)
        Me.GroupBox1.Controls.Add(Me.ComboBoxListDataTime)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(452, 73)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'endM2
        '
        Me.endM2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.endM2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.endM2.Location = New System.Drawing.Point(408, 43)
        Me.endM2.Name = "endM2"
        Me.endM2.Size = New System.Drawing.Size(30, 22)
        Me.endM2.TabIndex = 22
        Me.endM2.Text = " "
        '
        'endH2
        '
        Me.endH2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.endH2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.endH2.Location = New System.Drawing.Point(372, 43)
        Me.endH2.Name = "endH2"
        Me.endH2.Size = New System.Drawing.Size(30, 22)
        Me.endH2.TabIndex = 21
        Me.endH2.Text = " "
        '
        'startM2
        '
        Me.startM2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.startM2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.startM2.Location = New System.Drawing.Point(333, 43)
        Me.startM2.Name = "startM2"
        Me.startM2.Size = New System.Drawing.Size(30, 22)
        Me.startM2.TabIndex = 20
        Me.startM2.Text = " "
        '
        'startH2
        '
        Me.startH2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.startH2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.startH2.Location = New System.Drawing.Point(297, 43)
        Me.startH2.Name = "startH2"
        Me.startH2.Size = New System.Drawing.Size(30, 22)
        Me.startH2.TabIndex = 19
        Me.startH2.Text = " "
        '
        'endM1
        '
        Me.endM1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.endM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.endM1.Location = New System.Drawing.Point(261, 43)
        Me.endM1.Name = "endM1"
        Me.endM1.Size = New System.Drawing.Size(30, 22)
        Me.endM1.TabIndex = 18
        Me.endM1.Text = " "
        '
        'endH1
        '
        Me.endH1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.endH1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.endH1.Location = New System.Drawing.Point(225, 43)
        Me.endH1.Name = "endH1"
        Me.endH1.Size = New System.Drawing.Size(30, 22)
        Me.endH1.TabIndex = 17
        Me.endH1.Text = " "
        '
        'startM1
        '
        Me.startM1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.startM1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.startM1.Location = New System.Drawing.Point(189, 43)
        Me.startM1.Name = "startM1"
        Me.startM1.Size = New System.Drawing.Size(30, 22)
        Me.startM1.TabIndex = 16
        Me.startM1.Text = " "
        '
        'startH1
        '
        Me.startH1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.startH1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.startH1.Location = New System.Drawing.Point(153, 43)
        Me.startH1.Name = "startH1"
        Me.startH1.Size = New System.Drawing.Size(30, 22)
        Me.startH1.TabIndex = 15
        Me.startH1.Text = " "
        '
        'd7
        '
        Me.d7.AutoSize = True
        Me.d7.Location = New System.Drawing.Point(132, 48)
        Me.d7.Name = "d7"
        Me.d7.Size = New System.Drawing.Size(15, 14)
        Me.d7.TabIndex = 14
        Me.d7.UseVisualStyleBackColor = True
        '
        'd1
        '
        Me.d1.AutoSize = True
        Me.d1.Location = New System.Drawing.Point(6, 48)
        Me.d1.Name = "d1"
        Me.d1.Size = New System.Drawing.Size(15, 14)
        Me.d1.TabIndex = 8
        Me.d1.UseVisualStyleBackColor = True
        '
        'd6
        '
        Me.d6.AutoSize = True
        Me.d6.Location = New System.Drawing.Point(111, 48)
        Me.d6.Name = "d6"
        Me.d6.Size = New System.Drawing.Size(15, 14)
        Me.d6.TabIndex = 13
        Me.d6.UseVisualStyleBackColor = True
        '
        'd5
        '
        Me.d5.AutoSize = True
        Me.d5.Location = New System.Drawing.Point(90, 48)
        Me.d5.Name = "d5"
        Me.d5.Size = New System.Drawing.Size(15, 14)
        Me.d5.TabIndex = 12
        Me.d5.UseVisualStyleBackColor = True
        '
        'd4
        '
        Me.d4.AutoSize = True
        Me.d4.Location = New System.Drawing.Point(69, 48)
        Me.d4.Name = "d4"
        Me.d4.Size = New System.Drawing.Size(15, 14)
        Me.d4.TabIndex = 11
        Me.d4.UseVisualStyleBackColor = True
        '
        'd3
        '
        Me.d3.AutoSize = True
        Me.d3.Location = New System.Drawing.Point(48, 48)
        Me.d3.Name = "d3"
        Me.d3.Size = New System.Drawing.Size(15, 14)
        Me.d3.TabIndex = 10
        Me.d3.UseVisualStyleBackColor = True
        '
        'd2
        '
        Me.d2.AutoSize = True
        Me.d2.Location = New System.Drawing.Point(27, 48)
        Me.d2.Name = "d2"
        Me.d2.Size = New System.Drawing.Size(15, 14)
        Me.d2.TabIndex = 9
        Me.d2.UseVisualStyleBackColor = True
        '
        'FasciaOrariaOnlyReadSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FasciaOrariaOnlyReadSelect"
        Me.Size = New System.Drawing.Size(462, 81)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBoxListDataTime As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents d7 As System.Windows.Forms.CheckBox
    Private WithEvents d1 As System.Windows.Forms.CheckBox
    Private WithEvents d6 As System.Windows.Forms.CheckBox
    Private WithEvents d5 As System.Windows.Forms.CheckBox
    Private WithEvents d4 As System.Windows.Forms.CheckBox
    Private WithEvents d3 As System.Windows.Forms.CheckBox
    Private WithEvents d2 As System.Windows.Forms.CheckBox
    Friend WithEvents startH1 As System.Windows.Forms.Label
    Friend WithEvents endM1 As System.Windows.Forms.Label
    Friend WithEvents endH1 As System.Windows.Forms.Label
    Friend WithEvents startM1 As System.Windows.Forms.Label
    Friend WithEvents ToolTipData As System.Windows.Forms.ToolTip
    Friend WithEvents endM2 As System.Windows.Forms.Label
    Friend WithEvents endH2 As System.Windows.Forms.Label
    Friend WithEvents startM2 As System.Windows.Forms.Label
    Friend WithEvents startH2 As System.Windows.Forms.Label

End Class
