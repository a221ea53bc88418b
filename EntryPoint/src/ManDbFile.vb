Public Class ManDbFile

    Public Enum StatusModeValues
        normalMode = 0
        dbMode = 1
        stoppedMode = 2
    End Enum

    Public Enum DataSavedValue
        urlSave
        comSave
        languageSave
    End Enum
    ''' <summary>
    ''' Must keep the same order as DataSavedValue, because callers index _dataSaved with the public
    ''' enum and it reads the array filled through these positions.
    ''' </summary>
    Private Enum SavePosition
        urlSave
        comSave
        languageSave
    End Enum

    Private mainForm As EntryPoint
    Private save As Boolean()
    Private bkSave As Boolean()
    Private langSelect As Byte
    Dim notEvents As Boolean
    Private statusMode As Byte
    Private dataUpdate As Int32

    Public Sub New()
        InitializeComponent()
        dataUpdate = 0
    End Sub

    Public Sub enableMdiParent(ByVal data As Boolean)
        If data Then
            Me.MdiParent = ShareData.mainForm
        Else
            Me.MdiParent = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only stoppedMode disables the group. Any other value leaves it unchanged.
    ''' </summary>
    Private Sub configureByStatus(ByVal value As Byte)
        'configurazione form
        If value = StatusModeValues.normalMode Then
            groupBoxDb.Enabled = True

        ElseIf value = StatusModeValues.dbMode Then
            groupBoxDb.Enabled = True
        
        ElseIf value = StatusModeValues.stoppedMode Then
            groupBoxDb.Enabled = False
        End If
    End Sub

    Public Sub nameDbDialogResult()
        Dim result As GestioneDb.NewDbUserMessage
        Dim resultlud As Byte
        'acquisizione dialog result
        resultlud = ShareForms._nameFormDb.DialogResult

        'trattamento del risultato dialogResult
        If resultlud = Windows.Forms.DialogResult.OK Then
            ' Joins the folder from the folder dialog with the name from the name form, e.g.
            ' folder C:\Data and name test give C:\Data\test.
            toolsUrlDB.Text &= "\" & ShareForms._nameFormDb._nameFormDBTextlNameValue
            ' On success urlSave is set, so Ok opens the new file. On failure the box goes back to
            ' the path in use and that file is opened again.
            ShareData.dbGestione._userDB.closeConnectionDB()
            result = ShareData.dbGestione.newDbUser(toolsUrlDB.Text)
            resultlud = result
            If resultlud = GestioneDb.NewDbUserMessage.createOk Then
                MessageBox.Show("Db creato con successo", "Db creato", MessageBoxButtons.OK, MessageBoxIcon.Information)
                save(SavePosition.urlSave) = True
            Else
                If Not ShareData.dbGestione._getErrorMessage Is Nothing Then
                    MessageBox.Show(ShareData.dbGestione._getErrorMessage.Message(), "Errore Db!!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                toolsUrlDB.Text = ShareData.dbGestione.getUserDbPath
                ShareData.dbGestione.openUserDb(toolsUrlDB.Text)
            End If
        Else
            toolsUrlDB.Text = ShareData.dbGestione.getUserDbPath
        End If
        Me.configureByStatus(statusMode)
    End Sub

    ''' <summary>
    ''' Add Events Handler, call this fx as last after all data elaboration
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub addEventHandler()
        AddHandler Me.FormClosing, AddressOf Impostazioni_FormClosing
    End Sub

    ''' <summary>
    ''' Remove Events Handler, call this fx as last after all data elaboration
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub removeEventHandler()
        RemoveHandler Me.FormClosing, AddressOf Impostazioni_FormClosing
    End Sub

    ''' <summary>
    ''' Eventi sul form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Impostazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'definizione dei testi
        toolsButtonClose.Text = ShareData._shareString(ShareData.shareStringValue.buttonClose)
        toolsButtonOk.Text = ShareData._shareString(ShareData.shareStringValue.buttonOk)
        'acquisizione dei valori freschi

        notEvents = True
        Dim url As String = ShareData.dbGestione.getUserDbPath
        toolsUrlDB.Text = url
        notEvents = False
    End Sub

    ''' <summary>
    ''' Notifica che apre o chiude la form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Impostazioni_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Pending changes are reset each time the form is shown. Index 0 is url, 1 is com and
            ' 2 is language.
            save = New Boolean(2) {False, False, False}
            bkSave = save.Clone
            configureByStatus(Me.statusMode)
            addEventHandler()
            If dataUpdate <> ShareData.producerConsumer Then

            End If
        End If
    End Sub

    Private Sub Impostazioni_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Closing is cancelled and the form is only hidden, so one instance is reused. This
        ' handler is attached only while the form is visible.
        e.Cancel = True
        If save(SavePosition.urlSave) Then ShareData.dbGestione.openUserDb(ShareData.dbGestione.getUserDbPath)
        Me.Visible = False
    End Sub


    ''' <summary>
    ''' Tasti del form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub toolsClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolsButtonClose.Click
        ' The handler is removed so hiding is not intercepted. It is added again when the form is
        ' next shown.
        removeEventHandler()
        ' A new file from Nuovo file is left open until Ok: the file in use is opened again.
        If save(SavePosition.urlSave) Then ShareData.dbGestione.openUserDb(ShareData.dbGestione.getUserDbPath)
        save = New Boolean(2) {False, False, False}
        Me.Visible = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub toolsButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolsButtonOk.Click
        ' Snapshot taken before the flags are cleared below, so _dataSaved reports what was
        ' pending at confirm time, even when an early exit leaves the form open.
        bkSave = save.Clone
        If save(SavePosition.urlSave) Then
            'carica il nuovo db
            ShareData.dbGestione._userDB.closeConnectionDB()
            Dim result As Boolean
            result = CBool(ShareData.dbGestione.openUserDb(toolsUrlDB.Text))
            ' A converted result of True is treated as failure. The stored error is shown, the file
            ' in use is opened again and urlSave stays set, so Ok can be retried.
            If result Then
                MessageBox.Show(ShareData.dbGestione._getErrorMessage.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ShareData.dbGestione.openUserDb(ShareData.dbGestione.getUserDbPath)
                Exit Sub
            End If
            If Not checkOpenDb() Then
                ShareData.dbGestione._userDB.closeConnectionDB()
                ShareData.dbGestione.openUserDb(ShareData.dbGestione.getUserDbPath)
                Exit Sub
            End If
            ' Stored only once the file is open and checked, so the next start opens it again.
            ShareData.dbGestione.setUserDbPath(toolsUrlDB.Text)
            ShareData.mainForm.Text = String.Format("{0} file di lavoro: {1}", ShareData.mainForm.nameForm, toolsUrlDB.Text)
            ' Other parts of the application are notified only after the new file is open and the
            ' title is updated. The envelope is loaded, then delivered.
            Dim loadEnvelope As New GlobalEvents.Envelope(Nothing, Nothing, ShareData.DataCommandMessage.DataBaseChanged, Nothing)
            ShareData.PostMan.loadEnvelope(loadEnvelope)
            ShareData.PostMan.deliveryLetters()
            save(SavePosition.urlSave) = False
            'data received
            ShareData.producerConsumer += 1
        End If
        If save(SavePosition.comSave) Then
            'data received
            save(SavePosition.comSave) = False
            ShareData.producerConsumer += 1
        End If
        If save(SavePosition.languageSave) Then
            ShareData.dbGestione.setLanguage(langSelect.ToString)
            save(SavePosition.languageSave) = False
            ShareData.producerConsumer += 1
        End If
        Me.removeEventHandler()
        Me.Visible = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Selezione del file di database
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub toolsButtonBrowserFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolsButtonBrowserFolder.Click
        If FileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            toolsUrlDB.Text = FileDialog.FileName
            save(SavePosition.urlSave) = True
        End If
    End Sub

    Private Sub toolsButtonNewDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolsButtonNewDB.Click
        If FolderDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            toolsUrlDB.Text = FolderDialog.SelectedPath
            ' The group stays disabled while the name form is open. nameDbDialogResult enables it
            ' again through configureByStatus.
            Me.configureByStatus(StatusModeValues.stoppedMode)
            ' ShowDialog is used only when the name form has no MDI parent, since an MDI child
            ' cannot be shown modally.
            If ShareForms._nameFormDb.MdiParent Is Nothing Then
                ShareForms._nameFormDb.ShowDialog()
            Else
                ShareForms._nameFormDb.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' opzioni radiobox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub opzioniRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Set during Load so that filling the controls does not mark a pending change.
        If notEvents Then
            Exit Sub
        End If
        Dim index As System.Windows.Forms.RadioButton
        index = sender
        ' The radio button's TabIndex is used as the language value and saved as text on Ok.
        langSelect = index.TabIndex
        save(SavePosition.languageSave) = True
    End Sub

    Public WriteOnly Property _statusMode() As Byte
        Set(ByVal value As Byte)
            statusMode = value
        End Set
    End Property

    Default Public ReadOnly Property _dataSaved(ByVal data As Byte) As Boolean
        Get
            Try
                ' An index outside 0 to 2 returns False instead of throwing.
                Return bkSave(data)
            Catch
                Return False
            End Try
        End Get
    End Property
End Class
