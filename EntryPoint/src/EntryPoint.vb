''' <summary>
''' Finestra principale MDI: apre il database dell'applicazione e quello di lavoro, cerca i lettori
''' e dal menu apre ogni finestra attraverso il suo accessore in ShareForms.
''' </summary>
Public Class EntryPoint

    Private Const nameApplication As String = "Gestione card RFID"

    Public Sub New()
        InitializeComponent()
        ' Prima di ogni finestra figlia: ShareForms le da' mainForm come MdiParent.
        ShareData.mainForm = Me
        Me.Text = nameForm
    End Sub

    ''' <summary>
    ''' Prefisso del titolo: ManDbFile vi aggiunge il percorso del file di lavoro.
    ''' </summary>
    Public ReadOnly Property nameForm() As String
        Get
            Return nameApplication
        End Get
    End Property

#Region "Avvio e chiusura"
    ''' <summary>
    ''' Services run in this order: the mailbox and databases first, then window placement and the
    ''' working file, and the readers last. Child forms built from ShareForms rely on what is set up
    ''' before them.
    ''' </summary>
    Private Sub EntryPoint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Lettore subscribes to PostMan.PutIntoMailbox in its constructor, so PostMan must exist
        ' before any child window is built.
        ShareData.PostMan = New GlobalEvents.Postman
        ShareData.dbGestione = New GestioneDb
        ShareData.formStyle = New FormStyle
        ShareData.Fonts.FontsDataGridView.ColumnHeadersDefaultCellStyle = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        ShareData.Fonts.FontsDataGridView.RowHeadersDefaultCellStyle = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
        ShareData.Fonts.FontsDataGridView.DefaultCellStyle = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
        ' This form's window handle goes to H680Communication together with the vendor and product
        ' ids from the settings.
        ShareData.h680P = New H680Protocol.H680Communication(My.Settings.VendorId, My.Settings.ProductId, Me.Handle)

        'database dell'applicazione, ripristinato dalla risorsa se manca
        If ShareData.dbGestione.openApplicationDb() <> GestioneDb.OpenApplicationDbMessage.fileOpened Then
            ' When openApplicationDb reports a failure but gives no exception, the message box
            ' shows the bare file name instead.
            Dim appError As Exception = ShareData.dbGestione._getErrorMessage
            MessageBox.Show(If(appError Is Nothing, "dbFile.sdf", appError.Message), "Errore database applicazione", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Position and size come from dbGestione, which FormClosing updates through setLocation
        ' and setSize, so the window reopens where it was left.
        Me.Location = ShareData.dbGestione.getLocation()
        Me.Size = ShareData.dbGestione.getSize()

        'database di lavoro: senza un file valido si apre ManDbFile per sceglierne o crearne uno
        Dim path As String = ShareData.dbGestione.getUserDbPath()
        ' AndAlso runs checkOpenDb only after openUserDb returns openOk. Either failure goes to
        ' the Else branch. On success the title becomes, for example, "Gestione card RFID file di
        ' lavoro: lavoro.sdf".
        If ShareData.dbGestione.openUserDb(path) = GestioneDb.OpenUserDbMessage.openOk AndAlso ShareData.checkOpenDb() Then
            Me.Text = String.Format("{0} file di lavoro: {1}", nameForm, path)
        Else
            ' A file that opened but failed checkOpenDb is closed here as well, so ManDbFile
            ' starts with no working database open.
            ShareData.dbGestione.closeDb()
            ShareForms.ManDbFile(True)
        End If

        'lettori
        AddHandler ShareData.h680P.myDeviceAttached, AddressOf h680P_myDeviceAttached
        ' Both handlers are attached before enableHandler and the first FindTheHid. After that,
        ' the list built below is kept current only by these two handlers.
        AddHandler ShareData.h680P.myDeviceRemoved, AddressOf h680P_myDeviceRemoved
        ShareData.h680P.enableHandler()
        ShareData.deviceAttachedList.AddRange(ShareData.h680P.FindTheHid())
        openReader()
        ShareData.loadSectorList()
    End Sub

    Private Sub EntryPoint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Le finestre figlie annullano la propria chiusura per nascondersi: il programma si chiude comunque.
        e.Cancel = False
        ' The window geometry is written through dbGestione, so it must come before
        ' closeAllDbConnection.
        ShareData.dbGestione.setLocation(Me.Location)
        ShareData.dbGestione.setSize(Me.Size)
        ShareData.dbGestione.closeAllDbConnection()
    End Sub
#End Region

#Region "Lettori collegati"
    Private Sub h680P_myDeviceAttached(ByRef hid As List(Of H680Protocol.H680DevInfo))
        For Each dev As H680Protocol.H680DevInfo In hid
            ' Only devices that Contains does not already find are added, so an attach event
            ' repeated for the same reader adds no duplicate.
            If Not ShareData.deviceAttachedList.Contains(dev) Then ShareData.deviceAttachedList.Add(dev)
        Next
        ' The managed reader is reopened first, and only then are the windows notified, so they
        ' see an open connection when they reload.
        openReader()
        sendConnDevices()
    End Sub

    ''' <summary>
    ''' L'elenco diventa quello dei lettori che rispondono ora.
    ''' </summary>
    Private Sub h680P_myDeviceRemoved(ByRef hid As List(Of H680Protocol.H680DevInfo))
        ' The hid argument is ignored: the list is rebuilt from a fresh FindTheHid scan, so a
        ' reader that no longer answers drops out.
        ShareData.deviceAttachedList.Clear()
        ShareData.deviceAttachedList.AddRange(ShareData.h680P.FindTheHid())
        openReader()
        sendConnDevices()
    End Sub

    ''' <summary>
    ''' La ricerca lascia chiuso il lettore gestito (l'ultimo trovato): si riapre per i comandi delle finestre.
    ''' </summary>
    Private Sub openReader()
        ' With an empty list nothing is opened. The connection stays as FindTheHid left it.
        If ShareData.deviceAttachedList.Count > 0 Then ShareData.h680P.openConnection()
    End Sub

    ''' <summary>
    ''' Avvisa le finestre aperte che l'elenco dei lettori collegati e' cambiato.
    ''' </summary>
    Private Sub sendConnDevices()
        ' The device list itself is the payload. Lettore's MailBox reacts to ConnDevices by
        ' reloading its reader list.
        Dim loadEnvelope As New GlobalEvents.Envelope(Nothing, Nothing, ShareData.DataCommandMessage.ConnDevices, ShareData.deviceAttachedList)
        ShareData.PostMan.loadEnvelope(loadEnvelope)
        ' loadEnvelope only queues the message. deliveryLetters is what hands it to the subscribed
        ' windows.
        ShareData.PostMan.deliveryLetters()
    End Sub
#End Region

#Region "Menu"
    Private Sub MenuManDbFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuManDbFile.Click
        ShareForms.ManDbFile(True)
    End Sub

    Private Sub MenuEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEsci.Click
        Me.Close()
    End Sub

    Private Sub MenuCardAndUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCardAndUser.Click
        ShareForms.CardAndUser(True)
    End Sub

    Private Sub MenuOnlySetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOnlySetup.Click
        ShareForms.OnlySetup(True)
    End Sub

    Private Sub MenuTools_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTools.Click
        ShareForms.Tools(True)
    End Sub

    Private Sub MenuOnlyOneDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOnlyOneDay.Click
        ShareForms.OnlyOneDay(True)
    End Sub

    Private Sub MenuRefillMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRefillMoney.Click
        ShareForms.RefillMoney(True)
    End Sub

    Private Sub MenuReportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuReportData.Click
        ShareForms.ReportData(True)
    End Sub

    Private Sub MenuReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuReader.Click
        ShareForms.Reader(True)
    End Sub

    Private Sub MenuInfoFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInfoFirmware.Click
        ' Unlike the other accessors, InfoFirmware takes no argument and returns the form, so Show
        ' is called here.
        ShareForms.InfoFirmware().Show()
    End Sub

    Private Sub MenuConfigureClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConfigureClock.Click
        ' ConfigureClock is shown the same way, through the form its accessor returns.
        ShareForms.ConfigureClock().Show()
    End Sub

    Private Sub MenuLogSdCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLogSdCard.Click
        ShareForms.LogSdCard(True)
    End Sub

    Private Sub MenuViewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuViewLog.Click
        ShareForms.ViewLog(True)
    End Sub

    Private Sub MenuOperationSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOperationSummary.Click
        ShareForms.OperationSummary(True)
    End Sub

    Private Sub MenuUpdatingForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUpdatingForm.Click
        ' False fetches the form without the accessor showing it. The update is then started
        ' directly through updateFirmware.
        ShareForms.UpdatingForm(False).updateFirmware()
    End Sub

    Private Sub MenuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInfo.Click
        ShareForms.Info(True)
    End Sub
#End Region

End Class
