''' <summary>
''' Shows information dialogs for incomplete personal data and for a failed image load.
''' </summary>
Module MessBoxUser

    ''' <summary>
    ''' Personal data is incomplete, so the user should check the form.
    ''' </summary>
    Public Sub checkDataMessage()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Dati anagrafici non completi."
        Caption = "Controllare dati"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub


    ''' <summary>
    ''' An image failed to load; it uses the information icon rather than the error icon.
    ''' </summary>
    Public Sub errorImage()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Errore caricamento immagine."
        Caption = "Immagine non caricata"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

End Module
