Public Class ViewLog
    Dim statusDataForm As BgEvents = BgEvents.LoadAllData
    Dim idEventLog As String
#Region "Inizializzazione variabili Form"
    Private Enum BgEvents
        NoEvents
        DbChanged
        UpdateData
        LoadAllData
        ReloadData
    End Enum
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Agggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        initObjectForm()

    End Sub
#End Region

#Region "Inizializzazione form"
    Private Sub initObjectForm()

        '###### Inizializza tabella dati
        Dim lNameColumns() As String = SqlTBDataSdLog.Table_DataSdLog._ViewColumnsName
        Me.DataLog.dataGridViewTextBoxColumn(lNameColumns.Length, "", lNameColumns)
        ' These headers must follow the order of columns 0 to 4 filled in loadDataLog.
        Me.DataLog.dataGridViewTextBoxColumnHeaderText(New String() {"Data/ora", "Id card", "Credito", "Calendario", "Esito"})
        Me.DataLog.configDefaultDataView()
        Me.DataLog.RowHeadersVisible = False

    End Sub
#End Region

#Region "Inizializzazione funzionale"
    Private Sub initLogisticsObjectTabReader()
    End Sub

    ''' <summary>
    ''' Carica i dati di log riferiti all'evento selezionato.
    ''' </summary>
    Private Sub loadDataLog()

        ' Until idEventSdLog is set nothing loads, and any rows already in the grid stay.
        If idEventLog Is Nothing Then Exit Sub

        Dim lTableDataLog As DataTable = SqlTBDataSdLog.selectEventSdLogWithNameClass(idEventLog)
        If lTableDataLog Is Nothing Then Exit Sub

        '###### Selezione numero colonne tabella
        Dim lNameColumns() As String = SqlTBDataSdLog.Table_DataSdLog._ViewColumnsName

        Dim lRowPrintTable(lNameColumns.Length - 1) As String

        Me.DataLog.Rows.Clear()
        '####### Carica i dati 
        For Each row As DataRow In lTableDataLog.Rows

            ' LDate holds an OLE Automation date as text. It is parsed with the invariant culture,
            ' so a comma becomes a dot. The fraction is the time of day, so 0.5 is noon.
            Dim lDateTime As DateTime = DateTime.FromOADate(Double.Parse(CType(row.Item("LDate"), String).Replace(",", "."), Globalization.CultureInfo.InvariantCulture))

            lRowPrintTable(0) = lDateTime.ToString 'lo converte 
            lRowPrintTable(1) = CType(row.Item("CN"), String)
            lRowPrintTable(2) = CType(row.Item("CR"), String)
            lRowPrintTable(3) = CType(row.Item("CL"), String)
            lRowPrintTable(4) = CType(row.Item("YN"), String)
            Me.DataLog.addRow(lRowPrintTable, False)
        Next

    End Sub
#End Region

#Region "Configurazione maschera"

    Private Sub setForm()

        Select Case statusDataForm

            Case BgEvents.LoadAllData
                loadDataLog()

        End Select
    End Sub
#End Region

#Region "Configurazione Form"

    Private Sub configForm()
        ' VisibleChanged also fires on hide, so data is loaded only when the form becomes visible.
        If Me.Visible = True Then
            setForm()
        End If
    End Sub

#End Region

#Region "Evento finestra"
    Private Sub ViewLog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When the user closes it, closing is cancelled and the form only hidden, so the same
        ' instance is shown again and reloads its data.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            MyClass.Visible = False
        End If
    End Sub

    Private Sub ViewLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ViewLog_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        configForm()
    End Sub


#End Region

#Region "Scrittura proprieta"
    Public WriteOnly Property idEventSdLog() As String
        Set(ByVal value As String)
            idEventLog = value
        End Set
    End Property
#End Region
End Class
