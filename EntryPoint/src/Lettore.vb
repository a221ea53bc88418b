Imports H680Protocol

''' <summary>
''' I lettori collegati (deviceAttachedList) e l'invio del setup al lettore scelto: scelto un
''' lettore dall'elenco, la comunicazione con esso si apre e resta aperta per le altre finestre.
''' </summary>
Public Class Lettore

    ''' <summary>
    ''' Byte di setup per ogni comando di scrittura o lettura della RAM (la lettura ne da' al piu' 248).
    ''' </summary>
    Private Const lenBlockSetup As Integer = 200

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        '---- inizializzo la posta-------
        AddHandler ShareData.PostMan.PutIntoMailbox, AddressOf MailBox
    End Sub

#Region "Lettori collegati"
    ''' <summary>
    ''' Ricarica l'elenco dei lettori trovati; ognuno si descrive con il suo id e quello dell'impianto.
    ''' </summary>
    Private Sub loadReaderList()
        readerList.Items.Clear()
        For Each dev As H680DevInfo In ShareData.deviceAttachedList
            dev.loadData(String.Format("Lettore {0} - impianto {1}", dev.idReader, dev.idPlant))
            readerList.Items.Add(dev)
        Next
    End Sub

    ''' <summary>
    ''' I lettori dell'archivio di lavoro, di cui si puo' inviare il setup.
    ''' </summary>
    Private Sub loadReaderDb()
        readerDb.Items.Clear()
        Dim list() As ListComboBoxView = SqlTBReaderList.loadComboReaderList()
        If list IsNot Nothing Then readerDb.Items.AddRange(list)
    End Sub

    ''' <summary>
    ''' Il lettore scelto diventa quello gestito da h680P e la comunicazione con esso si apre.
    ''' </summary>
    Private Sub readerList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles readerList.SelectedIndexChanged
        Dim dev As H680DevInfo = TryCast(readerList.SelectedItem, H680DevInfo)
        If dev Is Nothing Then Exit Sub
        ShareData.h680P.closeConnection()
        ShareData.h680P._deviceManaged = dev
        If ShareData.h680P.openConnection() <> H680Communication.MessageConnection.okReadWrite Then
            MessBoxReader.connectionNotValid()
        End If
    End Sub

    Private Sub MailBox(ByRef message As GlobalEvents.Envelope)
        Select Case CType(message.DataDescriptionMessage, ShareData.DataCommandMessage)
            Case ShareData.DataCommandMessage.ConnDevices
                loadReaderList()
        End Select
    End Sub
#End Region

#Region "Setup"
    ''' <summary>
    ''' DbSetupFusion costruisce il setup del lettore scelto nell'archivio; il setup va nella RAM del
    ''' lettore collegato, poi nella sua flash, e si rilegge per confrontarlo.
    ''' </summary>
    Private Sub sendSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendSetup.Click
        Dim item As ListComboBoxView = TryCast(readerDb.SelectedItem, ListComboBoxView)
        If readerList.SelectedItem Is Nothing Or item Is Nothing Then
            MessBoxReader.readerNotSelected()
            Exit Sub
        End If
        If ShareData.h680P.getConnectionState <> H680Communication.ConnectionMessageState.connectionOpened Then
            MessBoxReader.connectionNotValid()
            Exit Sub
        End If

        ShareData.dbSetupFusion.loadDataFromDbIntoSetup(CStr(DirectCast(item.getObject(), DataRow)(SqlTBReaderList.Table_ReaderList.Id)))
        Dim image() As Byte = ShareData.rfidSetup.readAllDataSetup().dataValueBytes

        Dim sent As Boolean = True
        For inizio As Integer = 0 To image.Length - 1 Step lenBlockSetup
            sent = sent AndAlso ShareCommunicationDev.writeSetupDataRam(inizio, Math.Min(inizio + lenBlockSetup, image.Length), image)
        Next
        sent = sent AndAlso ShareCommunicationDev.saveSetupFlash()

        Dim back() As Byte = readSetupDevice()
        If sent And back IsNot Nothing AndAlso back.SequenceEqual(image) Then
            setupState.Text = "Setup inviato e salvato: il lettore lo rilegge uguale."
        Else
            setupState.Text = "Setup non inviato: il lettore non lo rilegge uguale."
        End If
    End Sub

    Private Sub readSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readSetup.Click
        If ShareData.h680P.getConnectionState <> H680Communication.ConnectionMessageState.connectionOpened Then
            MessBoxReader.connectionNotValid()
            Exit Sub
        End If
        If readSetupDevice() Is Nothing Then
            setupState.Text = "Setup non letto."
        Else
            setupState.Text = "Setup letto dal lettore."
        End If
    End Sub

    ''' <summary>
    ''' Rilegge dalla RAM del lettore un setup lungo quanto quello della libreria, lo carica nella
    ''' libreria e mostra id del lettore e dell'impianto che contiene. Nothing se la lettura fallisce.
    ''' </summary>
    Private Function readSetupDevice() As Byte()
        Dim len As Integer = ShareData.rfidSetup.lengthDataSetup()
        Dim back As New List(Of Byte)
        For inizio As Integer = 0 To len - 1 Step lenBlockSetup
            Dim data() As Byte = ShareCommunicationDev.readSetupDataRam(inizio, Math.Min(lenBlockSetup, len - inizio))
            If data Is Nothing Then
                idReaderRead.Clear()
                idPlantRead.Clear()
                Return Nothing
            End If
            back.AddRange(data)
        Next

        ShareData.rfidSetup.writeAllDataSetup(New MessageSetup(back.ToArray))
        Dim value() As Byte = ShareData.rfidSetup.readSetup(New MessageSetup(SetupCommand.id_reader)).dataValueBytes
        idReaderRead.Text = (CInt(value(0)) << 8 Or value(1)).ToString
        value = ShareData.rfidSetup.readSetup(New MessageSetup(SetupCommand.id_plant)).dataValueBytes
        idPlantRead.Text = (CUInt(value(0)) << 24 Or CUInt(value(1)) << 16 Or CUInt(value(2)) << 8 Or value(3)).ToString
        Return back.ToArray
    End Function
#End Region

#Region "Evento finestra"
    Private Sub Lettore_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            loadReaderList()
            loadReaderDb()
        End If
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub Lettore_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

    Private Sub closeReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeReader.Click
        Me.Visible = False
    End Sub
#End Region
End Class
