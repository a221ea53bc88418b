Imports System.Globalization

''' <summary>
''' Grid control whose hidden first column holds each row's state. A row goes from Added to Saved
''' (through addRowDone or an accepted automatic insert), then to Removed (removeRow), then out of
''' the grid (removeRowDone). The state decides whether madeSqlString builds an insert, update or
''' delete, using the metadata tables given to setTablesInfo.
''' </summary>
Public Class ManagementDataGridView

#Region "Campi"
    ''' <summary>
    ''' Array di controlli di testo utilizzato per generare le colonne della datagridview in modo modulare
    ''' </summary>
    ''' <remarks></remarks>
    Private columsDataGridViewTextBoxColumn As DataGridViewTextBoxColumn() = Nothing
    ''' <summary>
    ''' Array di controlli di checkbox utilizzato per generare le colonne della datagridview in modo modulare
    ''' </summary>
    ''' <remarks></remarks>
    Private columsDataGridViewCheckBoxColumn As DataGridViewCheckBoxColumn() = Nothing
    ''' <summary>
    ''' Array di controlli di combobox utilizzato per generare le colonne della datagridview in modo modulare
    ''' </summary>
    ''' <remarks></remarks>
    Private columsDataGridViewComboBoxColumn As DataGridViewComboBoxColumn() = Nothing
    Private columsDataGridViewButtonColumn As DataGridViewButtonColumn() = Nothing
    Private columsDataGridViewImageColumn As DataGridViewImageColumn() = Nothing
    Private columsDataGridViewLinkColumn As DataGridViewLinkColumn() = Nothing
    ''' <summary>
    ''' Stato dell'evento da notificare in modo automatico
    ''' </summary>
    ''' <remarks></remarks>
    Private stateEvent As Integer
    ''' <summary>
    ''' Stato dell'operazione effettuata
    ''' </summary>
    ''' <remarks></remarks>
    Private stateOperation As StatusOperation
    ''' <summary>
    ''' Tabella dove caricare i dati quando li devo leggere in modo concertato
    ''' </summary>
    ''' <remarks></remarks>
    Private dataTableRead As DataTable
    ''' <summary>
    ''' Tabella dove caricare i dati da esportare
    ''' </summary>
    ''' <remarks></remarks>
    Private dataTableWrite As DataTable
    ''' <summary>
    ''' Numero massimo di righe asscosate a questo datagridview
    ''' </summary>
    ''' <remarks></remarks>
    Private maxRows As Integer = -1
    ''' <summary>
    ''' array di informazione sulle tabelle esterne al datagridview dalla quale recuperer le informazioni sulle chiavi 
    ''' e colonne sql, questo per effettuare la ricerca delle righe e le stringhe sql correlate
    ''' </summary>
    ''' <remarks></remarks>
    Private dataTablesInfo As DataTable() = Nothing

    ''' <summary>
    ''' array di appoggio dove carico i dati di default delle colonne
    ''' </summary>
    ''' <remarks>Attento a dove lo reimposto. serve solo se reimposti tutto il datagridview
    ''' altrimenti alimenti solo il datagridview</remarks>
    Private defaultDataValue As ArrayList = New ArrayList
    ''' <summary>
    ''' Holds one type per user column only, in grid order, with no entry for the virtual columns.
    ''' defaultDataValue, by contrast, holds one value per grid column including them.
    ''' </summary>
    Private defaultTypeValue As List(Of Type) = New List(Of Type)

    ''' <summary>
    ''' Dati da rimuovere con la prossima generazione della stringa sql 
    ''' </summary>
    ''' <remarks></remarks>
    Private remDataFromInsert As List(Of String) = New List(Of String)

    ''' <summary>
    ''' valore nome colonna della tabella di descrizione delle chiavi primarie
    ''' dove è contenuto anche l'etichetta di riconoscimento della chiave
    ''' </summary>
    ''' <remarks></remarks>
    Private primaryKeyColumnNameValue As String
    ''' <summary>
    ''' variabile che contiene il nome della colonna che contine il nome delle chiavi
    ''' e di tutte le colonne esterne al datagridview
    ''' </summary>
    ''' <remarks></remarks>
    Private columnNameValue As String
    ''' <summary>
    ''' variabile che contiene il nome della colonna dove è memorizzata la dimensione delle colonne sql
    ''' </summary>
    ''' <remarks></remarks>
    Private columnDimensionValue As String
    ''' <summary>
    ''' Funzione che gestisce tutta la logica per il cambio del colore delle righe
    ''' gli permette di compiere delle azioni specifiche su una specifica riga in base al comportamento
    ''' desiderato
    ''' </summary>
    ''' <remarks></remarks>
    Private colorsRows As ColorDGVRows


#End Region

#Region "Enumerazioni"
    ''' <summary>
    ''' Permette di selezionare l'evento di debug che si vuole notificare
    ''' </summary>
    ''' <remarks></remarks>
    Enum EventManualManagement
        ''' <summary>
        ''' Bit flags combined with Or; each method tests its own bits with And.
        ''' </summary>
        EventsAllDisabled = 0 'nessun evento notificato manualmente
        EventCreateSqlCommand = 1 'generazione del comando sql notifica
        EventErrorCreateSqlCommand = 2 'gestione errore quando si genera un comando sql
        EventDataCheckValidated = 4 'gestione avvenuta validazione del dato
        EventChangeDataBeforeGenerateSqlString = 8 'richiesta di modificare il dato da convertire in stringa nelle cella prima di generare la stringa sql
        EventCheckTypeNotValid = 16 'gestione che riguardano la gestione della diverso tipo di dati dopo la validazione da passare al database
        EventOperationAddRow = 32 'gestione aggiunta della nuova riga
        EventOperationUpdateDataIntoRow = 64 'gestione modifica dei dati all'interno di una riga
        EventOperationRemoveRow = 128 'gestione rimozone di una riga
        ''' <summary>
        ''' 255 is the sum of the flags 1 to 128.
        ''' </summary>
        EventsAllEnabled = 255 'tutti gli eventi attivi
        ''' <summary>
        ''' Lies outside EventsAllEnabled, so message boxes appear only when this flag is Or-ed in
        ''' explicitly.
        ''' </summary>
        EventShowAllMessage = 256 'Genera una finestra di messaggio senza utilizzare la notifica di opportuni eventi di debug
    End Enum
    Public Enum EventAutoManagementSetup
        Disable
        Enabled
    End Enum
    ''' <summary>
    ''' Stato dell'operazione effettuata rispetto alle possibili operazioni che 
    ''' possono interagire con il datagridview
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum StatusOperation
        ''' <summary>
        ''' Combined as flags: stateOperation carries the command kind together with OperationDone,
        ''' for example Update Or OperationDone = 129.
        ''' </summary>
        OperationDone = 1
        OperationNotDone = 2
        RowNotExist = 4
        RowStateNotValid = 8
        DataNotValid = 16
        DataTypeNotValid = 32
        Insert = 64
        Update = 128
        Remove = 256
    End Enum

    ''' <summary>
    ''' Enumerazione che permette di ottenere una lista di stati che normalmente una riga può assumere
    ''' durante l'uso del datagridview
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum RowState
        ''' <summary>
        ''' These numbers differ from the values stored in the state column; getStateRow translates
        ''' between them.
        ''' </summary>
        notValid = 0
        Added = 1
        Saved = 3
        Removed = 4
        Hidden = 6
    End Enum
    ''' <summary>
    ''' Colonna del datagridview aggiunta per la gestione di informazioni relative allo stato della riga inserito in album
    ''' il provider sql
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum PosByName
        ''' <summary>
        ''' Colonna di servizio per la gestione hel grifo
        ''' </summary>
        ''' <remarks></remarks>
        StateColumn = 0
    End Enum
#End Region

#Region "Enumerazioni Private"
    ''' <summary>
    ''' Costanti che vengono assunte dalle colonna di servizio del datagridview che definiscono lo stato
    ''' in cui è la riga
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum VirtualColumnValue
        ''' <summary>
        ''' Stored one at a time in the hidden state column and read back through Convert.ToByte, so
        ''' every value must fit in a byte.
        ''' </summary>
        NoPeration = 0
        Added = 1
        Unchanged = 2
        Saved = 4
        Removed = 8
        Reset = 16
        Hidden = 32
    End Enum
#End Region

