''' <summary>
''' Shows fixed Italian-language dialogs for card writing, service selection, credit values, class
''' overbooking and reader selection, with one public Sub for each situation. Each Sub puts the
''' text, caption, button set and icon in locals and passes them to a single MessageBox.Show call.
''' That call is modal, so the caller resumes only after the user presses OK. No state is kept
''' between calls and the returned DialogResult is discarded, so a caller cannot branch on the
''' user's answer.
''' </summary>
Module MessBoxCard

    ''' <summary>
    ''' Tells the user that services must be configured before they can be written to the user's
    ''' card; information icon, OK button only.
    ''' </summary>
    Public Sub serviceValueNotValid()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = ("I servizi devono essere configurati prima di poter essere scritti sulla card dell'utente")
        Caption = "Servizio non valido"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Asks the user to pick the services to write before the save step starts; the text is fixed
    ''' and does not say which services are missing.
    ''' </summary>
    Public Sub serviceNotSelected()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = ("Selezionare i servizi da scrivere sulla card prima di avviare la fase di salvataggio dei dati.")
        Caption = "Servizio non presente"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Reports that the service identifier sequence is not valid; the rejected value does not
    ''' appear in the message.
    ''' </summary>
    Public Sub idUserServiceInconsistent()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = ("La sequenza identificativo servizio non e' valida.")
        Caption = "Numero servizio non valido"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

#Region " Creditio "

    ''' <summary>
    ''' Error dialog for a single credit value outside 0 to 65535, which is the full range of an
    ''' unsigned 16-bit number.
    ''' </summary>
    Public Sub creditValueOutRange()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Il valore del credito e' oltre i limite consentito. (0 --> 65535)"
        Caption = "Valore credito"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Error
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' States the same 0 to 65535 limit but for the sum of the two credit fields: for example,
    ''' 40000 plus 30000 gives 70000, which is over the limit even though each field fits on its
    ''' own.
    ''' </summary>
    Public Sub creditValueSumOutRange()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Il valore del credito e' oltre i limite consentito, considerando la samma dei due campi. (0 --> 65535)"
        Caption = "Valore credito"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Error
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Shown when the credit text is not a valid number; it uses the error icon like the two range
    ''' messages.
    ''' </summary>
    Public Sub creditValueNotNumber()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Il valore del credito non e' un numero valido!"
        Caption = "Valore errato"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Error
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

#End Region

#Region " ClassList "

    ''' <summary>
    ''' val is placed at {0} as the overbooking limit. It is only read, so passing it ByRef never
    ''' changes the caller's variable. For example, val "25" ends the message with "pari a: 25.".
    ''' </summary>
    Public Sub viewDataOverbooking(ByRef val As String)
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = String.Format("Il calendario ha superato il valore dell'overbooking pari a: {0}.", val)
        Caption = "Numero massimo raggiunto"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

#End Region

#Region " Letture "

    ''' <summary>
    ''' val is placed at {0} and names the reader that must be selected before saving; an empty val
    ''' leaves a double space in the sentence.
    ''' </summary>
    Public Sub ReaderNotSelected(ByRef val As String)
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = String.Format("Prego selezionare prima il lettore {0} prima di eseguire il salvataggio.", val)
        Caption = "Lettore non selezionato"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Warns that the service is already in use and points the user to the colours that identify
    ''' services; this is the only Sub in this module with the exclamation icon.
    ''' </summary>
    Public Sub ServiceAlreadySelected()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Servizio gia' utilizzato. Aiutati tramite i colori utilizzati per l'identificazione dei servizi"
        Caption = "Errore di associazione"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Exclamation
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

#End Region

End Module
