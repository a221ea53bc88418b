''' <summary>
''' Shows warning dialogs for timer 1 and timer 2 and their pre-timers, covering both a value that
''' is missing and a value that is wrong. Every Sub uses the same caption, OK button and warning
''' icon and differs only in its text, so the message is the only way the user can tell the cases
''' apart. Each of the four timer settings has a pair of Subs, one for "absent" and one for "error",
''' and no state is shared between them.
''' </summary>
Module MessBoxOuts

#Region " Valori in integrita presenti "

    ''' <summary>
    ''' Pre-timer 1 has no value; pairs with ErrorValuePreTiming1, which covers a value that is
    ''' present but rejected.
    ''' </summary>
    Public Sub valueNotPresentPreTiming1()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Valore del pre timer 1 assente!!"
        Caption = "Parametro non corretto"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Warning
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Pre-timer 1 has a value that is considered wrong; the message does not show the value
    ''' itself.
    ''' </summary>
    Public Sub ErrorValuePreTiming1()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Errore valore del pre timer 1 !!"
        Caption = "Parametro non corretto"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Warning
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Timer 1 has no value; same caption and icon as the pre-timer messages.
    ''' </summary>
    Public Sub valueNotPresentTiming1()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Valore del timer 1 assente!!"
        Caption = "Parametro non corretto"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Warning
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Timer 1 has a value that is considered wrong.
    ''' </summary>
    Public Sub ErrorValueTiming1()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Errore valore del timer 1 !!"
        Caption = "Parametro non corretto"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Warning
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Pre-timer 2 has no value; mirrors valueNotPresentPreTiming1 for the second timer.
    ''' </summary>
    Public Sub valueNotPresentPreTiming2()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Valore del pre timer 2 assente!!"
        Caption = "Parametro non corretto"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Warning
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Pre-timer 2 has a value that is considered wrong.
    ''' </summary>
    Public Sub ErrorValuePreTiming2()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Errore valore del pre timer 2 !!"
        Caption = "Parametro non corretto"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Warning
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Timer 2 has no value.
    ''' </summary>
    Public Sub valueNotPresentTiming2()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Valore del timer 2 assente!!"
        Caption = "Parametro non corretto"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Warning
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

    ''' <summary>
    ''' Timer 2 has a value that is considered wrong; this is the last of the four absent/error
    ''' pairs.
    ''' </summary>
    Public Sub ErrorValueTiming2()
        Dim Message As String
        Dim Caption As String
        Dim Buttons As MessageBoxButtons
        Dim Icon As MessageBoxIcon

        Message = "Errore valore del timer 2 !!"
        Caption = "Parametro non corretto"
        Buttons = MessageBoxButtons.OK
        Icon = MessageBoxIcon.Warning
        MessageBox.Show(Message, Caption, Buttons, Icon)
    End Sub

#End Region

End Module
