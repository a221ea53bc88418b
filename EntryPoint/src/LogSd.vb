Imports System.Globalization

''' <summary>
''' Scarico e pulizia del log della scheda SD del lettore: ogni scarico diventa un evento
''' (EventSdLog) con le sue righe (DataSdLog), che ViewLog mostra.
''' </summary>
Public Class LogSd

    ''' <summary>
    ''' Byte del log per ogni trasferimento (setReadDataLogger ne accetta al piu' 250).
    ''' </summary>
    Private Const lenBlockLog As Byte = 250

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        initObjectForm()
    End Sub

#Region "Inizializzazione form"
    Private Sub initObjectForm()
        '###### Inizializza tabella eventi: l'id resta nascosto
        Dim lNameColumns() As String = GestioneDb.Table_EventSdLog._AllColumnsName
        Me.eventList.dataGridViewTextBoxColumn(lNameColumns.Length, "", lNameColumns)
        Me.eventList.dataGridViewTextBoxColumnHeaderText(New String() {"Id", "Data/ora", "Descrizione"})
        Me.eventList.configDefaultDataView()
        Me.eventList.RowHeadersVisible = False
        Me.eventList.Columns(0).Visible = False
    End Sub

    ''' <summary>
    ''' Stato della scheda SD e log gia' scaricati.
    ''' </summary>
    Private Sub loadEventList()
        If ShareCommunicationDev.isSdCardReady() Then
            sdState.Text = "Scheda SD pronta"
        Else
            sdState.Text = "Scheda SD non pronta o lettore non collegato"
        End If
        Me.eventList.Rows.Clear()
        Dim table As DataTable = SqlTBEventSdLog.selectEventSdLog()
        If table Is Nothing Then Exit Sub
        For Each row As DataRow In table.Rows
            Me.eventList.addRow(row.ItemArray, False)
        Next
    End Sub
#End Region

#Region "Scarico log"
    ''' <summary>
    ''' Scarica tutto il log, lo registra come nuovo evento, pulisce il log del lettore e mostra
    ''' l'evento in ViewLog.
    ''' </summary>
    Private Sub downloadLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downloadLog.Click
        If ShareData.h680P.getConnectionState <> H680Protocol.H680Communication.ConnectionMessageState.connectionOpened Then
            MessBoxReader.connectionNotValid()
            Exit Sub
        End If
        Dim size As UInt32
        If Not ShareCommunicationDev.isSdCardReady() OrElse Not ShareCommunicationDev.startReadDataLog(size) Then
            MessBoxReader.sdCardNotReady()
            loadEventList()
            Exit Sub
        End If

        Dim log As New System.Text.StringBuilder
        While log.Length < size
            Dim data() As Char = ShareCommunicationDev.transferDataLog(log.Length, CByte(Math.Min(lenBlockLog, size - log.Length)))
            If data Is Nothing Then
                MessBoxReader.sdCardNotReady()
                Exit Sub
            End If
            log.Append(data)
        End While

        Dim idEvent As String = storeLog(log.ToString)
        If idEvent IsNot Nothing Then
            ShareCommunicationDev.cleanDataLog()
            showEvent(idEvent)
        End If
        loadEventList()
    End Sub

    ''' <summary>
    ''' Ogni riga del log (data e ora;lettore;card;credito;regola;esito) diventa una riga DataSdLog
    ''' del nuovo evento; la data va come data OLE in testo invariante, che ViewLog rilegge con la
    ''' virgola decimale della cultura italiana.
    ''' Nothing quando il log e' vuoto o l'evento non si registra.
    ''' </summary>
    Private Function storeLog(ByVal text As String) As String
        Dim lines() As String = text.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        If lines.Length = 0 Then Return Nothing
        Dim message As String = String.Format("Lettore {0}: {1} registrazioni", lines(0).Split(";"c)(1), lines.Length)
        Dim idEvent As String = SqlTBEventSdLog.newEventSdLog(DateTime.Now.ToString, message)
        If idEvent Is Nothing Then Return Nothing

        For i As Integer = 0 To lines.Length - 1
            Dim field() As String = lines(i).Split(";"c)
            Dim lDate As DateTime = DateTime.ParseExact(field(0), "dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture)
            Dim datastore() As String = {idEvent, i.ToString, lDate.ToOADate.ToString(CultureInfo.InvariantCulture),
                                         UInt32.Parse(field(2), NumberStyles.HexNumber).ToString, field(3), field(4), CBool(field(5)).ToString}
            SqlTBDataSdLog.newDataSdLog(datastore)
        Next
        Return idEvent
    End Function
#End Region

#Region "Eventi scaricati"
    ''' <summary>
    ''' ViewLog carica i dati quando diventa visibile: si nasconde prima di cambiargli evento.
    ''' </summary>
    Private Sub showEvent(ByVal idEvent As String)
        Dim form As ViewLog = ShareForms.ViewLog(False)
        form.Visible = False
        form.idEventSdLog = idEvent
        ShareForms.ViewLog(True)
    End Sub

    Private Sub viewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewLog.Click
        If eventList.CurrentRow Is Nothing Then Exit Sub
        showEvent(CStr(eventList.CurrentRow.Cells(0).Value))
    End Sub

    ''' <summary>
    ''' Toglie l'evento scelto con tutte le sue righe.
    ''' </summary>
    Private Sub removeLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeLog.Click
        If eventList.CurrentRow Is Nothing Then Exit Sub
        Dim idEvent As String = CStr(eventList.CurrentRow.Cells(0).Value)
        SqlTBDataSdLog.remDataSdLog(idEvent)
        SqlTBEventSdLog.remEventsdLog(idEvent)
        loadEventList()
    End Sub
#End Region

#Region "Evento finestra"
    Private Sub LogSd_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            loadEventList()
        End If
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub LogSd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

    Private Sub closeLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeLog.Click
        Me.Visible = False
    End Sub
#End Region
End Class
