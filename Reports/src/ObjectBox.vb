''' <summary>
''' Elemento di un report: un'operazione, un filtro su una colonna o una conversione di colonna
''' </summary>
Public Class ObjectBox
    Private nameData As String
    Public indFunction As Integer
    Public indColumn As Integer
    Public selectData As String

    'funzione, nome (dell'operazione o della colonna) e dati del filtro
    Public Sub New(ByVal indFunction As Integer, ByVal name As String, ByVal selectData As String)
        Me.indFunction = indFunction
        Me.nameData = name
        Me.selectData = selectData
    End Sub

    'funzione e indice della colonna da convertire
    Public Sub New(ByVal indFunction As Integer, ByVal indColumn As Integer)
        Me.indFunction = indFunction
        Me.indColumn = indColumn
    End Sub

    'uguali se applicano la stessa funzione alla stessa colonna
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim box As ObjectBox = TryCast(obj, ObjectBox)
        Return box IsNot Nothing AndAlso box.indFunction = indFunction AndAlso box.indColumn = indColumn AndAlso box.nameData = nameData
    End Function

    Public Overrides Function ToString() As String
        Return nameData
    End Function
End Class
