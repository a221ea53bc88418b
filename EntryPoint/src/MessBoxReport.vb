''' <summary>
''' Shows information dialogs for report filtering and log display, each built from fixed text with
''' an OK button and the information icon.
''' </summary>
Module MessBoxReport

    ''' <summary>
    ''' No column has been selected for the operation.
    ''' </summary>
    Public Sub columnNotSelected()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Colonna sulla quale operare non selezionata."
        Caption = "Colonna non presente"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' The chosen column and filter type do not match each other.
    ''' </summary>
    Public Sub inconsistentSelection()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Selezione incosistente tra colonna e tipo di filtro."
        Caption = "Colonna non presente"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' No classes exist in the system, so the log may not show some data; this only warns and does
    ''' not stop anything.
    ''' </summary>
    Public Sub dataClassNotPresence()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Non sono presenti classi all'interno del sistema. Il log potrebbe non visualizzare alcuni dati."
        Caption = "Colonna non presente"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Information
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

End Module
