''' <summary>
''' Logica dei colori delle righe: il valore della cella nella colonna _Column
''' sceglie il colore di sfondo della riga
''' </summary>
Public Class ColorDGVRows
    ''' <summary>
    ''' Nome della colonna letta dalla logica
    ''' </summary>
    Public _Column As String
    Private colors As Dictionary(Of String, Color)

    Public Sub New(ByVal column As String, ByVal colors As Dictionary(Of String, Color))
        Me._Column = column
        Me.colors = colors
    End Sub

    ''' <summary>
    ''' Colora la riga secondo il valore della sua cella in _Column
    ''' </summary>
    Public Sub checkLogic(ByVal row As DataGridViewRow)
        Dim value As Object = row.Cells(_Column).Value
        If value Is Nothing OrElse IsDBNull(value) Then Return
        If colors.ContainsKey(value.ToString) Then row.DefaultCellStyle.BackColor = colors(value.ToString)
    End Sub
End Class
