''' <summary>
''' Le operazioni registrate della card scelta in _iDCard (tabelle LoggerCard e OperationCard): in
''' alto le operazioni, in basso i dati registrati con quella scelta.
''' </summary>
Partial Public Class LogOperationCard
    Inherits System.Windows.Forms.Form

    Friend WithEvents Operations As New DataGridView With {.Dock = DockStyle.Top, .Height = 180, .ReadOnly = True, .AllowUserToAddRows = False,
                                                           .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend Details As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                             .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private idCard As String

    Public Sub New()
        Me.Text = "Operazioni della card"
        Me.Icon = My.Resources.Resources.credit_cards
        Me.Size = New Size(640, 480)
        ' La griglia che riempie va aggiunta prima di quella agganciata in alto.
        Me.Controls.Add(Details)
        Me.Controls.Add(Operations)
    End Sub

    Public Property _iDCard As String
        Get
            Return idCard
        End Get
        Set(value As String)
            idCard = value
            Me.Text = "Operazioni della card " & value
            Dim ds As DataSet = ShareSql.getTraceCard(value)
            Details.DataSource = Nothing
            Operations.DataSource = If(ds Is Nothing, Nothing, ds.Tables(0))
        End Set
    End Property

    Private Sub Operations_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Operations.SelectionChanged
        If Operations.CurrentRow Is Nothing Then Exit Sub
        Dim ds As DataSet = ShareSql.getOperationDetailed(CStr(Operations.CurrentRow.Cells(GestioneDb.Table_LoggerCard.iDOperationValue).Value))
        Details.DataSource = If(ds Is Nothing, Nothing, ds.Tables(0))
    End Sub

    ''' <summary>
    ''' Chiusa dall'utente la finestra resta viva e si nasconde, cosi' ShareForms la puo' mostrare di nuovo.
    ''' </summary>
    Private Sub LogOperationCard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
