Public Class UpdatingForm

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

    End Sub

    Private Sub UpdatingForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub UpdatingForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling and hiding keeps the form alive, so it can be shown again for the next
        ' update.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Public WriteOnly Property path() As String
        Set(ByVal value As String)
            pathText.Text = value
        End Set
    End Property

    ''' <summary>
    ''' With True the text is added as a new line; with False it replaces the whole log.
    ''' </summary>
    Default Public WriteOnly Property appendLogger(ByVal append As Boolean) As String
        Set(ByVal Value As String)
            If append Then
                logger.AppendText(Value + vbCrLf)
            Else
                logger.Text = Value
            End If
        End Set
    End Property
    Public WriteOnly Property updateProgressValue(ByVal append As Boolean) As Integer
        Set(ByVal Value As Integer)
            If append Then
                ' An increment that would pass Maximum (15 in the designer) is dropped whole, not
                ' clamped.
                If updateProgress.Value + Value <= updateProgress.Maximum Then
                    updateProgress.Value += Value
                    updateProgress.Refresh()
                End If
            Else
                updateProgress.Value = Value
            End If
        End Set
    End Property
End Class
