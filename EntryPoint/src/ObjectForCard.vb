''' <summary>
''' Shared list of card column titles, with a count computed once at module initialization.
''' </summary>
Module ObjectForCard
    Public columnsForCard() As String = {"Id", "IdCls", "Calendario", "Servizio",
                                             "D.Servizio", "Overbooking"}
    Public columnsForCardCount As Integer = columnsForCard.Count

End Module
