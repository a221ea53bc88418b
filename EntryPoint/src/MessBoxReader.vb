''' <summary>
''' Shows dialogs for reader setup: service mapping, display edit mode, reader selection, connection
''' state, log download and firmware files. Most Subs use an OK button with the information icon.
''' One Sub passes only text and caption, so Windows Forms applies its defaults there. Every dialog
''' is modal and its result is ignored.
''' </summary>
Module MessBoxReader

    ''' <summary>
    ''' Asks the user to map the reader to a service before going on.
    ''' </summary>
    Public Sub readerNoService()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Mappare il lettore su un servizio!"
        Caption = "Seleziona servizio"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Asks the user to switch the reader display edit into view mode.
    ''' </summary>
    Public Sub readerViewNotChecked()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Portare l'edit del display del lettore in modalità di visualizzazione."
        Caption = "Visualizza servizio"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' No reader is selected; the user must pick one before proceeding.
    ''' </summary>
    Public Sub readerNotSelected()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Lettore non selezionato. Prego selezionare un lettore prima di procedere."
        Caption = "Seleziona lettore"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

#Region " Connection "
    ''' <summary>
    ''' Uses the two-argument MessageBox.Show, so this dialog gets the default OK button and no
    ''' icon, unlike the other Subs here.
    ''' </summary>
    Public Sub connectionNotValid()
        MessageBox.Show("Connessione non attiva, prego attivare la comunicazione con il dispositivo", "Errore connessione")
    End Sub
#End Region

#Region " Read Log "

    ''' <summary>
    ''' The reader is not programmed, so the device must be configured before the log section can be
    ''' opened.
    ''' </summary>
    Public Sub readerNotProgrammed()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Lettore non programmato. Prego configurare prima il dispositivo prima di accedere alla sezione del log."
        Caption = "Lettore non programmato"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Reader identifier is out of range; the text gives 0 to 65535 as the allowed values.
    ''' </summary>
    Public Sub readerIdNotValid()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Identificativo lettore non valido. I valori ammessi sono compresi tra 0...65535."
        Caption = "Identificativo non valido"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' The reader's SD card is not ready, so the log was not downloaded; written as one call with
    ''' explicit button and icon.
    ''' </summary>
    Public Sub sdCardNotReady()
        MessageBox.Show("Scheda SD del lettore non pronta: log non scaricato.", "Scheda SD", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

#Region " Firmware "
    ''' <summary>
    ''' The chosen file is not an update for the reader.
    ''' </summary>
    Public Sub fileNotFirmware()
        MessageBox.Show("Il file scelto non e' un aggiornamento per il lettore.", "File non valido", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

End Module
