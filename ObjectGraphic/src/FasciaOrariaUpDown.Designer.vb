<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FasciaOrariaUpDown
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
        Me.FasciaOrariaScroll = New System.Windows.Forms.VScrollBar
        Me.FasciaOrariaDataForm = New ObjectGraphic.FasciaOraria
        Me.SuspendLayout()
        '
        'FasciaOrariaScroll
        '
        Me.FasciaOrariaScroll.Location = New System.Drawing.Point(456, 3)
        Me.FasciaOrariaScroll.Maximum = 32
        Me.FasciaOrariaScroll.Name = "FasciaOrariaScroll"
        Me.FasciaOrariaScroll.Size = New System.Drawing.Size(19, 63)
        Me.FasciaOrariaScroll.TabIndex = 1
        '
        'FasciaOrariaDataForm
        '
        Me.FasciaOrariaDataForm.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FasciaOrariaDataForm.Location = New System.Drawing.Point(3, 3)
        Me.FasciaOrariaDataForm.Name = "FasciaOrariaDataForm"
        Me.FasciaOrariaDataForm.Size = New System.Drawing.Size(450, 63)
        Me.FasciaOrariaDataForm.TabIndex = 0
        '
        'FasciaOrariaUpDown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FasciaOrariaScroll)
        Me.Controls.Add(Me.FasciaOrariaDataForm)
        Me.Name = "FasciaOrariaUpDown"
        Me.Size = New System.Drawing.Size(482, 67)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents FasciaOrariaDataForm As FasciaOraria
    Friend WithEvents FasciaOrariaScroll As System.Windows.Forms.VScrollBar

End Class
