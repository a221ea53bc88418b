<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FasciaOrariaWithButton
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
        Me.FasciaOrariaDataForm = New ObjectGraphic.FasciaOraria
        Me.editTime = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'FasciaOrariaDataForm
        '
        Me.FasciaOrariaDataForm.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FasciaOrariaDataForm.Location = New System.Drawing.Point(0, 0)
        Me.FasciaOrariaDataForm.Name = "FasciaOrariaDataForm"
        Me.FasciaOrariaDataForm.Size = New System.Drawing.Size(450, 63)
        Me.FasciaOrariaDataForm.TabIndex = 0
        '
        'editTime
        '
        Me.editTime.Location = New System.Drawing.Point(456, 18)
        Me.editTime.Name = "editTime"
        Me.editTime.Size = New System.Drawing.Size(92, 33)
        Me.editTime.TabIndex = 1
        Me.editTime.Text = "Edit"
        Me.editTime.UseVisualStyleBackColor = True
        '
        'FasciaOrariaWithButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.editTime)
        Me.Controls.Add(Me.FasciaOrariaDataForm)
        Me.Name = "FasciaOrariaWithButton"
        Me.Size = New System.Drawing.Size(558, 63)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents editTime As System.Windows.Forms.Button
    Public WithEvents FasciaOrariaDataForm As FasciaOraria

End Class
