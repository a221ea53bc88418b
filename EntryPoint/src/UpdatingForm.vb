''' <summary>
''' Form that sends a firmware update file to the reader and shows its progress and a log.
''' updateFirmware lets the user pick a file and passes it to sendFirmwareFile. sendFirmwareFile
''' checks that the connection is open and that the file starts with ShareData.targetUpgrade, sends
''' the file in blocks through ShareCommunicationDev.sendFirmware, and then calls startUpdate. It
''' reports each step through the path, appendLogger and updateProgressValue properties. When the
''' user closes the form it is only hidden, so the same instance and its log remain available.
''' </summary>
Public Class UpdatingForm

    ''' <summary>
    ''' Byte del file per ogni comando sendFirmware (setUpdateFirmware ne accetta al piu' 251).
    ''' </summary>
    Private Const lenBlockFirmware As Integer = 240

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

    End Sub

    Private Sub UpdatingForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub UpdatingForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sceglie il file di aggiornamento e lo invia al lettore.
    ''' </summary>
    Public Sub updateFirmware()
        Dim dialog As New OpenFileDialog
        dialog.Title = "File di aggiornamento del lettore"
        dialog.Filter = "Aggiornamento (*.bin)|*.bin|Tutti i file (*.*)|*.*"
        If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sendFirmwareFile(dialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Un file di aggiornamento inizia con il testo del lettore a cui e' destinato (targetUpgrade):
    ''' va al lettore intero, a blocchi, con avanzamento e log, poi il lettore lo installa.
    ''' </summary>
    Public Function sendFirmwareFile(ByVal fileName As String) As Boolean
        If ShareData.h680P.getConnectionState <> H680Protocol.H680Communication.ConnectionMessageState.connectionOpened Then
            MessBoxReader.connectionNotValid()
            Return False
        End If
        Dim data() As Byte = IO.File.ReadAllBytes(fileName)
        ' Math.Min keeps GetString in range for a file shorter than the tag; such a file yields a
        ' shorter string, fails the comparison and is rejected.
        If System.Text.Encoding.ASCII.GetString(data, 0, Math.Min(data.Length, ShareData.targetUpgrade.Length)) <> ShareData.targetUpgrade Then
            MessBoxReader.fileNotFirmware()
            Return False
        End If

        Dim form As UpdatingForm = ShareForms.UpdatingForm(True)
        path = fileName
        appendLogger(False) = String.Format("Invio di {0} byte", data.Length) & vbCrLf
        updateProgressValue(False) = 0
        ' For a 500-byte file the blocks are 0–240, 240–480 and 480–500; fine caps the last block
        ' at the file length.
        For inizio As Integer = 0 To data.Length - 1 Step lenBlockFirmware
            Dim fine As Integer = Math.Min(inizio + lenBlockFirmware, data.Length)
            If Not ShareCommunicationDev.sendFirmware(inizio, fine, data) Then
                ' A failed block stops the transfer, and startUpdate is never called; the log
                ' reports the offset where that block starts.
                appendLogger(True) = String.Format("Invio interrotto al byte {0}", inizio)
                Return False
            End If
            ' Multiplying before the integer division keeps the bar proportional to the bytes
            ' sent; with Maximum 100, fine 240 of 500 gives 48.
            updateProgressValue(False) = fine * updateProgress.Maximum \ data.Length
            updateProgress.Refresh()
        Next
        appendLogger(True) = "File inviato"
        If Not ShareCommunicationDev.startUpdate() Then
            appendLogger(True) = "Aggiornamento non riuscito"
            Return False
        End If
        appendLogger(True) = "Aggiornamento avviato"
        Return True
    End Function

    Public WriteOnly Property path() As String
        Set(ByVal value As String)
            pathText.Text = value
        End Set
    End Property

    Default Public WriteOnly Property appendLogger(ByVal append As Boolean) As String
        Set(ByVal Value As String)
            ' True adds the text as a new line; False replaces the whole log and adds no line
            ' break.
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
                ' An increment that would pass Maximum is ignored rather than clipped, whereas
                ' False sets the absolute value directly.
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
