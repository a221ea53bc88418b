Public Class TaskDoneForm

    Private formP As Form

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub autoPosition()
        If formP Is Nothing = False Then
            Me.StartPosition = FormStartPosition.Manual
            Dim x As Integer = formP.Location.X
            Dim y As Integer = formP.Location.Y

            ' Parent at (100,100), 800x600, pop-up 302x72: x = 100+400-151 = 349, y = 100+300-36 =
            ' 364.
            x += formP.Size.Width / 2
            x -= Me.Size.Width / 2

            y += formP.Size.Height / 2
            y -= Me.Size.Height / 2

            Me.Location = New Point(x, y)
        Else
            Me.StartPosition = FormStartPosition.CenterScreen
        End If
    End Sub

    Private Sub TaskDoneForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by the user or the timer is cancelled and the form only hidden, so one instance
        ' can be shown again; the timer's Close ends up here.
        If e.CloseReason = CloseReason.UserClosing OrElse e.CloseReason = CloseReason.None Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

    Private Sub TaskDoneForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            ShowTimer.Start()
        End If
    End Sub

    Private Sub ShowTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowTimer.Tick
        ShowTimer.Stop()
        Me.Close()
        ' The parent is dropped, so the next showing centres on screen unless FormShow is set
        ' again.
        formP = Nothing
        autoPosition()
    End Sub

    Public WriteOnly Property interval() As Integer
        Set(ByVal value As Integer)
            ShowTimer.Interval = CInt(value)
        End Set
    End Property

    Public WriteOnly Property FormShow() As Form
        Set(ByVal value As Form)
            formP = value
            autoPosition()
        End Set
    End Property

End Class
