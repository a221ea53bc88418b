''' <summary>
''' Shows a message in labelText with an optional progress bar, and hides itself instead of closing
''' so the same instance can be shown again. The progWait flag is only applied to the layout when
''' the form becomes visible, so it must be set before showing the form to take effect.
''' </summary>
Public Class WaitForm

    Private progWaitSt As Boolean


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        progWait = False

    End Sub


    ''' <summary>
    ''' Switches between a 122-high client area with the bar shown and an 87-high one with the bar
    ''' cut off and hidden.
    ''' </summary>
    Private Sub setForm()
        labelText.SelectionStart = 0
        If progWaitSt Then
            Me.ClientSize = New System.Drawing.Size(370, 122)
            ProgBar.Visible = progWaitSt
        Else
            ' Height 87 cuts off the bar's area, which starts at y 87.
            Me.ClientSize = New System.Drawing.Size(370, 87)
            ProgBar.Visible = progWaitSt
        End If
    End Sub

    Private Sub configForm()
        ' Hiding also raises VisibleChanged, but the layout is only redone when the form is being
        ' shown.
        If Me.Visible Then setForm()

    End Sub

    Private Sub WaitForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling the close keeps the form and its controls alive for reuse.
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub WaitForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        configForm()
    End Sub

    Public Property textData As String
        Get
            textData = labelText.Text
        End Get
        Set(ByVal value As String)
            labelText.Text = value
        End Set
    End Property

    Public ReadOnly Property ProgressBar As ProgressBar
        Get
            ProgressBar = ProgBar

        End Get
    End Property

    ''' <summary>
    ''' Only stores the flag; an already visible form keeps its size until it is hidden and shown
    ''' again.
    ''' </summary>
    Public WriteOnly Property progWait As Boolean
        Set(ByVal value As Boolean)
            progWaitSt = value
        End Set
    End Property

    Private Sub WaitForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
