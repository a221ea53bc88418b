Module LoggerEnumShare
    ''' <summary>
    ''' Stato della card, colonna StateCard di CardList: CardAndUser salva la card di un utente con 0
    ''' (busyCard). NoCard non si salva: e' la card che CardList non ha.
    ''' </summary>
    Enum StateCard As Integer
        busyCard = 0
        freeCard = 1
        BlockCard = 2
        NoCard = 3
    End Enum

    ''' <summary>
    ''' Operazione registrata in LoggerCard.OperationType.
    ''' </summary>
    Enum OperationLoggerCard As Integer
        newCard
        updateCard
        MapCard
    End Enum
End Module
