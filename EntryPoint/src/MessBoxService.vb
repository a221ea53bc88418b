''' <summary>
''' Shows information dialogs when no service is selected or when no more services can be added.
''' </summary>
Module MessBoxService

    ''' <summary>
    ''' No service has been selected; the user must pick one before proceeding.
    ''' </summary>
    Public Sub servicesNotSelected()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Servizio non selezionato. Prego selezionare un servizio prima di procedere."
        Caption = "Seleziona servizio"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' No further services can be added; the caption starts with a space.
    ''' </summary>
    Public Sub serviceFull()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Non e' possibile aggiungere ulteriori servizi."
        Caption = " Limite servizi raggiunto."
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

End Module
