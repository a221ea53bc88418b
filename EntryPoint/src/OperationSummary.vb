''' <summary>
''' Riepilogo delle operazioni delle card (tabelle LoggerCard e OperationCard): le card con
''' operazioni registrate, le operazioni della card scelta e i dati dell'operazione scelta.
''' </summary>
Public Class OperationSummary

    ''' <summary>
    ''' initObjectForm must run after InitializeComponent, since it calls members of the operations
    ''' and details grids and indexes their Columns.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        initObjectForm()
    End Sub

#Region "Inizializzazione form"
    ''' <summary>
    ''' Column 0 of each grid is hidden but still holds the id. operations_SelectionChanged reads
    ''' that hidden cell to pick the operation whose details to load.
    ''' </summary>
    Private Sub initObjectForm()
        '###### Operazioni della card: l'id dell'operazione resta nascosto
        Me.operations.dataGridViewTextBoxColumn(3, "", New String() {GestioneDb.Table_LoggerCard.iDOperationValue, GestioneDb.Table_LoggerCard.operationType, GestioneDb.Table_LoggerCard.operationTime})
        Me.operations.dataGridViewTextBoxColumnHeaderText(New String() {"Id", "Operazione", "Data/ora"})
        Me.operations.configDefaultDataView()
        Me.operations.RowHeadersVisible = False
        Me.operations.Columns(0).Visible = False

        '###### Dati dell'operazione
        Dim lNameColumns() As String = GestioneDb.Table_OperationCard._AllColumnsName
        ' Detail rows are later filled from row.ItemArray by position, so the query's field order
        ' must match the order of _AllColumnsName.
        Me.details.dataGridViewTextBoxColumn(lNameColumns.Length, "", lNameColumns)
        Me.details.dataGridViewTextBoxColumnHeaderText(New String() {"Id", "Campo", "Chiave", "Tipo", "Valore"})
        Me.details.configDefaultDataView()
        Me.details.RowHeadersVisible = False
        Me.details.Columns(0).Visible = False
    End Sub
#End Region

#Region "Caricamento dati"
    ''' <summary>
    ''' All three views are cleared first, so no operations or details from an earlier card remain
    ''' once the list reloads.
    ''' </summary>
    Private Sub loadCardList()
        cardList.Items.Clear()
        operations.Rows.Clear()
        details.Rows.Clear()
        Dim ds As DataSet = ShareSql.getAllTraceCard()
        If ds Is Nothing OrElse ds.Tables(0) Is Nothing Then Exit Sub
        For Each row As DataRow In ds.Tables(0).Rows
            cardList.Items.Add(CStr(row(0)))
        Next
    End Sub

    ''' <summary>
    ''' Le operazioni della card scelta, con il nome dell'operazione (OperationLoggerCard).
    ''' </summary>
    Private Sub cardList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cardList.SelectedIndexChanged
        operations.Rows.Clear()
        details.Rows.Clear()
        If cardList.SelectedItem Is Nothing Then Exit Sub
        Dim ds As DataSet = ShareSql.getTraceCard(CStr(cardList.SelectedItem))
        If ds Is Nothing OrElse ds.Tables(0) Is Nothing Then Exit Sub
        For Each row As DataRow In ds.Tables(0).Rows
            ' Enum.GetName returns Nothing for an integer with no matching OperationLoggerCard
            ' member, so such a row shows an empty operation name.
            Dim operation As String = [Enum].GetName(GetType(LoggerEnumShare.OperationLoggerCard), CInt(row(GestioneDb.Table_LoggerCard.operationType)))
            operations.addRow(New Object() {row(GestioneDb.Table_LoggerCard.iDOperationValue), operation, row(GestioneDb.Table_LoggerCard.operationTime)}, False)
        Next
    End Sub

    Private Sub operations_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles operations.SelectionChanged
        details.Rows.Clear()
        ' SelectionChanged can fire while the form is being disposed. In that case it skips the
        ' database query.
        If operations.CurrentRow Is Nothing OrElse Disposing Then Exit Sub
        Dim ds As DataSet = ShareSql.getOperationDetailed(CStr(operations.CurrentRow.Cells(0).Value))
        If ds Is Nothing OrElse ds.Tables(0) Is Nothing Then Exit Sub
        For Each row As DataRow In ds.Tables(0).Rows
            details.addRow(row.ItemArray, False)
        Next
    End Sub
#End Region

#Region "Evento finestra"
    Private Sub OperationSummary_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Reloads the card list on every show, so reopening the hidden form gives fresh data and
        ' no earlier selection.
        If Me.Visible Then
            loadCardList()
        End If
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub OperationSummary_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Other close reasons, such as an application exit or a Windows shutdown, are left to
        ' close the form.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hides instead of closing, the same as the user-close path, so the instance can be shown
    ''' again.
    ''' </summary>
    Private Sub closeSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeSummary.Click
        Me.Visible = False
    End Sub
#End Region
End Class
