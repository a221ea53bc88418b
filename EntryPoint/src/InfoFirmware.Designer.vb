<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoFirmware
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.releaseDll = New System.Windows.Forms.TextBox
        Me.setupMinor = New System.Windows.Forms.TextBox
        Me.releaseTxt = New System.Windows.Forms.TextBox
        Me.setupMajor = New System.Windows.Forms.TextBox
        Me.firmMajor = New System.Windows.Forms.TextBox
        Me.debug = New System.Windows.Forms.TextBox
        Me.firmMinor = New System.Windows.Forms.TextBox
        Me.beta = New System.Windows.Forms.TextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.managCardRFidClose = New System.Windows.Forms.ToolStripButton
        Me.GroupBox5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Bisque
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.releaseDll)
        Me.GroupBox5.Controls.Add(Me.setupMinor)
        Me.GroupBox5.Controls.Add(Me.releaseTxt)
        Me.GroupBox5.Controls.Add(Me.setupMajor)
        Me.GroupBox5.Controls.Add(Me.firmMajor)
        Me.GroupBox5.Controls.Add(Me.debug)
        Me.GroupBox5.Controls.Add(Me.firmMinor)
        Me.GroupBox5.Controls.Add(Me.beta)
        Me.GroupBox5.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(5, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(264, 200)
        Me.GroupBox5.TabIndex = 16
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " Release firmware  "
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(7, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Release setup dll"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 18)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Release testuale"
        '
        'releaseDll
        '
        Me.releaseDll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.releaseDll.Location = New System.Drawing.Point(133, 150)
        Me.releaseDll.Name = "releaseDll"
        Me.releaseDll.ReadOnly = True
        Me.releaseDll.Size = New System.Drawing.Size(73, 22)
        Me.releaseDll.TabIndex = 35
        '
        'setupMinor
        '
        Me.setupMinor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.setupMinor.Location = New System.Drawing.Point(230, 98)
        Me.setupMinor.Name = "setupMinor"
        Me.setupMinor.ReadOnly = True
        Me.setupMinor.Size = New System.Drawing.Size(20, 22)
        Me.setupMinor.TabIndex = 34
        '
        'releaseTxt
        '
        Me.releaseTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.releaseTxt.Location = New System.Drawing.Point(6, 50)
        Me.releaseTxt.Name = "releaseTxt"
        Me.releaseTxt.ReadOnly = True
        Me.releaseTxt.Size = New System.Drawing.Size(150, 22)
        Me.releaseTxt.TabIndex = 28
        '
        'setupMajor
        '
        Me.setupMajor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.setupMajor.Location = New System.Drawing.Point(186, 98)
        Me.setupMajor.Name = "setupMajor"
        Me.setupMajor.ReadOnly = True
        Me.setupMajor.Size = New System.Drawing.Size(20, 22)
        Me.setupMajor.TabIndex = 33
        '
        'firmMajor
        '
        Me.firmMajor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.firmMajor.Location = New System.Drawing.Point(6, 98)
        Me.firmMajor.Name = "firmMajor"
        Me.firmMajor.ReadOnly = True
        Me.firmMajor.Size = New System.Drawing.Size(20, 22)
        Me.firmMajor.TabIndex = 29
        '
        'debug
        '
        Me.debug.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.debug.Location = New System.Drawing.Point(138, 98)
        Me.debug.Name = "debug"
        Me.debug.ReadOnly = True
        Me.debug.Size = New System.Drawing.Size(20, 22)
        Me.debug.TabIndex = 32
        '
        'firmMinor
        '
        Me.firmMinor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.firmMinor.Location = New System.Drawing.Point(50, 98)
        Me.firmMinor.Name = "firmMinor"
        Me.firmMinor.ReadOnly = True
        Me.firmMinor.Size = New System.Drawing.Size(20, 22)
        Me.firmMinor.TabIndex = 30
        '
        'beta
        '
        Me.beta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.beta.Location = New System.Drawing.Point(94, 98)
        Me.beta.Name = "beta"
        Me.beta.ReadOnly = True
        Me.beta.Size = New System.Drawing.Size(20, 22)
        Me.beta.TabIndex = 31
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.managCardRFidClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 216)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(277, 60)
        Me.ToolStrip1.TabIndex = 68
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'managCardRFidClose
        '
        Me.managCardRFidClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.managCardRFidClose.Image = My.Resources.Resources.close_32
        Me.managCardRFidClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.managCardRFidClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.managCardRFidClose.Name = "managCardRFidClose"
        Me.managCardRFidClose.Size = New System.Drawing.Size(40, 57)
        Me.managCardRFidClose.Text = "Chiudi"
        Me.managCardRFidClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'InfoFirmware
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SaddleBrown
        Me.ClientSize = New System.Drawing.Size(277, 276)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = My.Resources.Resources.info
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InfoFirmware"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Info firmware"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents releaseDll As System.Windows.Forms.TextBox
    Friend WithEvents setupMinor As System.Windows.Forms.TextBox
    Friend WithEvents releaseTxt As System.Windows.Forms.TextBox
    Friend WithEvents setupMajor As System.Windows.Forms.TextBox
    Friend WithEvents firmMajor As System.Windows.Forms.TextBox
    Friend WithEvents debug As System.Windows.Forms.TextBox
    Friend WithEvents firmMinor As System.Windows.Forms.TextBox
    Friend WithEvents beta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents managCardRFidClose As System.Windows.Forms.ToolStripButton
End Class