#Region "Eventi"
#Region "Enumerazione"
    ''' <summary>
    ''' Generazione del comando sql pronto per essere inviato al data base
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum OperationSql
        ''' <summary>
        ''' Passed as the data argument of EventCreateSqlCommand.
        ''' </summary>
        Insert = 1 'inserimento nuovi dati
        Update = 2 'aggiornamento dei dati
        Remove = 3 'rimozione dei dati
    End Enum
    ''' <summary>
    ''' Segnalazione di errore dello sviluppatore in fase di salvataggio con l'assenza 
    ''' di informazioni sul database dei dati presenti nel datagridview.
    ''' Si vuole notificare quale informazione risulta mancante in ambito del database
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum EventErrorCreateSqlCommandMessage
        ''' <summary>
        ''' non è presente la tabella di informazione del database
        ''' </summary>
        ''' <remarks>Utilizzato l'evento ad un singolo dato se mai in futuro si vuole
        ''' utilizzare con un enumerazione per fornitura errori</remarks>
        dataTableInfoNotPresent = 0
        ''' <summary>
        ''' non è definita la colonna che identifica la chiave primaria per generare il comando sql
        ''' </summary>
        ''' <remarks>Utilizzato l'evento ad un singolo dato se mai in futuro si vuole
        ''' utilizzare con un enumerazione per fornitura errori</remarks>
        primaryKeyColumnNameValueNotPresent = 1
        ''' <summary>
        ''' non è definita la colonna che contiene il nome delle colonne del database
        ''' </summary>
        ''' <remarks>Utilizzato l'evento ad un singolo dato se mai in futuro si vuole
        ''' utilizzare con un enumerazione per fornitura errori</remarks>
        columnNameValueNotPresent = 2
        ''' <summary>
        ''' non è definita la colonna che memorizzella la dimensione della colonna
        ''' </summary>
        ''' <remarks>Utilizzato l'evento ad un singolo dato se mai in futuro si vuole
        ''' utilizzare con un enumerazione per fornitura errori</remarks>
        columnDimensionValueNotPresent = 3
        ''' <summary>
        ''' il datagridview ritorna una riga non selezionata
        ''' </summary>
        ''' <remarks>Esiste per aggiornare il datagridview col viene terminta l'opearzione
        ''' di modifica del valore di una cella. il datagridview torna un valore di riga non selezionata
        ''' </remarks>
        rowSelectedNotValid = 4
    End Enum
#End Region
    ''' <summary>
    ''' Genera evento va a generare automaticamente il comando sql da riportare in un array,							
    ''' in presenza di valori di ritorno si scarta l'intero comando sql
    ''' -------------------------------------------------------------------------------
    ''' ''' data            Codice Riga Inserita   
    ''' ''' 	    		(1    	-  insert      	)   
    ''' ''' 	    		(2	    -  update	   	)
    ''' ''' 	    		(3	    -  remove   	)   
    ''' ''' row             Riga selezionata da mod
    ''' ''' sql         Stringa sql da generare e inviare
    ''' ''' noErrors          ritorna "true" se non ci sono errori 
    ''' ''' -------------------------------------------------------------------------------
    ''' ''' </summary>
    ''' <remarks></remarks>
    Public Event EventCreateSqlCommand(ByVal data As OperationSql, _
                                        ByRef row As DataGridViewRow, _
                                        ByVal sql As String, _
                                        ByRef noErrors As Boolean)

    ''' <summary>
    ''' Genera un evento che segnala l'avvennuto errore rispetto
    ''' </summary>
    ''' <param name="data"></param>
    ''' <remarks></remarks>
    Public Event EventErrorCreateSqlCommand(ByVal data As EventErrorCreateSqlCommandMessage)
    ''' <summary>
    ''' permette di segnalare che l'evento è stato validato
    ''' </summary>
    ''' <remarks></remarks>
    Public Event EventDataCheckValidated(ByRef row As DataGridViewRow, ByRef checkNotValid As Boolean, ByVal rowPos As Integer)
    ''' <summary>
    ''' Richiesta di un evento prima della generazione del comando sql, dove vie riportato l'intera Datarow selezionata
    ''' Si possono modificare tutti i valori delle colonne, fare tutte le conversioni che si desiderano sono state effettuate
    ''' Le colonne che non sono presenti nel database avranno un titolo di "VIRTUAL_COLONNA" e saranno utilizzato come colanne 
    ''' per gestire informazioni aggiuntive che potrebbero tornare utili al database, informazioni che non vanno memorizzate all'interno
    ''' del database (Dati di servizio)
    ''' </summary>
    ''' <remarks></remarks>
    Public Event EventChangeDataBeforeGenerateSqlString(ByRef row As DataGridViewRow, ByVal rowPos As Integer)
    ''' <summary>
    ''' permette di capire quale Cella non rientra nel logica inserita e tensata rispetto alla cella senza andare in errore
    ''' </summary>
    ''' <remarks></remarks>
    Public Event EventCheckTypeNotValid(ByVal posDataNotValid As Integer)

    ''' <summary>
    ''' Permette di segnalare se è avvenuto al'aggiunta della riga selezionata
    ''' </summary>
    ''' <remarks></remarks>
    Public Event EventOperationAddRow(ByRef row As DataGridViewRow, ByVal rowPos As Integer, ByVal data As StatusOperation)
    ''' <summary>
    ''' Permette di segnalare se è avvenuto l'aggiornamento dei dati all'interno della riga selezionata
    ''' </summary>
    ''' <remarks></remarks>
    Public Event EventOperationUpdateDataIntoRow(ByRef row As DataGridViewRow, ByVal rowPos As Integer, ByVal data As StatusOperation)
    ''' <summary>
    ''' Permette di segnalare se è avvenuta la rimozione della riga selezionata
    ''' </summary>
    ''' <remarks></remarks>
    Public Event EventOperationRemoveRow(ByRef row As DataGridViewRow, ByVal rowPos As Integer, ByVal data As StatusOperation)
#End Region

#Region "Routine Gestionali"


#Region "Gestione delle colonne Virtuali"


    ''' <summary>
    ''' 'Sotto farò stare tutte le colonnme che voglio avere come servizio all'interno del datagrid 
    ''' </summary>
    ''' <remarks></remarks>
    Protected Friend virtualColumn As DataGridViewTextBoxColumn()
    ''' <summary>
    ''' Contiene i nomi delle colonne di servizio
    ''' </summary>
    ''' <remarks></remarks>
    Private virtualColumnsName As String() = New String() {"StateColumn"}
    ''' <summary>
    ''' Contiene il valore iniziale di tutte le colonne di servizio utilizzate nel datagridview
    ''' </summary>
    ''' <remarks></remarks>
    Private virtualColumnsDefault As Object() = {VirtualColumnValue.Added}
#End Region


#End Region

#Region "Metodi"
    ''' <summary>
    ''' stateEvent starts at 0 (Disable), so the automatic cell handlers stay off until
    ''' setEventAutoManagement enables them.
    ''' </summary>
    Public Sub New()
        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        'All'inizio non viene visualizzato nessun tipo di evento, non sono ancora automatico
        stateEvent = 0

        'inserisco all'interno del datagridview le colonne di sistema per questo tipo di logica
        'che serveno per far funzionare la macchina
        ReDim virtualColumn(0 To virtualColumnsName.Length - 1)
        ' Virtual columns are added before any user column so they take indexes 0 to n-1.
        ' PosByName and every offset of virtualColumnsName.Length rely on that.
        For i As Integer = 0 To virtualColumnsName.Length - 1
            virtualColumn(i) = New DataGridViewTextBoxColumn
            virtualColumn(i).Name = virtualColumnsName(i)
            virtualColumn(i).HeaderText = virtualColumnsName(i)
            virtualColumn(i).Visible = False
            Me.DataGridViewObject.Columns.Add(virtualColumn(i))
            ' One default per virtual column, added in the same order, keeps defaultDataValue
            ' aligned with grid column indexes.
            defaultDataValue.Add(virtualColumnsDefault(i))
        Next
    End Sub


    ''' <summary>
    ''' questa routine permette di attivare automaticamente le funzioni critiche per il 
    ''' corretto funzionamento degli eventi che lavorano sullo sfondo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub addEventHandler(ByVal stateEv As EventAutoManagementSetup)
        ' Adds only for Enabled, so passing stateEvent restores the handlers exactly when
        ' automatic management is on.
        If stateEv = EventAutoManagementSetup.Enabled Then
            'gestisce il ciclo di inserimento dei dati dell'utente all'interno della griglia
            AddHandler DataGridViewObject.CellValidated, AddressOf dataGridView_CellValueChanged
            'Routine che gestisce l'inserimento della riga all'interno del datagridview
            'e ne abilita l'ambiente al suo utilizzo software
            AddHandler DataGridViewObject.DefaultValuesNeeded, AddressOf DataGridView_DefaultValuesNeeded

        End If
    End Sub
    ''' <summary>
    ''' questa routine permette di disattivare automaticamente le funzioni critiche per il 
    ''' corretto funzionamento degli eventi che lavorano sullo sfondo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub removeEventHandler(ByVal stateEv As EventAutoManagementSetup)
        ' Callers pass Disable to remove unconditionally. RemoveHandler for a handler that is not
        ' attached does nothing, so removing before every add keeps at most one subscription per
        ' handler.
        If stateEv = EventAutoManagementSetup.Disable Then
            'gestisce il ciclo di inserimento dei dati dell'utente all'interno della griglia
            RemoveHandler DataGridViewObject.CellValidated, AddressOf dataGridView_CellValueChanged
            'Routine che gestisce l'inserimento della riga all'interno del datagridview
            'e ne abilita l'ambiente al suo utilizzo software
            RemoveHandler DataGridViewObject.DefaultValuesNeeded, AddressOf DataGridView_DefaultValuesNeeded
        End If
    End Sub

    ''' <summary>
    ''' Does nothing until a color logic is set through dataGridViewRowsColor.
    ''' </summary>
    Private Sub loadColorRow(ByVal gRow As DataGridViewRow)
        If colorsRows IsNot Nothing Then
            colorsRows.checkLogic(gRow)
        End If
    End Sub

    ''' <summary>
    ''' Inserisce una riga utilizzando i dati nell'ordine presente all'interno dell'array
    ''' </summary>
    ''' <param name="data">
    ''' Questo array passato serve per inserire i dati all'interno nella nuova riga.
    ''' non è necessario passare i dati riservati al utilizzo del datagridview gestiti in automatico a livello
    ''' del grid software
    ''' </param>
    ''' <param name="selected">
    ''' valore che indica al datagrid di selezionare la riga che viene inserita oppure no
    ''' </param>
    ''' <returns>dati da salvare nel provider dei dati sql</returns>
    ''' <remarks></remarks>
    Public Function addRow(ByRef data As Object(), ByVal selected As Boolean, ByVal evGenerate As EventManualManagement) As ArrayList

        Dim eveOpRow As Boolean = ((evGenerate And EventManualManagement.EventOperationAddRow) <> 0)
        Dim eveShowMessage As Boolean = ((evGenerate And EventManualManagement.EventShowAllMessage) <> 0)
        Dim eveEvCSqlCommand As Boolean = ((evGenerate And EventManualManagement.EventCreateSqlCommand) <> 0)
        ' checkData must run before checkType, which indexes data by position and assumes its
        ' length is already right. Both failures return Nothing and report through
        ' EventOperationAddRow with row Nothing and index -1.
        If Not Me.checkData(data) Then
            If eveShowMessage Then
                'Questa notifica la farò con uno showmessage delle routine specifiche per gli sviluppi
                Dim messageErrore As String = String.Format("Convalida dei dati non riuscita: Me.checkData(data){0}{1}", Chr(13), Chr(10))
                messageErrore &= String.Format("Valori passati: {0}Valori attesi: {1}", data.Length, getColumnCount)
                MessageBox.Show(messageErrore, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            If eveOpRow Then
                Try
                    RaiseEvent EventOperationAddRow(Nothing, -1, StatusOperation.DataNotValid)
                Catch ex As Exception

                End Try
            End If
            Return Nothing
        ElseIf Not Me.checkType(data, evGenerate) Then
            If eveShowMessage Then
                'Questa notifica la farò con uno showmessage delle routine specifiche per gli sviluppi
                MessageBox.Show("Convalida dei dati non riuscita: Me.checkType(data, evGenerate)", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If eveOpRow Then
                Try
                    RaiseEvent EventOperationAddRow(Nothing, -1, StatusOperation.DataTypeNotValid)
                Catch ex As Exception

                End Try
            End If
            Return Nothing
        End If
        'inizio il processo per modficare il row di default
        Dim VirtualColumnSize As Integer = defaultDataValue.ToArray.Length
        'recupero i dati default nell'array
        Dim arrayDefaultData As Object() = defaultDataValue.ToArray
        'ci metto i miei dati inseriti dell'utente all'interno che andrò inserire all'interno della griglia
        Array.Copy(data, 0, arrayDefaultData, virtualColumnsName.Length, data.Length)
        'Inserisce una riga utilizzando i dati nell'ordine presente all'interno dell'array
        'All'interno del datagridview ci metto la nuova riga e la seleziono
        Me.removeEventHandler(EventAutoManagementSetup.Disable)
        ' arrayDefaultData begins with the virtual defaults and the user data is copied after
        ' them. With one virtual column, data {"x", True} becomes {Added, "x", True}. Handlers are
        ' off here so the automatic cell handler does not generate SQL for a row still being
        ' built. The row stays Added until addRowDone or an accepted automatic insert.
        Dim newRow As Integer = Me.DataGridViewObject.Rows.Add(arrayDefaultData)
        loadColorRow(Me.DataGridViewObject.Rows(newRow))
        Me.DataGridViewObject.Rows(newRow).Selected = selected
        Dim generateSqlString As ArrayList = Nothing
        If eveEvCSqlCommand Then
            If eveShowMessage Then
                'Questa notifica la farò con uno showmessage delle routine specifiche per gli sviluppi
                MessageBox.Show("Richiesta generazione comando sql", "Avviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Runs after the row is in the grid, because madeSqlString reads values and state from
            ' the grid row, not from data.
            generateSqlString = madeSqlString(newRow, evGenerate)
            If eveOpRow Then
                Try
                    ' Raised after madeSqlString so stateOperation already reflects that call. The
                    ' operation event with the new row is raised only when EventCreateSqlCommand
                    ' is in evGenerate.
                    RaiseEvent EventOperationAddRow(Me.DataGridViewObject.Rows(newRow), newRow, stateOperation)
                Catch ex As Exception

                End Try
            End If
        ElseIf eveShowMessage Then
            'Generazione stringa sql non richiesta
            MessageBox.Show("Operazione di inserimento conclusa senza generazione stringa sql", "Avviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' stateEvent is restored rather than always re-enabling, so the handlers come back only
        ' when automatic management is Enabled.
        Me.addEventHandler(stateEvent)
        Return generateSqlString
    End Function
    ''' <summary>
    ''' Adds a row of defaults only, with no data or type checks. madeSqlString always runs for it
    ''' and decides from evGenerate which events to raise.
    ''' </summary>
    Public Function addRow(ByVal selected As Boolean, ByVal evGenerate As EventManualManagement) As ArrayList
        removeEventHandler(EventAutoManagementSetup.Disable)
        Dim newRow As Integer = Me.DataGridViewObject.Rows.Add(defaultDataValue.ToArray)
        Me.DataGridViewObject.Rows(newRow).Selected = selected
        loadColorRow(Me.DataGridViewObject.Rows(newRow))
        Dim generateSqlString As ArrayList = madeSqlString(newRow, evGenerate)
        Dim eveOpRow As Boolean = ((evGenerate And EventManualManagement.EventOperationAddRow) <> 0)
        If eveOpRow Then
            Try
                RaiseEvent EventOperationAddRow(Me.DataGridViewObject.Rows(newRow), newRow, stateOperation)
            Catch ex As Exception

            End Try
        End If
        addEventHandler(stateEvent)
        Return generateSqlString
    End Function
    ''' <summary>
    ''' Inserisce dentro la riga selezionata tutti i nuovi dati per l'aggiornamento del datagridview
    ''' </summary>
    ''' <param name="row"></param>
    ''' <param name="data"></param>
    ''' <param name="evGenerate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function updateDataIntoRow(ByVal row As Integer, ByRef data As Object(), ByVal evGenerate As EventManualManagement)
        Dim eveOpRow As Boolean = ((evGenerate And EventManualManagement.EventOperationUpdateDataIntoRow) <> 0)
        Dim eveShowMessage As Boolean = ((evGenerate And EventManualManagement.EventShowAllMessage) <> 0)
        Dim message As Object
        ' Checks run in this order: row index, data length, data types, then state. Only a Saved
        ' row can be updated, so a newly added row must first go through addRowDone. Every failure
        ' returns Nothing.
        If Not Me.checkRow(row) Then
            If eveOpRow Then
                Try
                    RaiseEvent EventOperationUpdateDataIntoRow(Nothing, row, StatusOperation.RowNotExist)
                Catch ex As Exception
                    'Ritorna null se non riesco a definire
                End Try
            End If
            If eveShowMessage Then
                message = "Valore riga non esistente = " & row
                MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return Nothing
        ElseIf Not Me.checkData(data) Then
            If eveOpRow Then
                Try
                    RaiseEvent EventOperationUpdateDataIntoRow(Nothing, row, StatusOperation.DataNotValid)
                Catch ex As Exception
                    'Ritorna null se non riesco a definire
                End Try
            End If
            If eveShowMessage Then
                message = "Valore data non valido!"
                MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return Nothing
        ElseIf Not checkType(data, evGenerate) Then
            If eveOpRow Then
                Try
                    RaiseEvent EventOperationUpdateDataIntoRow(Nothing, row, StatusOperation.DataTypeNotValid)
                Catch ex As Exception
                    'Ritorna null se non riesco a definire
                End Try
            End If
            If eveShowMessage Then
                message = "Tipi passati non validi"
                MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return Nothing
        ElseIf getServiceData(row, PosByName.StateColumn) <> VirtualColumnValue.Saved Then
            'La riga selezionata non puo esssere modificata perchè non è in stato SAVED
            If eveOpRow Then
                Try
                    RaiseEvent EventOperationUpdateDataIntoRow(Nothing, row, StatusOperation.RowStateNotValid)
                Catch ex As Exception
                    'Ritorna null se non riesco a definire
                End Try
            End If
            Return Nothing
        Else
            'inizio ad inserire i dati dentro la riga che voglio modificare
            'tutto così inizia ad assumere una logica
            Dim row_pre As Integer
            Me.DataGridViewObject.Rows(row).Selected = True
            Dim enumCell As Integer
            'Ciclo il controllo per passare tutte le colonne della riga 
            row_pre = Me.virtualColumnsName.Length
            enumCell = row_pre + data.Length
            Dim posCell As Integer = 0
            Me.removeEventHandler(EventAutoManagementSetup.Disable)
            ' One flag per user column, in the same positions as data. Key columns are skipped so
            ' the where clause still finds the stored row by its existing key.
            Dim bolPK As Boolean() = extractPositionPrimaryKeys()
            While row_pre < enumCell
                'controllo se la colonna non è una chiave primaria o no.
                'inserisco solo ed esclusisamete valori all'interno delle colonne che non sono ne chiave primaria
                If Not bolPK(posCell) Then
                    ' The cell index is the virtual offset plus posCell; with one virtual column,
                    ' data(0) goes to cell 1.
                    Me.DataGridViewObject.Rows(row).Cells(row_pre).Value = data(posCell)
                End If
                row_pre += 1
                posCell += 1
            End While
            'genero il comando sql per l'aggiornamento del datagridview
            Dim generateSqlString As ArrayList = madeSqlString(row, evGenerate)
            loadColorRow(Me.DataGridViewObject.Rows(row))
            If eveOpRow Then
                Try
                    RaiseEvent EventOperationUpdateDataIntoRow(Me.DataGridViewObject.Rows(row), row, stateOperation)
                Catch ex As Exception
                    'Ritorna null se non riesco a definire
                End Try
            End If
            Me.addEventHandler(stateEvent)
            Return generateSqlString
        End If
    End Function
    ''' <summary>
    ''' Usato la matrice di comando per il salvataggio all'interno dell'array solo la posizione della riga 
    ''' desiderata rimossa. Viene solo definito che la riga verra eliminata con I comandi per l'aggiornamento 
    ''' dei dati all'interno del database
    ''' </summary>
    ''' <param name="row"></param>
    ''' <param name="evGenerate"></param>
    ''' <remarks></remarks>
    Public Function removeRow(ByVal row As Integer, ByVal evGenerate As EventManualManagement) As ArrayList
        Dim eveOpRow As Boolean = ((evGenerate And EventManualManagement.EventOperationRemoveRow) <> 0)
        Dim eveShowMessage As Boolean = ((evGenerate And EventManualManagement.EventShowAllMessage) <> 0)
        Dim posType As Integer
        If Not Me.checkRow(row) Then
            If eveOpRow Then
                Try
                    RaiseEvent EventOperationRemoveRow(Nothing, row, StatusOperation.RowNotExist)
                Catch ex As Exception

                End Try
            End If
            If eveShowMessage Then
                Dim message As Object = "Valore riga non esistente = " & row
                MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return Nothing
        Else
            ' Only a Saved row can be removed. An Added row not yet confirmed through addRowDone
            ' is refused.
            Dim stato As VirtualColumnValue = Me.getServiceData(row, PosByName.StateColumn)
            If stato <> VirtualColumnValue.Saved Then
                If eveOpRow Then
                    Try
                        RaiseEvent EventOperationRemoveRow(Nothing, row, StatusOperation.RowStateNotValid)
                    Catch ex As Exception

                    End Try
                End If
                If eveShowMessage Then
                    Dim message As Object = "Stato della riga non valido :" & stato
                    MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return Nothing
            End If
            Me.removeEventHandler(EventAutoManagementSetup.Disable)
            'Setto la riga come rimossa alterando il valore al suo interno, non lo posso eseguire essendo
            'la proprietà di watermark verrebbe ripulita. per cui salvo n valore e lo ripristino al rimuovo
            posType = Me.getServiceData(row, PosByName.StateColumn)
            ' The state must be Removed before madeSqlString runs, because madeSqlString chooses
            ' the delete by reading this column. Setting it afterwards would produce an update.
            Me.setServiceData(row, PosByName.StateColumn, VirtualColumnValue.Removed)
            'ed (nascondo la riga dal datagridview
            Me.DataGridViewObject.Rows(row).Visible = False
            ' If a handler refuses the delete, the row stays Removed and hidden, and
            ' removeRowReset can bring it back.
            Dim generateSqlString As ArrayList = madeSqlString(row, evGenerate)
            If eveOpRow Then
                Try
                    RaiseEvent EventOperationRemoveRow(Me.DataGridViewObject.Rows(row), row, stateOperation)
                Catch ex As Exception

                End Try
                If eveShowMessage Then
                    Dim message As Object = "Operazione di rimozione conclusa con successo."
                    MessageBox.Show(message, "Remove ok", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            Me.addEventHandler(stateEvent)
            Return generateSqlString
        End If
    End Function
    ''' <summary>
    ''' Operazione di ripristino di una riga che è stata rimossa precedentemente.
    ''' non genera nessuna stringa sql ne attiva evento di cambio stato di una riga
    ''' </summary>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Public Sub removeRowReset(ByVal row As Integer)
        If Me.checkRow(row) = False Then
            Throw New Exception("Row not found")
        ElseIf Me.getServiceData(row, PosByName.StateColumn) = VirtualColumnValue.Removed Then
            ' Unchanged is neither Added nor Saved. getStateRow reports it as notValid,
            ' updateDataIntoRow and removeRow refuse it, and madeSqlString builds an insert for
            ' it.
            Me.removeEventHandler(EventAutoManagementSetup.Disable)
            'ripristino lo stato di Reset
            Me.setServiceData(row, PosByName.StateColumn, VirtualColumnValue.Unchanged)
            'e visualizzo la riga all'interno del datagridview
            Me.DataGridViewObject.Rows(row).Visible = True
            Me.addEventHandler(stateEvent)
        Else
            Throw New Exception("Row state not valid, row reset not possible!!")
        End If
    End Sub
    ''' <summary>
    ''' Routine che permette la rimozione forzata della riga. nessun comando sql è stato generato
    ''' </summary>
    ''' <param name="row">Riga da rimuovere</param>
    ''' <remarks></remarks>
    Public Sub removeRowBruteForce(ByVal row As Integer)
        If checkRow(row) = False Then
            Throw New Exception("Row not found!!")
        End If
        'tolgo tutti I gestori di eventi per queste operazioni
        Me.removeEventHandler(EventAutoManagementSetup.Disable)

        ' Removes the row whatever its state, with no SQL and no event. Later row indexes shift
        ' down by one.
        Me.DataGridViewObject.Rows.RemoveAt(row)
        Me.addEventHandler(stateEvent)
    End Sub

    ''' <summary>
    ''' Routine che mi permette di ricrcare all'interno del datagridview delle righe ben specifiche
    ''' facendo un confronto tra il dato presente nel datagridview e il valore di riferimento.
    ''' </summary>
    ''' <param name="columnCheck">Nome della colonna che contine il valore campione</param>
    ''' <param name="columnValue">Valore campione da ricercare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function searchRows(ByRef columnCheck As String, ByRef columnValue As String) As DataGridViewRow()
        ' An unknown column name throws before any row is read.
        If Not Me.DataGridViewObject.Columns.Contains(columnCheck) Then
            Throw New Exception("Column not preset!")
        End If
        Dim generateArray As List(Of DataGridViewRow)
        generateArray = New List(Of DataGridViewRow)
        For Each row As DataGridViewRow In Me.DataGridViewObject.Rows
            ' Compares the cell's ToString with case-sensitive ordinal equality, so the number 5
            ' matches "5". Rows hidden by removeRow are included.
            If row.Cells(columnCheck).Value IsNot Nothing AndAlso row.Cells(columnCheck).Value.ToString.Equals(columnValue) Then
                generateArray.Add(row)
            End If
        Next
        Return generateArray.ToArray
    End Function
    ''' <summary>
    ''' torna lo stato della riga indicata
    ''' </summary>
    ''' <param name="row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getStateRow(ByVal row As Integer) As RowState
        If row < 0 Or row >= Me.DataGridViewObject.RowCount Then
            Return RowState.notValid
        End If
        ' VirtualColumnValue and RowState use different numbers: Saved is 4 in the column and 3
        ' here. Values are therefore translated case by case, never cast. Unchanged and NoPeration
        ' both come back as notValid.
        Dim state As VirtualColumnValue = Me.getServiceData(row, PosByName.StateColumn)
        Select Case state
            Case VirtualColumnValue.Added
                Return RowState.Added
            Case VirtualColumnValue.Saved
                Return RowState.Saved
            Case VirtualColumnValue.Removed
                Return RowState.Removed
            Case VirtualColumnValue.Hidden
                Return RowState.Hidden
            Case Else
                Return RowState.notValid
        End Select
    End Function
    ''' <summary>
    ''' routine che mi evita di dover gestire il numero di colonne che sono inserte come serviziol, mandando in fothing crash il tutto.
    ''' 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getColumnCount() As Integer
        Return Me.DataGridViewObject.ColumnCount - Me.virtualColumnsName.Length
    End Function
    ''' <summary>
    ''' Routine che controlla che i dati inseriti all'interno dell'array abbiano le dimensioni corrette per essere inserite all'interno della riga
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkData(ByRef data As Object()) As Boolean
        ' data must hold one value per user column, without the virtual columns. For example, one
        ' virtual column plus four user columns make ColumnCount 5, so data needs length 4.
        ' Nothing fails.
        If data Is Nothing Then
            Return False
        ElseIf data.Length <> Me.DataGridViewObject.ColumnCount - Me.virtualColumnsName.Length Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Ritorna vero oppure falso se la routine per il cambio dei dati o per l'inserimento della riga nuova è correttamente
    ''' definita
    ''' </summary>
    ''' <param name="row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkRow(ByRef row As Integer) As Boolean
        ' RowCount includes the new-row placeholder while AllowUserToAddRows is True, so that
        ' index passes as well.
        If row < 0 Or row >= Me.DataGridViewObject.RowCount Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Ritorna vero oppure falso se la routine per il cambio dei dati o per l'inserimento della riga nuova è correttamente
    ''' definita. verica esclusivamente che il valore del dato sia dello stesso tipo rispetto al dato che dovrebbe essere
    ''' salvato all'interno dell'array di controllo
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkType(ByRef data() As Object, evGenerate As EventManualManagement) As Boolean
        Dim colOffSet As Integer = 0
        Dim item As Type
        Dim valueTypeCheck As Integer = Me.defaultTypeValue.Count
        Dim eveEvCheckTypeNotValid As Boolean = ((evGenerate And EventManualManagement.EventCheckTypeNotValid) <> 0)
        Dim arrayType As Type() = Me.defaultTypeValue.ToArray
        ' defaultTypeValue has no entry for the virtual columns, so colOffSet indexes data
        ' directly. checkData must run first, because it guarantees that data holds one value per
        ' user column, which this loop relies on.
        While colOffSet < valueTypeCheck
            ' Nothing is accepted only where the expected type is String. In any other column it
            ' stops the check at that index.
            If data(colOffSet) Is Nothing Then
                'Se il valore di base è stringa ok se il valore nullo è controllato 
                If arrayType(colOffSet).Equals("".GetType) = False Then
                    Exit While
                Else
                    colOffSet += 1
                End If
            Else
                item = data(colOffSet).GetType
                'se il dato non corrisponde allora esco con un unico messaggio
                If Not item.Equals(arrayType(colOffSet)) Then
                    Exit While
                Else
                    colOffSet += 1
                End If
            End If
        End While
        If colOffSet < valueTypeCheck Then
            Try
                ' Reports the zero-based position in data of the first failing value.
                RaiseEvent EventCheckTypeNotValid(colOffSet)
            Catch ex As Exception

            End Try
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Segnala che è stata aggiunta correttamente la riga indicata
    ''' </summary>
    ''' <param name="row"></param>
    ''' <returns>Valore falso la riga non esiste oppure non è nello stato aggiunto
    ''' vero la riga è ok</returns>
    ''' <remarks></remarks>
    Public Function addRowDone(ByVal row As Integer) As Boolean
        ' Handlers come off before the state column changes and are restored on every exit path,
        ' so the change never triggers automatic SQL generation.
        Me.removeEventHandler(EventAutoManagementSetup.Disable)
        If row < 0 Or row >= Me.DataGridViewObject.RowCount Then
            Me.addEventHandler(stateEvent)
            Return False
        End If
        ' The host calls this once the database has taken the insert. Only Added moves to Saved,
        ' and only Saved rows are accepted by updateDataIntoRow and removeRow.
        If Me.getServiceData(row, PosByName.StateColumn) = VirtualColumnValue.Added Then
            Me.setServiceData(row, PosByName.StateColumn, VirtualColumnValue.Saved)
            Me.addEventHandler(stateEvent)
            Return True
        Else
            Me.addEventHandler(stateEvent)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Segnala che è stata rimossa correttamere la riga indicata
    ''' </summary>
    ''' <param name="row"></param>
    ''' <returns>Valore falso la riga non esiste oppure non è nello stato aggiunto
    ''' vero la riga è ok</returns>
    ''' <remarks></remarks>
    Public Function removeRowDone(ByVal row As Integer) As Boolean
        Me.removeEventHandler(EventAutoManagementSetup.Disable)
        If row < 0 Or row >= Me.DataGridViewObject.RowCount Then
            Me.addEventHandler(stateEvent)
            Return False
        End If
        ' Only a Removed row is taken out of the grid. RemoveAt shifts every later row index down
        ' by one, so indexes the caller holds for later rows must be adjusted.
        If Me.getServiceData(row, PosByName.StateColumn) = VirtualColumnValue.Removed Then
            'la elimino veramente fisicamente
            Me.DataGridViewObject.Rows.RemoveAt(row)
            Me.addEventHandler(stateEvent)
            Return True
        Else
            Me.addEventHandler(stateEvent)
            Return False
        End If
    End Function
    ''' <summary>
    ''' segnala che il reset è andato a buon fine, false non sono riuscito ad effettuare il ripristino 
    ''' della riga che altrimenti dovrebbe essere cancelalta fisicamente
    ''' </summary>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Public Function resetRow(ByVal row As Integer) As Boolean
        Dim ackReset As Boolean = False
        Me.removeEventHandler(EventAutoManagementSetup.Disable)
        If row < 0 Or row >= Me.DataGridViewObject.RowCount Then
            Me.addEventHandler(stateEvent)
            Return ackReset
        End If
        If Me.getServiceData(row, PosByName.StateColumn) = VirtualColumnValue.Removed Then
            ' Every column, the state column included, gets its default, so the row goes back to
            ' Added and its next generation is an insert. Visible is not changed, so a row hidden
            ' by removeRow stays hidden.
            Dim dafault As Object() = defaultDataValue.ToArray
            'Ripristino tutte le colonne del datagridview
            Dim col As Integer = 0
            Dim enumCol As Integer = dafault.Length
            ' defaultDataValue holds one entry per grid column, so this loop covers the state
            ' column and all user columns.
            While col < enumCol
                Me.DataGridViewObject.Rows(row).Cells(col).Value = dafault(col)
                col += 1
            End While
            ackReset = True
        End If
        Me.addEventHandler(stateEvent)
        Return ackReset
    End Function
    ''' <summary>
    ''' Routines che serve per fare la generazione della stringa sql da inviare al database
    ''' ''' Generazione del codice sql che sarà inviato al database, ci sarà tutto il codice 
    ''' ''' </summary>
    ''' <param name="rowSelected">indica la riga selezionata nel datagridview per alimentare in automatico le informazioni 
    ''' ritorna blank se la generazione della stringa sql non risulta definita
    ''' notifica con umresage che sono state definite tutte le colonne di riferimetno per generare il codice sql
    ''' </param>
    ''' <remarks></remarks>
    Private Function madeSqlString(ByVal rowSelected As Integer, ByVal evGenerate As EventManualManagement) As ArrayList
        ' Reset on every call, so stateOperation always describes the most recent generation. The
        ' add, update and remove methods raise their events after calling this, so those events
        ' report this value.
        stateOperation = StatusOperation.OperationNotDone
        Dim columns(,) As String
        Dim primaryKey(,) As String
        Dim generateArray As ArrayList = New ArrayList
        Dim eveErrorCsqlCommand As Boolean = ((evGenerate And EventManualManagement.EventErrorCreateSqlCommand) <> 0)
        Dim eveDataCheckValoidated As Boolean = ((evGenerate And EventManualManagement.EventDataCheckValidated) <> 0)
        Dim evenCeateSqlCommand As Boolean = ((evGenerate And EventManualManagement.EventCreateSqlCommand) <> 0)
        Dim eveChangeDataBeforGenerate As Boolean = ((evGenerate And EventManualManagement.EventChangeDataBeforeGenerateSqlString) <> 0)
        Dim eveShowMessage As Boolean = ((evGenerate And EventManualManagement.EventShowAllMessage) <> 0)
        Dim message As String
        ' Each missing piece of metadata returns a one-element list holding the matching
        ' EventErrorCreateSqlCommandMessage value rather than SQL text. Callers must check element
        ' types before sending anything to the database. The checks run in this order, so only the
        ' first missing piece is reported.
        If dataTablesInfo Is Nothing Then
            If eveShowMessage Then
                message = "Me.dataTablesInfo Is Nothing = true"
                MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If eveErrorCsqlCommand Then
                RaiseEvent EventErrorCreateSqlCommand(EventErrorCreateSqlCommandMessage.dataTableInfoNotPresent)
            End If
            generateArray.Add(EventErrorCreateSqlCommandMessage.dataTableInfoNotPresent)
            Return generateArray
        ElseIf primaryKeyColumnNameValue Is Nothing Then
            If eveShowMessage Then
                message = "Me.primaryKeyColumnNameValue Is Nothing = true"
                MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If eveErrorCsqlCommand Then
                RaiseEvent EventErrorCreateSqlCommand(EventErrorCreateSqlCommandMessage.primaryKeyColumnNameValueNotPresent)
            End If
            generateArray.Add(EventErrorCreateSqlCommandMessage.primaryKeyColumnNameValueNotPresent)

            Return generateArray
        ElseIf columnNameValue Is Nothing Then
            If eveShowMessage Then
                message = "Me.columnNameValue Is Nothing = true"
                MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If eveErrorCsqlCommand Then
                RaiseEvent EventErrorCreateSqlCommand(EventErrorCreateSqlCommandMessage.columnNameValueNotPresent)
            End If
            generateArray.Add(EventErrorCreateSqlCommandMessage.columnNameValueNotPresent)

            Return generateArray
        ElseIf columnDimensionValue Is Nothing Then
            If eveShowMessage Then
                message = "Me.columnDimensionValue Is Nothing = true"
                MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If eveErrorCsqlCommand Then
                RaiseEvent EventErrorCreateSqlCommand(EventErrorCreateSqlCommandMessage.columnDimensionValueNotPresent)
            End If
            generateArray.Add(EventErrorCreateSqlCommandMessage.columnDimensionValueNotPresent)

            Return generateArray
        ElseIf rowSelected < 0 Then
            If eveShowMessage Then
                message = "rowSelected < 0 = true"
                MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If eveErrorCsqlCommand Then
                RaiseEvent EventErrorCreateSqlCommand(EventErrorCreateSqlCommandMessage.rowSelectedNotValid)
            End If
            generateArray.Add(EventErrorCreateSqlCommandMessage.rowSelectedNotValid)

            Return generateArray
        Else
            Dim row As DataGridViewRow = Me.DataGridViewObject.Rows(rowSelected)
            'controllo validazione. se il controllo non viene validato vado a generare 
            'l'evento legeto.
            Dim validatedCheck As Boolean = True
            ' An EventDataCheckValidated handler receives checkNotValid as True and must set it to
            ' False for generation to go on. If it leaves it True, the whole call returns Nothing.
            ' When EventDataCheckValidated is not in evGenerate, no event is raised and the check
            ' counts as passed.
            Try
                If eveDataCheckValoidated Then
                    RaiseEvent EventDataCheckValidated(row, validatedCheck, rowSelected)
                Else
                    validatedCheck = False
                End If
            Catch ex As Exception
                If eveShowMessage Then
                    'Messaggio solo per la gestione degli errori
                    message = "try RaiseEvent EventDataCheckValidated"
                    MessageBox.Show(message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                generateArray.Add(ex.Message)
                'Ritorno l'array con i valori scritti
                Return generateArray
            End Try
            ' True here means the validation handler refused the row. Nothing is returned and
            ' stateOperation stays OperationNotDone, so the operation event raised afterwards by
            ' the caller reports that state.
            If validatedCheck Then
                Return Nothing
            End If
            Dim item As Integer = 0
            Dim itemSizeEnd As Integer = dataTablesInfo.Length
            Dim table As DataTable
            columns = Nothing
            primaryKey = Nothing
            ' Cleared on every call so only the deletes stored during this call are replayed on a
            ' refusal.
            remDataFromInsert.Clear()
            While item < itemSizeEnd
                'recupero l'informazione della tabella
                table = dataTablesInfo(item)
                ' Refilled for each info table, so key and column lists never carry over from the
                ' previous table.
                extractPrimaryKeysAndColumns(table, columns, primaryKey)
                Dim rowStateValue As Integer = Me.getServiceData(rowSelected, PosByName.StateColumn)
                Dim sqlCommand As String
                ' The state column picks the command: Saved gives an update, Removed gives a
                ' delete, and every other state gives an insert. That covers Added, Unchanged and
                ' an unreadable value. The same row is turned into one command per info table.
                If rowStateValue = VirtualColumnValue.Saved Then
                    'update
                    sqlCommand = updateDataIntoTable(table, row, columns, primaryKey)
                    'genero l'evento che richiede il comando sql
                    Try
                        ' The EventCreateSqlCommand handler receives noErrors as False and must
                        ' set it to True to accept the command. When EventCreateSqlCommand is not
                        ' in evGenerate, no event is raised, the command counts as accepted and
                        ' goes into the returned list instead.
                        validatedCheck = False
                        If evenCeateSqlCommand Then
                            If eveShowMessage Then
                                'messaggio solo ed esclusivamente per messaggio evento
                                Dim messagePreRaise As String = "RaiseEvent EventCreateSqlCommand(" & CStr(2) & ", row, " & sqlCommand & ", " & CStr(validatedCheck) & ")"
                                MessageBox.Show(messagePreRaise, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            ' Once the event is raised, the update command reaches only the
                            ' handler and is not added to the returned list.
                            RaiseEvent EventCreateSqlCommand(OperationSql.Update, row, sqlCommand, validatedCheck)
                            ' Set before the handler's answer is checked, so an accepted update
                            ' leaves Update Or OperationDone (128 + 1 = 129). A refusal overwrites
                            ' it just below.
                            stateOperation = StatusOperation.Update Or StatusOperation.OperationDone
                        Else
                            validatedCheck = True
                            generateArray.Add(sqlCommand)
                        End If
                        If validatedCheck = False Then
                            'se ritorno false sottintendo che manca qualcosa
                            stateOperation = StatusOperation.OperationNotDone
                            Return Nothing
                        End If
                    Catch e As Exception
                    End Try
                ElseIf rowStateValue = VirtualColumnValue.Removed Then
                    'remove
                    sqlCommand = Me.removeDataFromTable(table, row, primaryKey)
                    'genero l'evento che richiede il comando sql
                    Try
                        validatedCheck = False
                        If evenCeateSqlCommand Then
                            If eveShowMessage Then
                                'messaggio solo ed esclusivamente per messaggio evento
                                Dim messagePreRaise As String = "RaiseEvent EventCreateSqlCommand(" & CStr(3) & ", row, " & sqlCommand & ", " & CStr(validatedCheck) & ")"
                                MessageBox.Show(messagePreRaise, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            RaiseEvent EventCreateSqlCommand(OperationSql.Remove, row, sqlCommand, validatedCheck)
                            stateOperation = StatusOperation.Remove Or StatusOperation.OperationDone
                        Else
                            validatedCheck = True
                            generateArray.Add(sqlCommand)
                        End If
                        If validatedCheck = False Then
                            'se ritorno false sottintendo che manca qualcosa
                            stateOperation = StatusOperation.OperationNotDone
                            Return Nothing
                        End If
                    Catch e As Exception
                    End Try


                Else
                    'Gestisco la modifica del datarow prima della generazione del comando sql
                    Try
                        ' Raised only for rows that are neither Saved nor Removed, and before the
                        ' insert text is built, so values the handler changes in the row end up in
                        ' the insert. An exception from the handler ends the call and returns a
                        ' list holding its message.
                        If eveChangeDataBeforGenerate Then
                            RaiseEvent EventChangeDataBeforeGenerateSqlString(row, rowSelected)
                        End If
                    Catch ex As Exception
                        generateArray.Add(ex.Message)
                        'Ritorno l'array con i valori scritti
                        Return generateArray
                    End Try

                    'Inserisco il comando di insert
                    sqlCommand = insertDataIntoTable(table, row)
                    'inserisco il comando per rimuovere il dato dalla 
                    Dim remMsg As String = removeDataFromTable(table, row, primaryKey)

                    'genero l'evento che richiede il comando sql
                    Try
                        ' The delete for the same key is built before the insert is offered, so it
                        ' can be kept for rollback if a later table's insert is refused.
                        validatedCheck = False
                        If evenCeateSqlCommand Then
                            If eveShowMessage Then
                                'messaggio solo ed esclusivamente per messaggio evento
                                Dim messagePreRaise As String = "RaiseEvent EventCreateSqlCommand(" & CStr(1) & ", row, " & sqlCommand & ", " & CStr(validatedCheck) & ")"
                                MessageBox.Show(messagePreRaise, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            RaiseEvent EventCreateSqlCommand(OperationSql.Insert, row, sqlCommand, validatedCheck)
                            stateOperation = StatusOperation.Insert Or StatusOperation.OperationDone
                        Else
                            validatedCheck = True
                            generateArray.Add(sqlCommand)
                        End If
                        ' An accepted insert stores its matching delete in remDataFromInsert and
                        ' moves on to the next info table. Exit Try skips the rollback below.
                        If validatedCheck Then
                            'memorizzo il comando di rimozione per la prossima generazione di una stringa sql riferita a questo datagridview
                            remDataFromInsert.Add(remMsg)
                            Exit Try
                        End If
                        'notifico tutte le stringhe di rimozione memorizzate
                        If evenCeateSqlCommand Then
                            ' Reached only when the handler refused the insert for this table.
                            ' Each delete stored for tables already accepted in this same call is
                            ' raised as a Remove command, so the host can undo those inserts. The
                            ' list is cleared at the start of every call, so deletes from earlier
                            ' calls are never replayed.
                            For Each rstr As String In remDataFromInsert.ToArray()
                                RaiseEvent EventCreateSqlCommand(OperationSql.Remove, row, rstr, validatedCheck)
                            Next
                        End If
                        stateOperation = StatusOperation.OperationNotDone
                        Return generateArray

                    Catch e As Exception
                        ' Any exception in the insert branch ends the whole call with Nothing. In
                        ' the update and delete branches a handler exception is caught and the
                        ' loop goes on to the next table.
                        Return Nothing
                    End Try

                End If

                item += 1
            End While
            'qui ci sono i comandi che arrivano
            Return generateArray
        End If
    End Function

    ''' <summary>
    ''' Routine che permette di prendere i dati dal datagrid con le informazioni che non devono essere considerate
    ''' come inserite all'interno del datagridview, ma permettono solo il riconoscimento delle colonne o di stao o per 
    ''' verificare lo stato della riga
    ''' </summary>
    ''' <param name="pos">Posizinone della riga</param>
    ''' <param name="value">Colonna da cleccare per ottenere il valore di servizio della riga del datagridview</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getServiceData(ByVal pos As Integer, ByVal value As PosByName) As VirtualColumnValue
        Dim iR As VirtualColumnValue

        Try
            ' The state is read back as a byte, so every VirtualColumnValue must stay within 0 to
            ' 255; the largest is 32. An empty cell converts to 0.
            iR = Convert.ToByte(Me.DataGridViewObject.Rows(pos).Cells(value).Value)
        Catch ex As Exception
            ' A value that cannot be converted reads as NoPeration (0). getStateRow reports it as
            ' notValid and madeSqlString treats the row as new.
            iR = VirtualColumnValue.NoPeration
        End Try

        Return iR
    End Function
    ''' <summary>
    ''' Imposta un dato all'interno della colonna di servizio  virtuale inserita all'interno della riga del datagridview
    ''' di utilizzo interno.
    ''' </summary>
    ''' <param name="pos">Posizione della riga</param>
    ''' <param name="column">Colonna desiderata da settare</param>
    ''' <param name="value">Valore da inserire all'interno della colonna di servizio</param>
    ''' <remarks></remarks>
    Private Sub setServiceData(ByVal pos As Integer, ByVal column As PosByName, ByVal value As VirtualColumnValue)
        Try
            ' A bad row or column index is caught here, so a failed write leaves the state as it
            ' was without any notice.
            Me.DataGridViewObject.Rows(pos).Cells(column).Value = value
        Catch ex As Exception
            'attenzione è stata inserita una colonna non valida, checkare la proprietà "name" dei colonne

        End Try
    End Sub

    ''' <summary>
    ''' Routine che permette di caricare i dati di default all'interno del datagridview
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridView_DefaultValuesNeeded(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridViewObject.DefaultValuesNeeded
        ' Fills the user's new row by position from defaultDataValue, so that list must hold
        ' exactly one value per grid column, in grid order. The constructor and loadDefaultData
        ' keep this true; a column added to the grid any other way leaves the list short of
        ' ColumnCount. The state column gets Added from here.
        Dim enumData As Integer = Me.DataGridViewObject.ColumnCount
        Dim posData As Integer = 0
        Dim dafault As Object() = Me.defaultDataValue.ToArray
        While posData < enumData
            e.Row.Cells(posData).Value = dafault(posData)
            e.Row.Cells(posData).ValueType = Me.DataGridViewObject.Columns(posData).ValueType
            posData += 1
        End While
    End Sub
    ''' <summary>
    ''' Evento che si notifica quando il valore contenuto all'interno della cella è stato ConvalidateualValue
    ''' 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dataGridView_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' Runs with EventsAllEnabled (255), which leaves out EventShowAllMessage (256), so no
        ' message boxes appear while the user edits cells. If the generated command was accepted,
        ' a row still in Added becomes Saved, so the next edit of that row produces an update
        ' instead of another insert.
        madeSqlString(e.RowIndex, EventManualManagement.EventsAllEnabled)
        'Solo se la riga selezionata è stata inserita (Added) first'ultima operazione effettuata
        'la cambio e ponendola in stato di Saved
        Dim StateRow As VirtualColumnValue = Me.getServiceData(e.RowIndex, PosByName.StateColumn)
        ' Tests only the OperationDone bit. The other bits carry the kind of command, for example
        ' Insert Or OperationDone = 65.
        If (stateOperation And StatusOperation.OperationDone) <> 0 Then
            If StateRow = VirtualColumnValue.Added Then
                ' Setta la riga nel caso di inserimento a Salvato 
                Me.setServiceData(e.RowIndex, PosByName.StateColumn, VirtualColumnValue.Saved)
            End If
        End If
    End Sub

#Region "Gestione comando sql"


    ''' <summary>
    ''' Ritorna la posizione della colonna che definiste la chiave primaria
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function extractPositionPrimaryKeys() As Boolean()
        'genero la lista delle chiavi primarie
        Dim enumPosArray As Integer = If(Me.dataTablesInfo Is Nothing, 0, Me.dataTablesInfo.Length)
        Dim posArray As Integer = 0
        Dim listPk As New List(Of String)
        Dim rdim As Integer
        Dim rowCount As Integer = Me.virtualColumnsName.Length
        Dim columCount As Integer = Me.DataGridViewObject.ColumnCount
        ' One flag per user column, where index 0 is the first column after the virtual ones. For
        ' example, one virtual column and four user columns give a four-element array.
        Dim returnArray As Boolean() = New Boolean(columCount - rowCount - 1) {}
        ' Without the marker or name column every flag stays False, so every column is treated as
        ' a non-key.
        If Me.primaryKeyColumnNameValue Is Nothing OrElse Me.columnNameValue Is Nothing Then
            For Each isKey As Boolean In returnArray
                isKey = False
            Next
            Return returnArray
        End If
        While posArray < enumPosArray
            Dim table As DataTable = Me.dataTablesInfo(posArray)
            ' A key is an info row whose marker column holds the text PRIMARY KEY. Keys from all
            ' info tables are merged, so a column that is a key in any table counts as a key here.
            Dim items() As DataRow = table.Select(Me.primaryKeyColumnNameValue & " = '" & "PRIMARY KEY" & "'")
            For Each item As DataRow In items
                listPk.Add(CStr(item(Me.columnNameValue)))
            Next
            posArray += 1
        End While
        While rowCount < columCount
            ' Matched by grid column name, so info tables must use the same names as the grid
            ' columns.
            returnArray(rdim) = listPk.Contains(Me.DataGridViewObject.Columns(rowCount).Name)
            rowCount += 1
            rdim += 1
        End While
        Return returnArray
    End Function
    Private Sub extractPrimaryKeysAndColumns(ByRef table As DataTable, _
                                             ByRef columns As String(,), _
                                             ByRef primaryKeys As String(,))
        'recupero tutte le chiavi primarie e le itero per tutte le colonne che seguiranno il comando sql
        Dim dataPrimaryKeys() As DataRow = table.Select(Me.primaryKeyColumnNameValue & " = '" & "PRIMARY KEY" & "'")
        ' Rows with a null marker are the ordinary columns used in updates. Rows with any marker
        ' other than PRIMARY KEY fall in neither list.
        Dim dataColumns() As DataRow = table.Select(Me.primaryKeyColumnNameValue & " is NULL")

        'gestione delle colonne inserite all'interno del datagridview
        columns = Nothing
        ' Each entry pairs a name with a flag. The flag is "1" when the dimension column has a
        ' value, which quotes the value as text. It is Nothing when that column is DBNull, which
        ' sends the value through formatSqlNumber.
        ReDim columns(0 To dataColumns.Length - 1, 1)
        Dim indexArray As Integer = 0
        Dim enumDimArray As Integer = dataColumns.Length
        While indexArray < enumDimArray
            columns(indexArray, 0) = CStr(dataColumns(indexArray)(Me.columnNameValue))
            If IsDBNull(dataColumns(indexArray)(Me.columnDimensionValue)) Then
                columns(indexArray, 1) = Nothing
            Else
                columns(indexArray, 1) = "1"
            End If
            indexArray += 1
        End While


        'gestione delle chiavi primarie inserite all'interno del datagridview
        indexArray = 0
        enumDimArray = dataPrimaryKeys.Length
        ReDim primaryKeys(0 To dataPrimaryKeys.Length - 1, 1)
        While indexArray < enumDimArray
            primaryKeys(indexArray, 0) = CStr(dataPrimaryKeys(indexArray)(Me.columnNameValue))
            If IsDBNull(dataPrimaryKeys(indexArray)(Me.columnDimensionValue)) Then
                primaryKeys(indexArray, 1) = Nothing
            Else
                primaryKeys(indexArray, 1) = "1"
            End If
            indexArray += 1
        End While
    End Sub
    ''' <summary>
    ''' Racchiude il valore tra apici raddoppiando gli apici contenuti per l'uso nella stringa sql
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function quoteSqlValue(ByVal value As Object) As String
        Dim text As String = ""
        If value IsNot Nothing AndAlso Not IsDBNull(value) Then text = CStr(value)
        ' Embedded apostrophes are doubled, so it's becomes 'it''s'. Nothing and DBNull become an
        ' empty quoted string.
        Return "'" & text.Replace("'", "''") & "'"
    End Function
    ''' <summary>
    ''' Restituisce il valore numerico in forma testuale per l'uso nella stringa sql,
    ''' racchiudendolo tra apici se non rappresenta un numero
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function formatSqlNumber(ByVal value As Object) As Object
        ' Nothing and DBNull come back as the text NULL.
        If value Is Nothing OrElse IsDBNull(value) Then Return "NULL"
        Dim text As String
        If TypeOf value Is IFormattable Then
            ' The invariant culture keeps a dot as the decimal separator whatever the thread
            ' culture, so 1234.5 stays 1234.5 instead of 1234,5 under an Italian culture.
            text = DirectCast(value, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
        Else
            text = CStr(value)
        End If
        Dim number As Double
        ' NumberStyles.Float allows surrounding spaces, a sign, a decimal point and an exponent,
        ' but no thousands separator. So "1e3" passes and "1,000" is quoted. NaN and Infinity
        ' parse as doubles but are rejected here, so they are quoted too.
        If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, number) _
            AndAlso Not Double.IsNaN(number) AndAlso Not Double.IsInfinity(number) Then
            Return text.Trim()
        End If
        ' Anything that is not a finite number is sent as a quoted string, never as raw text.
        Return quoteSqlValue(text)
    End Function
    ''' <summary>
    ''' Routine di genaerazione comandod sql per la rimozione dei dati all'interno del
    ''' database
    ''' </summary>
    ''' <param name="table"></param>
    ''' <param name="row"></param>
    ''' <param name="primaryKey"></param>
    ''' <remarks></remarks>
    Private Function removeDataFromTable(ByRef table As DataTable, _
                                            ByRef row As DataGridViewRow, _
                                            ByRef primaryKey As String(,)) As String
        ' Uses only the key columns, with values taken from the grid row, so those cells must
        ' still hold the stored key.
        Dim sqlCommand As String = "delete from " & table.TableName & " where "

        'genero le chiavi primarie
        Dim indexArray As Integer = 0
        ' The Length of a two-column array is twice its row count, so this is the number of keys:
        ' three keys give Length 6 and itemArray 3.
        Dim itemArray As Integer = primaryKey.Length / 2
        While indexArray < itemArray
            Dim colName As String = primaryKey(indexArray, 0)
            sqlCommand &= colName & " = "
            'Chiavi non sono mai nulle
            Dim dataGbv As String = CStr(row.Cells(colName).Value)
            If Not (primaryKey(indexArray, 1) Is Nothing) Then
                dataGbv = quoteSqlValue(dataGbv)
            Else
                dataGbv = CStr(formatSqlNumber(dataGbv))
            End If
            sqlCommand &= dataGbv

            indexArray += 1
            ' Example with key id as text and key n as number: delete from T where id = 'a' and n
            ' = 5;
            If indexArray < itemArray Then sqlCommand &= " and "
        End While
        sqlCommand &= ";"
        Return sqlCommand
    End Function
    ''' <summary>
    ''' Routine di generazione comando Update. utilizzato solamente per l'aggiornameno
    ''' delle righe già esistenti nel databse, non è possibile utilizzare la routine per l'insert
    ''' di una nuova riga
    ''' 
    ''' </summary>
    ''' <param name="columns"></param>
    ''' <param name="primaryKey"></param>
    ''' <remarks></remarks>
    Private Function updateDataIntoTable(ByRef table As DataTable, _
                                            ByRef row As DataGridViewRow, _
                                            ByRef columns As String(,), _
                                            ByRef primaryKey As String(,)) As String
        Dim sqlCommand As String = "update " & table.TableName & " set "
        'genero le le colonne che vuoyle aggiornare nella tabella
        Dim indexArray As Integer = 0
        ' Number of non-key columns, computed the same way as the key count in
        ' removeDataFromTable.
        Dim itemArray As Integer = columns.Length / 2
        'creo un array di items che andranno convalidati passati per il controllo
        Dim item(0 To itemArray - 1, 1) As Object
        'per ogni colonna
        While indexArray < itemArray
            'prendo la colonna
            Dim colName As String = columns(indexArray, 0)
            'verifico il valore che devo scrivere
            item(indexArray, 0) = row.Cells(colName).Value

            item(indexArray, 1) = columns(indexArray, 1)
            indexArray += 1
        End While

        ' Booleans become 1 or 0 before formatting.
        Me.checkValues(item)
        indexArray = 0
        ' Every column but the last gets a trailing comma; the last is written after the loop, so
        ' columns must hold at least one entry. Example: update T set a = 'x',b = 5 where id = 7;
        While indexArray < itemArray - 1
            sqlCommand &= columns(indexArray, 0) & " = "

            If columns(indexArray, 1) Is Nothing = False Then
                item(indexArray, 0) = quoteSqlValue(item(indexArray, 0))
            Else
                item(indexArray, 0) = formatSqlNumber(item(indexArray, 0))
            End If

            sqlCommand &= item(indexArray, 0).ToString
            sqlCommand &= ","
            indexArray += 1
        End While
        'gestione dell'ultima colonna
        sqlCommand &= columns(indexArray, 0) & " = "
        If columns(indexArray, 1) Is Nothing = False Then
            item(indexArray, 0) = quoteSqlValue(item(indexArray, 0))
        Else
            item(indexArray, 0) = formatSqlNumber(item(indexArray, 0))
        End If
        sqlCommand &= item(indexArray, 0).ToString

        'creo l'array per il salvataggio delle chiavi primarie
        sqlCommand &= " where "
        indexArray = 0

        itemArray = primaryKey.Length / 2
        While indexArray < itemArray
            'prendo la chiave primaria dall'array di elementi, una chiave primarai non puo essere nullo
            Dim colName As String = primaryKey(indexArray, 0)
            sqlCommand &= colName & " = "
            Dim dataGbv As String = CStr(row.Cells(colName).Value)
            If Not (primaryKey(indexArray, 1) Is Nothing) Then dataGbv = quoteSqlValue(dataGbv) Else dataGbv = CStr(formatSqlNumber(dataGbv))
            sqlCommand &= dataGbv
            indexArray += 1
            If indexArray < itemArray Then sqlCommand &= " and "
        End While
        sqlCommand &= ";"
        Return sqlCommand
    End Function
    ''' <summary>
    ''' Routine di generazione comando Insert per l'inserimento di una nuova riga all'interno del database
    ''' </summary>
    ''' <param name="table"></param>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Private Function insertDataIntoTable(ByRef table As DataTable, _
                                            ByRef row As DataGridViewRow) As String
        Dim sqlCommand As String = "Insert into " & table.TableName & " ("
        'genero il suffisso 
        'ricordiamo che rows.count { ritora solo il numer di campi che sono previsti all'interno della table.
        'non mi serve se alla fine il numero non cambia.
        Dim indArray As Integer = 0
        ' Every row of the info table becomes an insert column, key rows included and whatever the
        ' marker holds. The last row is handled after the loop, so the table needs at least one
        ' row.
        Dim itemArray As Integer = table.Rows.Count - 1
        'creo un array di appoggio.
        Dim item(0 To itemArray, 1) As Object
        While indArray < itemArray
            Dim colName As String = CStr(table.Rows(indArray)(Me.columnNameValue))
            item(indArray, 0) = row.Cells(colName).Value
            If IsDBNull(table.Rows(indArray)(Me.columnDimensionValue)) Then
                item(indArray, 1) = Nothing
            Else
                item(indArray, 1) = "1"
            End If

            ' Column names are bracketed here; the update and delete commands write them bare.
            sqlCommand &= "[" & colName & "],"
            indArray += 1
        End While
        Dim colNameS As String = CStr(table.Rows(indArray)(Me.columnNameValue))
        item(indArray, 0) = row.Cells(colNameS).Value
        'inserisco le dimensioni della colonna oppure nothing per capire se la colonna è numerica o carattere
        If IsDBNull(table.Rows(indArray)(Me.columnDimensionValue)) Then
            item(indArray, 1) = Nothing
        Else
            item(indArray, 1) = "1" 'questo valore è provvosiorio poi bisogna correggerlo se è un campo carattere o numerico
        End If
        ' item now holds every row's value, so Booleans are converted for all of them at once.
        Me.checkValues(item)
        ' Example with info rows a (with a dimension) and b (without): Insert into T ([a],[b])
        ' VALUES('x',5);
        sqlCommand &= "[" & colNameS & "]" & ")" & " VALUES("
        'genero i dati'
        indArray = 0
        While indArray < itemArray
            'gestione colonna testo
            If item(indArray, 1) Is Nothing = False Then
                item(indArray, 0) = quoteSqlValue(item(indArray, 0))
            Else
                item(indArray, 0) = formatSqlNumber(item(indArray, 0))
            End If
            sqlCommand += item(indArray, 0) & ","
            indArray += 1
        End While

        'gestione colonna testo
        If item(indArray, 1) Is Nothing = False Then
            item(indArray, 0) = quoteSqlValue(item(indArray, 0))
        Else
            item(indArray, 0) = formatSqlNumber(item(indArray, 0))
        End If
        sqlCommand += item(indArray, 0) & ");"
        Return sqlCommand

    End Function

    ''' <summary>
    ''' Accomoda tutti i valori all'interno dell'Array passato, mentre quelli non accomodabili vanno segnalato
    ''' all'utente e lasciato intatto il valore che sarà soggetto a controllo
    ''' </summary>
    ''' <param name="values"></param>
    ''' <remarks></remarks>
    Private Sub checkValues(ByRef values As Object(,))
        Dim indArray As Integer = 0
        Dim itemArray As Integer = values.Length / 2
        While indArray < itemArray
            If TypeOf values(indArray, 0) Is Boolean Then
                ' True becomes 1 and False becomes 0. formatSqlNumber then writes the number
                ' unquoted, while a column with a dimension quotes it as '1'.
                values(indArray, 0) = Convert.ToByte(CBool(values(indArray, 0)))
            End If
            indArray += 1
        End While
    End Sub

#End Region
#End Region

#Region "Caricamento valori di default in memoria Volatila"


    ''' <summary>
    ''' Carico le colonne aggiuntive che devono andare dentro il datagridview
    ''' </summary>
    ''' <param name="columns">Quante colonne voglio aggiungere</param>
    ''' <param name="value">Valore predefinito che voglio caricare il datagridview</param>
    ''' <param name="type">Tipo di colonna che ci metto</param>
    ''' <remarks></remarks>
    Private Sub loadDefaultData(ByVal columns As Integer, ByVal value As Object, ByVal type As Type)
        Dim inizio As Integer = 0
        Dim fine As Integer = columns
        defaultDataValue.Capacity += columns
        defaultTypeValue.Capacity += columns
        ' Appends one value and one type per new column. This keeps defaultDataValue aligned with
        ' grid columns and defaultTypeValue aligned with user columns; the column methods call it
        ' right after adding their columns.
        While inizio < fine
            defaultDataValue.Add(value)
            defaultTypeValue.Add(type)
            inizio += 1
        End While
    End Sub

#End Region

#Region "Eventi managemet"
    ''' <summary>
    ''' Setta automaticamente i colori delle righe nel datagridview
    ''' </summary>
    ''' <param name="colors">Logica dei colori da applicare sempre all'interno del datagridview</param>
    ''' <remarks></remarks>
    Public Sub dataGridViewRowsColor(ByRef colors As ColorDGVRows)
        Me.colorsRows = colors
        If Not Me.DataGridViewObject.Columns.Contains(Me.colorsRows._Column) Then
            Throw New Exception("Column not found!")
        End If
        ' Applied to every existing row; rows added later get it through loadColorRow.
        For Each row As DataGridViewRow In Me.DataGridViewObject.Rows
            Me.colorsRows.checkLogic(row)
        Next
    End Sub
#End Region

#Region "Gestione del datagridview"

    Public Function dataGridViewTextBoxColumn(ByVal columns As Integer, ByVal value As String, ByRef name As String()) As DataGridViewTextBoxColumn()
        removeEventHandler(EventAutoManagementSetup.Disable)
        ' columns must equal name.Length; otherwise nothing is added and the call throws.
        If columns = name.Length Then
            Dim columnsEnd As Integer
            Dim columnsStart As Integer
            Dim data As Type
            If Me.columsDataGridViewTextBoxColumn Is Nothing Then
                columnsStart = 0
                columnsEnd = columns
                ReDim Me.columsDataGridViewTextBoxColumn(0 To columnsEnd - 1)
            Else
                ' Later calls append, so the header text methods index this array in creation
                ' order.
                columnsStart = Me.columsDataGridViewTextBoxColumn.Length
                columnsEnd = columnsStart + columns
                ReDim Preserve Me.columsDataGridViewTextBoxColumn(0 To columnsEnd - 1)
            End If
            Dim item As Integer = 0
            data = System.Type.GetType("System.String")

            While columnsStart < columnsEnd
                Me.columsDataGridViewTextBoxColumn(columnsStart) = New DataGridViewTextBoxColumn
                Me.columsDataGridViewTextBoxColumn(columnsStart).ValueType = data
                ' NullValue shows value in cells that hold Nothing. The same value becomes the
                ' default for new rows through loadDefaultData.
                Me.columsDataGridViewTextBoxColumn(columnsStart).DefaultCellStyle.NullValue = value
                'Inserisce i dati all'interno delle colonne inserendo il nome della colonna
                'variabile di ingresso del metodo.
                Me.columsDataGridViewTextBoxColumn(columnsStart).Name = name(item)
                Me.DataGridViewObject.Columns.Add(Me.columsDataGridViewTextBoxColumn(columnsStart))

                columnsStart += 1
                item += 1
            End While
            Me.loadDefaultData(columns, value, data)
        Else
            Throw New Exception("Data not valid: false")
        End If
        Me.addEventHandler(stateEvent)

        ' Returns every text column created so far, not only those from this call.
        Return columsDataGridViewTextBoxColumn
    End Function

    Public Sub dataGridViewTextBoxColumnHeaderText(ByRef value As String())
        If value Is Nothing Then Exit Sub
        Me.removeEventHandler(EventAutoManagementSetup.Disable)
        ' value needs one entry per text column created so far, in creation order. These positions
        ' are independent of grid positions.
        If value.Length = Me.columsDataGridViewTextBoxColumn.Length Then
            Dim indexColumn As Integer = 0
            Try
                While indexColumn < value.Length
                    Me.columsDataGridViewTextBoxColumn(indexColumn).HeaderText = value(indexColumn)
                    indexColumn += 1
                End While
            Catch ex As Exception
                'segnalazione errore di set del nome di una colonna per la traduzione.
            End Try
        Else
            Throw New Exception("Data not valid: false")
        End If
        Me.addEventHandler(stateEvent)
    End Sub
    Public Function dataGridViewCheckBoxColumn(ByVal columns As Integer, ByVal value As Boolean, ByRef name As String()) As DataGridViewCheckBoxColumn()
        removeEventHandler(EventAutoManagementSetup.Disable)
        If columns = name.Length Then
            Dim columnsEnd As Integer
            Dim columnsStart As Integer
            Dim data As Type
            If Me.columsDataGridViewCheckBoxColumn Is Nothing Then
                columnsStart = 0
                columnsEnd = columns
                ReDim Me.columsDataGridViewCheckBoxColumn(0 To columnsEnd - 1)
            Else
                columnsStart = Me.columsDataGridViewCheckBoxColumn.Length
                columnsEnd = columnsStart + columns
                Dim newColumns As DataGridViewCheckBoxColumn() = New DataGridViewCheckBoxColumn(0 To columnsEnd - 1) {}
                Array.Copy(Me.columsDataGridViewCheckBoxColumn, 0, newColumns, 0, columnsStart)
                Me.columsDataGridViewCheckBoxColumn = newColumns

            End If
            Dim item As Integer = 0
            ' The type comes from the Boolean default, so checkType expects Boolean values in
            ' these columns.
            data = value.GetType
            While columnsStart < columnsEnd
                Me.columsDataGridViewCheckBoxColumn(columnsStart) = New DataGridViewCheckBoxColumn
                Me.columsDataGridViewCheckBoxColumn(columnsStart).ValueType = data
                Me.columsDataGridViewCheckBoxColumn(columnsStart).DefaultCellStyle.NullValue = value
                'Inserisce i dati all'interno delle colonne inserendo il nome della colonna
                'variabile di ingresso del metodo.
                Me.columsDataGridViewCheckBoxColumn(columnsStart).Name = name(item)
                Me.columsDataGridViewCheckBoxColumn(columnsStart).FalseValue = False
                Me.DataGridViewObject.Columns.Add(Me.columsDataGridViewCheckBoxColumn(columnsStart))
                columnsStart += 1
                item += 1
            End While
            Me.loadDefaultData(columns, value, data)
        Else
            Throw New Exception("Data not valid: false")
        End If
        Me.addEventHandler(stateEvent)
        Return columsDataGridViewCheckBoxColumn
    End Function
    Public Sub dataGridViewCheckBoxColumnHeaderText(ByRef values As String())
        If Not (Me.columsDataGridViewCheckBoxColumn Is Nothing) Then
            Me.removeEventHandler(EventAutoManagementSetup.Disable)
            If values.Length = Me.columsDataGridViewCheckBoxColumn.Length Then
                Dim indexColumn As Integer = 0
                Try
                    While indexColumn < values.Length
                        Me.columsDataGridViewCheckBoxColumn(indexColumn).HeaderText = values(indexColumn)
                        indexColumn += 1
                    End While
                Catch ex As Exception
                    'segnalazione errore di set del nome di una colonna per la traduzione.
                End Try
            Else
                Throw New Exception("Data not valid: false")
            End If
            Me.addEventHandler(stateEvent)
        End If
    End Sub
    Public Function dataGridViewComboBoxColumn(ByVal columns As Integer, ByVal valueD As String, ByRef name As String(), ByRef value As String()) As DataGridViewComboBoxColumn()
        removeEventHandler(EventAutoManagementSetup.Disable)
        If columns = name.Length Then
            Dim columnsEnd As Integer
            Dim columnsStart As Integer
            Dim data As Type
            If Me.columsDataGridViewComboBoxColumn Is Nothing Then
                columnsStart = 0
                columnsEnd = columns
                ReDim Me.columsDataGridViewComboBoxColumn(0 To columnsEnd - 1)
            Else
                columnsStart = Me.columsDataGridViewComboBoxColumn.Length
                columnsEnd = columnsStart + columns
                Dim newColumns As DataGridViewComboBoxColumn() = New DataGridViewComboBoxColumn(0 To columnsEnd - 1) {}
                Array.Copy(Me.columsDataGridViewComboBoxColumn, 0, newColumns, 0, columnsStart)
                Me.columsDataGridViewComboBoxColumn = newColumns
            End If
            Dim item As Integer = 0
            data = System.Type.GetType("System.String")
            While columnsStart < columnsEnd
                Me.columsDataGridViewComboBoxColumn(columnsStart) = New DataGridViewComboBoxColumn
                Me.columsDataGridViewComboBoxColumn(columnsStart).Name = name(item)
                Me.columsDataGridViewComboBoxColumn(columnsStart).ValueType = data
                ' Every column from this call gets the same item list.
                Me.columsDataGridViewComboBoxColumn(columnsStart).Items.AddRange(value)
                Me.DataGridViewObject.Columns.Add(Me.columsDataGridViewComboBoxColumn(columnsStart))
                columnsStart += 1
                item += 1
            End While
            ' valueD becomes the default for new rows and is not checked against the item list.
            Me.loadDefaultData(columns, valueD, data)
        Else
            Throw New Exception("Data not valid: false")
        End If
        Me.addEventHandler(stateEvent)
        Return columsDataGridViewComboBoxColumn
    End Function

    Public Sub dataGridViewComboBoxColumnHeaderText(ByRef value As String())
        If Me.columsDataGridViewComboBoxColumn Is Nothing Then Exit Sub
        Me.removeEventHandler(EventAutoManagementSetup.Disable)
        If value.Length = Me.columsDataGridViewComboBoxColumn.Length Then
            Dim indexColumn As Integer = 0
            Try
                While indexColumn < value.Length
                    Me.columsDataGridViewComboBoxColumn(indexColumn).HeaderText = value(indexColumn)
                    indexColumn += 1
                End While
            Catch ex As Exception
                'segnalazione errore di set del nome di una colonna per la traduzione.
            End Try
        Else
            Throw New Exception("Data not valid: false")
        End If
        Me.addEventHandler(stateEvent)
    End Sub
    ''' <summary>
    ''' gestione della notification dentro la griglia
    ''' </summary>
    ''' <param name="id"></param>
    ''' <param name="col"></param>
    ''' <remarks></remarks>
    Public Sub searchNotifyRow(ByRef id As String, ByRef col As String)
        Me.DataGridViewObject.ClearSelection()
        For i As Integer = 0 To Me.DataGridViewObject.Rows.Count - 1
            ' Object.Equals with a String id matches only cells that hold a String, so a numeric
            ' cell never matches.
            If Me.DataGridViewObject.Rows(i).Cells(col).Value IsNot Nothing AndAlso Me.DataGridViewObject.Rows(i).Cells(col).Value.Equals(id) Then
                Me.DataGridViewObject.FirstDisplayedScrollingRowIndex = i
                For j As Integer = 0 To Me.DataGridViewObject.Rows(i).Cells.Count - 1
                    ' Cell.Visible is False for the hidden state column, so it is skipped. The
                    ' first visible cell of the first match becomes current and the search stops
                    ' there.
                    If Me.DataGridViewObject.Rows(i).Cells(j).Visible Then
                        Me.DataGridViewObject.Rows(i).Cells(j).Selected = True
                        Me.DataGridViewObject.CurrentCell = Me.DataGridViewObject.Rows(i).Cells(j)
                        Exit Sub
                    End If
                Next
            End If
        Next
    End Sub

#Region "Gestione visualizzazioni dati"
    Private Sub setRow(ByRef rowSource As DataRow, ByRef pos As Integer)
        Dim columnStartPot As Integer = Me.virtualColumnsName.Length
        Dim columnEndPot As Integer = Me.DataGridViewObject.ColumnCount

        Dim inizio As Integer = 0
        Dim fine As Integer = rowSource.ItemArray().Length
        Dim myRow As DataGridViewRow = Me.DataGridViewObject.Rows(pos)
        ' Copies the DataRow by position into the user columns, so the source table must have its
        ' columns in grid order.
        While columnStartPot < columnEndPot
            myRow.Cells(columnStartPot).Value = rowSource.Item(inizio)
            columnStartPot += 1
            inizio += 1
        End While
        loadColorRow(myRow)
        ' Rows loaded from the data source are marked Saved, so they can be updated and removed
        ' straight away.
        Me.setServiceData(pos, PosByName.StateColumn, VirtualColumnValue.Saved)
    End Sub
#Region "Gestione dei dati nel datagridview in mdo concertato"

    Private Function initializeRows() As Integer
        Dim rowsStart As Integer = 0
        Dim rowsEnd As Integer = 0
        Dim readDataTable As DataTable = Me.dataTableRead
        Dim rowsCount As Integer = readDataTable.Rows.Count

        ' With no limit there is one grid row per source row. With a limit, exactly maxRows rows
        ' are added and the return value is how many to fill. maxRows 10 with 4 source rows adds
        ' 10 and fills 4, leaving 6 default rows in Added; with 15 source rows it adds 10 and
        ' fills 10.
        If Me.maxRows = -1 Then
            rowsEnd = rowsCount
        Else
            If rowsCount >= Me.maxRows Then
                rowsEnd = Me.maxRows
            Else
                rowsEnd = rowsCount
            End If
            rowsCount = Me.maxRows
        End If
        Dim data As Object()
        data = Me.defaultDataValue.ToArray
        'Se qualche colonna non e' definita si potrebbero avere dei problemi
        'con questo check si hanno meno problemi con la traduzione dinamica, perchè se non le vedo non le traduco :-)
        'e con il controllo così definito gestisco anche un corretto andamento 
        If Me.DataGridViewObject.ColumnCount <> Me.dataTableRead.Columns.Count + Me.virtualColumn.Count Then
            ' A column count that does not match returns 0 with no rows added, so nothing is
            ' loaded.
            Return 0
        End If
        ' Each row starts from the defaults, state Added included; setRow then marks the filled
        ' ones Saved.
        While rowsStart < rowsCount
            Me.DataGridViewObject.Rows.Add(data)
            rowsStart += 1
        End While
        Return rowsEnd
    End Function

#End Region
#Region "Controlli aggiuntivi sulle tabelle"
    ''' <summary>
    ''' Verifica che le colonne all'interno delle tabelle siano tutte inserite all'interno del datagridview
    ''' Nel'eventualità che vi sia della colonne non inserite rendo la tabella non utilizzabile
    ''' </summary>
    ''' <param name="tables"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkColumnsName(ByRef tables As DataTable()) As Boolean
        ' All three metadata column names must be set first; otherwise every set of info tables is
        ' refused.
        If Me.columnNameValue Is Nothing Then
            Return False
        End If
        If Me.columnDimensionValue Is Nothing Then
            Return False
        End If
        If Me.primaryKeyColumnNameValue Is Nothing Then
            Return False
        End If
        If tables Is Nothing Then
            Return False
        Else
            Dim tablePos As Integer = 0
            Dim tableMaxPos As Integer = tables.Length
            While tablePos < tableMaxPos
                Dim table As DataTable = tables(tablePos)
                If Not table Is Nothing Then
                    Dim columnPos As Integer = 0
                    Dim columnMaxPos As Integer = table.Rows.Count
                    Dim columnName As String
                    While columnPos < columnMaxPos
                        Try
                            ' A DBNull or non-string name throws, which refuses the whole set.
                            ' Nothing entries in tables are skipped.
                            columnName = DirectCast(table.Rows(columnPos)(Me.columnNameValue), String)
                            If Not Me.DataGridViewObject.Columns.Contains(columnName) Then
                                Return False
                            End If
                        Catch e As Exception
                            'gestione errore
                            Return False
                        End Try
                        columnPos += 1
                    End While
                End If
                tablePos += 1
            End While
            Return True
        End If
    End Function

#End Region
    ''' <summary>
    ''' rimuove tutte le righe all'interno del datagridview
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub removeAllRows()
        Me.DataGridViewObject.Rows.Clear()
    End Sub

    Public Function checkDataIsEqualIntoCells(ByRef row As DataGridViewRow, ByRef rowColumns As String(), ByRef value As Object) As DataGridViewCell()
        Dim listCells As New ArrayList
        Dim indexColumns As Integer = 0
        Dim maxColumns As Integer = rowColumns.Length
        While indexColumns < maxColumns

            Dim cellCheck As DataGridViewCell = row.Cells(rowColumns(indexColumns))
            ' Nothing matches only cells whose value is Nothing. Otherwise Equals compares type
            ' and value, so 1 as Integer does not match 1 as Long.
            If value Is Nothing Then
                If cellCheck.Value Is value Then
                    listCells.Add(cellCheck)
                End If
            Else
                If cellCheck.Value IsNot Nothing AndAlso cellCheck.Value.Equals(value) Then
                    listCells.Add(cellCheck)
                End If
            End If
            indexColumns += 1

        End While
        ' Returns an empty array when no cell matches.
        Dim retCells As DataGridViewCell() = New DataGridViewCell(0 To listCells.Count - 1) {}
        listCells.CopyTo(retCells)
        Return retCells
    End Function
    ''' <summary>
    ''' stampa tutte le colonne all'interno di una stringa di testo, sarà fornita
    ''' una routine di ToString che gestisce sia le righe di servizio, che le righe di sola visualizzazione del 
    ''' datagridview
    ''' </summary>
    ''' <param name="row">Riga da convertire in testo</param>
    ''' <returns>Ritorna null se nessun dato è definito all'interno della datagridviewrow</returns>
    ''' <remarks></remarks>
    Public Overloads Function ToString(ByRef row As DataGridViewRow) As String
        If row Is Nothing Then Return Nothing
        Dim ret As String = ""
        Dim pos As Integer = 0
        Dim pos_E As Integer = row.Cells.Count
        ' Concatenates every cell, the hidden state column first, with no separator; empty cells
        ' add nothing.
        While pos < pos_E
            If Not row.Cells(pos).Value Is Nothing Then
                ret &= row.Cells(pos).Value.ToString
            End If
            pos += 1
        End While
        Return ret

    End Function
    ''' <summary>
    ''' routine che permette di trasformare tutti i valore delle cloonne all'interno del datagridview
    ''' per essere poi tradotti in altro modo, senza la necessità di conoscere il nome delle colonne
    ''' </summary>
    ''' <param name="row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function toStringArray(ByRef row As DataGridViewRow) As Object()
        If row Is Nothing Then Return Nothing
        Dim ret As Object()
        Dim pos As Integer
        Dim pos_E As Integer
        Dim pos_array As Integer
        ' The virtual columns are skipped only for rows of this grid; a row from another grid is
        ' copied from its first cell. Values are returned as they are, not converted to strings,
        ' and empty cells stay Nothing.
        If row.DataGridView Is Me.DataGridViewObject Then
            pos = Me.virtualColumnsName.Length
        Else
            pos = 0
        End If

        pos_E = row.Cells.Count
        ReDim ret(0 To pos_E - pos - 1)
        pos_array = 0
        While pos < pos_E
            If Not row.Cells(pos).Value Is Nothing Then
                ret(pos_array) = row.Cells(pos).Value
            End If
            pos += 1
            pos_array += 1
        End While
        Return ret
    End Function
    ''' <summary>
    ''' Permette di cambiare lo stile di tutte le cellule contente all'interno dell'array
    ''' </summary>
    ''' <param name="cells"></param>
    ''' <param name="style"></param>
    ''' <remarks></remarks>
    Public Sub setCellsRangeStyle(ByRef cells As DataGridViewCell(), ByRef style As DataGridViewCellStyle)
        If cells Is Nothing Then Exit Sub
        Dim pos As Integer = 0
        Dim pos_E As Integer = cells.Count
        While pos < pos_E
            cells(pos).Style = style
            pos += 1
        End While
    End Sub
    ''' <summary>
    ''' Permette di cambiare lo stilre di una cella passata all'interno di una singola riga
    ''' </summary>
    ''' <param name="row">Riga selezionata</param>
    ''' <param name="style">Stile da utilizzare per le celle sefezionate</param>
    ''' <remarks></remarks>
    Public Sub setCellsRangeStyle(ByRef row As DataGridViewRow, ByRef style As DataGridViewCellStyle)
        If row Is Nothing Then Exit Sub
        Dim pos As Integer = 0
        Dim pos_E As Integer = row.Cells.Count
        While pos < pos_E
            row.Cells(pos).Style = style
            pos += 1
        End While
    End Sub
    ''' <summary>
    ''' Permette di settare lo stile di tutte le cellule all'interno di una specifica riga, utilizzando
    ''' la posizione della riga all'interno di_D_GV
    ''' </summary>
    ''' <param name="row">DataGridViewRow quella che ritorna il datagrid view, non quella del datatable</param>
    ''' <param name="style">stile da assegnare a tutte le celle appartenenti alla riga selezionata</param>
    ''' <remarks></remarks>
    Public Sub setCellsRangeStyle(ByRef row As Integer, ByRef style As DataGridViewCellStyle)
        ' Out-of-range indexes are ignored.
        If row < 0 Or row >= Me.DataGridViewObject.Rows.Count Then Exit Sub
        Dim pos As Integer = 0
        Dim pos_E As Integer = Me.DataGridViewObject.Rows(row).Cells.Count
        While pos < pos_E
            Me.DataGridViewObject.Rows(row).Cells(pos).Style = style
            pos += 1
        End While
    End Sub
#End Region

    Private Sub loadDataFromDataTableToDatagridView(ByRef data As DataTable)
        ''In dataTableRead_SQL andrò a salvare anche il tableName per una eventuale gestione della scrittura all'interno
        ''del database.
        Me.dataTableRead = data
        ' Rows are cleared before initializeRows checks the column count, so a mismatched table
        ' still empties the grid.
        Me.removeAllRows()
        'reinserisco l'informazione del datatable che ho memorizzato all'interno dell'oggetto.
        Dim rowsInit As Integer = Me.initializeRows()

        ' 0 means either no source rows or a column mismatch.
        If rowsInit = 0 Then
            Exit Sub
        End If
        Dim posRow As Integer = 0
        Dim datTr As DataTable = Me.dataTableRead
        While posRow < rowsInit
            setRow(datTr.Rows(posRow), posRow)
            posRow += 1
        End While
    End Sub
#End Region

#Region "Proprietà"

#Region "Proprietà non risentono in modo automatico"
    Public ReadOnly Property CurrentRow() As ManDataRow
        Get
            ' A new ManDataRow is built on every read.
            Return New ManDataRow(Me)
        End Get
    End Property
    Public Property SelectionRowMode() As DataGridViewSelectionMode
        Get
            Return Me.DataGridViewObject.SelectionMode
        End Get
        Set(ByVal value As DataGridViewSelectionMode)
            Me.DataGridViewObject.SelectionMode = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Settare i valori delle colonne del datagridview
    ''' </summary>
    ''' <value></value>
    ''' <remarks>inserire tanti valori quante sono le colonne senza considerare la virtualmcolonna di gestione
    ''' della riga</remarks>
    Public WriteOnly Property setLanguageColumns() As String()
        Set(ByVal value As String())
            If value Is Nothing Then Exit Property
            Dim inizio As Integer = Me.virtualColumnsName.Length
            Dim fine As Integer = Me.DataGridViewObject.Columns.Count
            Dim j As Integer = 0
            ' Header texts go to the grid positions after the virtual columns; a count that does
            ' not match is ignored.
            If value.Length = fine - inizio Then
                While inizio < fine
                    Me.DataGridViewObject.Columns(inizio).HeaderText = value(j)
                    inizio += 1
                    j += 1
                End While
            End If
        End Set
    End Property
    ''' <summary>
    ''' Inserisce all'interno del datagridview i dati della prima tabella di lettura 
    ''' senza piu' modificare i readOnly
    ''' Non svuota I dati in uscita se hanno delle colonne in più che non sviluppate
    ''' oppure hanno  qualciuna mancante che al momento ritorniamo senza eseguire l'operazione
    ''' richiesta.
    ''' </summary>
    ''' <value></value>
    ''' Del dataSet uso esclusivamente la prima DataTable inserita all'interno del dataset
    ''' <remarks></remarks>
    Public WriteOnly Property setDataSet() As DataSet
        Set(ByVal value As DataSet)
            If value Is Nothing Then
                Exit Property
            End If
            Me.removeEventHandler(EventAutoManagementSetup.Disable)
            ' Only the first table is used. Unlike setDataTable there is no column check before
            ' loading, so a mismatched table clears the grid and loads nothing.
            Me.loadDataFromDataTableToDatagridView(value.Tables(0))
            Me.addEventHandler(stateEvent)
        End Set
    End Property
    ''' <summary>
    ''' Setta automaticamente le colonne in modo concertato alluso del datagridview
    ''' In base alle colonne inserite all'intrno del datatable.
    ''' contiene sia colonne di servizio che colonne di gestione
    ''' </summary>
    ''' <value>Table che contine le colonne da inserire all'interno del datagridview
    ''' e di tutte le colonne che sono necessiarie per gestire il datgrid view
    ''' in modo concertato</value>
    ''' <remarks></remarks>
    Public WriteOnly Property setDataTable() As DataTable
        Set(ByVal value As DataTable)

            If value Is Nothing Then Exit Property
            Me.removeEventHandler(EventAutoManagementSetup.Disable)
            ' Checked here before loading, so a mismatched table leaves the current rows in place.
            If Me.DataGridViewObject.ColumnCount = value.Columns.Count + Me.virtualColumn.Count Then
                Me.loadDataFromDataTableToDatagridView(value)
            End If
            Me.addEventHandler(stateEvent)
        End Set
    End Property
    ''' <summary>
    ''' Legge tutte le colonne essceto quelle che sono identificate come di gestione all'interno dell'array
    ''' utilizzare questa proprietà per leggere tutte le colonne che sono state create con lo stesso formato
    ''' all'interno del databtaable. questa routine si comporta come una COPY
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property getDataTable() As DataTable
        Get
            Dim counterColumn As Integer = Me.virtualColumnsName.Length
            Dim endColumn As Integer = Me.DataGridViewObject.Columns.Count
            Me.removeEventHandler(EventAutoManagementSetup.Disable)

            ' A new table is built on every read, with one column per user column, named and typed
            ' as in the grid. All grid rows are copied, including rows hidden by removeRow and,
            ' while AllowUserToAddRows is True, the new-row placeholder.
            Me.dataTableWrite = New DataTable
            While counterColumn < endColumn
                Me.dataTableWrite.Columns.Add(Me.DataGridViewObject.Columns.Item(counterColumn).Name, Me.DataGridViewObject.Columns.Item(counterColumn).ValueType)
                counterColumn += 1
            End While
            endColumn = Me.dataTableWrite.Columns.Count
            For Each row As DataGridViewRow In Me.DataGridViewObject.Rows
                Dim newRow As DataRow = Me.dataTableWrite.NewRow()
                counterColumn = 0
                Dim counterFromVColumn As Integer = Me.virtualColumnsName.Length
                While counterColumn < endColumn
                    newRow.Item(counterColumn) = If(row.Cells(counterFromVColumn).Value, DBNull.Value)
                    counterFromVColumn += 1
                    counterColumn += 1
                End While
                Me.dataTableWrite.Rows.Add(newRow)
            Next
            Me.addEventHandler(stateEvent)
            Return Me.dataTableWrite
        End Get
    End Property
    ''' <summary>
    ''' Numero massimo di righe inserite all'intemo del datagridview
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property dataMaxRows() As Integer
        Get
            Return Me.maxRows
        End Get
        Set(ByVal value As Integer)
            ' -1 means no limit and lets the user add rows. Any other value clears the grid and
            ' turns off user row adding; the rows themselves are created at the next setDataSet or
            ' setDataTable.
            If value = -1 Then
                'Nessun limite tutti i valori possono essere inseriti all'interno del datagridview
                Me.maxRows = -1
                Me.DataGridViewObject.AllowUserToAddRows = True
            Else
                'inserisco una quantita definita di righe all'interno del datagridview in automatico
                Me.removeAllRows()
                Me.maxRows = value
                Me.DataGridViewObject.AllowUserToAddRows = False
            End If

        End Set
    End Property
    ''' <summary>
    ''' Tabelle che desidero analizzare per il recupero dei dati per la memorizzazione del progetto
    ''' </summary>
    ''' <value>array di Datatable che interessano la memorizzazione delle informazioni</value>
    ''' <remarks>Attenzzione con la corretta definizione delle prorpietà accessorie come chiave primaria, ccolonna valore,
    ''' varibabili di controllo per definire una chiave primaria o un elemento aggiuntivo della riga del datagridview
    ''' </remarks>
    Public WriteOnly Property setTablesInfo() As DataTable()
        Set(ByVal value As DataTable())
            ' Nothing clears the list. Valid tables are appended to those already set rather than
            ' replacing them. A set refused by checkColumnsName is dropped without notice, so the
            ' three metadata names and the grid columns must be in place before this is set.
            If value Is Nothing Then
                Me.dataTablesInfo = Nothing
                Exit Property
            End If
            'Controllo che tutti le colonne che sono all'interno delle tabelle siano inserite all'interno del 
            'controllo.
            If checkColumnsName(value) Then
                If Not Me.dataTablesInfo Is Nothing Then
                    Dim lastSize As Integer = Me.dataTablesInfo.Length
                    Dim newSize As Integer = lastSize + value.Length
                    ReDim Preserve Me.dataTablesInfo(0 To newSize - 1)
                    Array.Copy(value, 0, Me.dataTablesInfo, lastSize, value.Length)
                Else
                    Me.dataTablesInfo = value
                End If
            End If
        End Set
    End Property

    Public WriteOnly Property setPrimaryKeyColumnNameValue() As String
        Set(ByVal value As String)
            Me.primaryKeyColumnNameValue = value
        End Set
    End Property

    Public WriteOnly Property setColumnNameValue() As String
        Set(ByVal value As String)
            Me.columnNameValue = value
        End Set
    End Property

    Public WriteOnly Property setColumnDimensionValue() As String
        Set(ByVal value As String)
            Me.columnDimensionValue = value
        End Set
    End Property
    ''' <summary>
    ''' Seleziona il tipo di gestione automatica che desideriamo
    ''' viene riposizionata la selezione a null ogni volta che viene modificato
    ''' il vaore del controllo
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property setEventAutoManagement() As EventAutoManagementSetup
        Set(ByVal value As EventAutoManagementSetup)
            ' Handlers come off before stateEvent changes, so setting Enabled twice does not
            ' subscribe them twice.
            Me.removeEventHandler(EventAutoManagementSetup.Disable)
            stateEvent = value
            Me.addEventHandler(stateEvent)
        End Set
    End Property


#End Region

End Class
