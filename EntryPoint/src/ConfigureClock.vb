''' <summary>
''' Legge l'orologio del lettore e lo imposta all'ora del PC.
''' </summary>
Public Class ConfigureClock

    ''' <summary>
    ''' Legge l'orologio del lettore; senza connessione avvisa soltanto.
    ''' </summary>
    Private Sub loadClock()
        Dim clock As DateTime
        clockPc.Text = DateTime.Now.ToString
        If ShareData.h680P.getConnectionState <> H680Protocol.H680Communication.ConnectionMessageState.connectionOpened Then
            clockReader.Clear()
            MessBoxReader.connectionNotValid()
        ElseIf ShareCommunicationDev.getRealTimeClock(clock) Then
            clockReader.Text = clock.ToString
        Else
            clockReader.Clear()
        End If
    End Sub

    Private Sub readClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readClock.Click
        loadClock()
    End Sub

    ''' <summary>
    ''' Il lettore prende l'ora del PC, poi si rilegge.
    ''' </summary>
    Private Sub setClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setClock.Click
        ShareCommunicationDev.setRealTimeClock(DateTime.Now)
        loadClock()
    End Sub

    Private Sub ConfigureClock_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            loadClock()
        End If
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub ConfigureClock_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

    Private Sub closeClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeClock.Click
        Me.Visible = False
    End Sub
End Class
