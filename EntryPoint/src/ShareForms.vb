''' <summary>
''' Keeps one cached instance of each application window in the public forms array, one slot per
''' PosData value, and hands it out through accessors. On first use an accessor creates its form
''' and, except for WaitForm, makes it an MDI child of mainForm, so mainForm must be assigned before
''' these run; later calls reuse the same object. With viewReference True the form is displayed:
''' visible maximized windows are first restored through validationForms when the form's border is
''' not Sizable, then the form is focused if visible or shown if hidden, and Nothing is returned.
''' With False the instance is returned unshown.
''' </summary>
Module ShareForms
    ''' <summary>
    ''' Slot numbers for forms, counted from 0. lenData is not a window: it equals the number of
    ''' members before it (33) and sizes the array, so a new window is added as a member placed
    ''' before lenData.
    ''' </summary>
    Private Enum PosData As Integer
        Impostazioni
        RangeTime
        userList
        nameFormDb
        newUserData
        rulesList
        Tools
        managCardRFid
        managRfidDevice
        FREE1
        ConfigureInOut
        LReportLData
        ConfigureKey
        LoggerOperationCard
        OperationSummary
        InfoFirmware
        ConfigureClock
        SetupMain
        Info
        Communication
        GestCardUser
        OnlySetup
        UpdatingForm
        RefillMoney
        ReportData
        OnlyOneDay
        CardAndUser
        ReportTable
        WaitForm
        ConfigService
        LogSd
        ViewLog
        TaskDone
        lenData
    End Enum
    ''' <summary>
    ''' An upper bound of lenData - 1 gives exactly lenData elements, indices 0 to 32. Every formS
    ''' reference in this module is this same array, since Visual Basic identifiers are not
    ''' case-sensitive.
    ''' </summary>
    Public forms(PosData.lenData - 1) As Form
    Public comShowDialog As ComShowDialog
    ''' <summary>
    ''' Walks every slot and puts any visible, maximized cached window back to Normal; empty and
    ''' hidden slots are skipped, and the form being requested is included if it is itself visible
    ''' and maximized. Accessors call it before focusing or showing a form whose border is not
    ''' Sizable. In a WinForms MDI container, a child activated while another child is maximized is
    ''' shown maximized too, which would stretch a fixed-size window.
    ''' </summary>
    Private Sub validationForms()
        For Each item As Form In forms
            If Not item Is Nothing Then
                If item.Visible Then
                    If item.WindowState = FormWindowState.Maximized Then
                        item.WindowState = FormWindowState.Normal
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the Impostazioni slot (index 0). Trace: the first call with True creates and parents
    ''' the form, restores maximized siblings if its border is fixed, and calls Show because the new
    ''' form is hidden. A second call with True finds it Visible and only focuses it. Both calls
    ''' return Nothing, so a caller that needs the object passes False. viewReference is ByRef but
    ''' only read.
    ''' </summary>
    Public Function ManDbFile(ByRef viewReference As Boolean) As ManDbFile
        If forms(PosData.Impostazioni) Is Nothing Then
            forms(PosData.Impostazioni) = New ManDbFile
            formS(PosData.Impostazioni).MdiParent = mainForm
        End If
        If viewReference Then
            If forms(PosData.Impostazioni).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If forms(PosData.Impostazioni).Visible Then
                forms(PosData.Impostazioni).Focus()
            Else
                forms(PosData.Impostazioni).Show()
            End If
            Return Nothing
        Else
            ' The slot is typed Form, so returning it as ManDbFile is an implicit narrowing
            ' conversion. It holds because, within this module, only this accessor fills the
            ' Impostazioni slot.
            Return forms(PosData.Impostazioni)
        End If
    End Function

    ''' <summary>
    ''' Unlike the viewReference accessors, this property never shows or focuses the form. It
    ''' creates and parents the form, restores maximized siblings when the border is fixed, and
    ''' always returns the instance, leaving display to the caller.
    ''' </summary>
    Public ReadOnly Property _nameFormDb() As NameFormDb
        Get
            If forms(PosData.nameFormDb) Is Nothing Then
                forms(PosData.nameFormDb) = New NameFormDb
                formS(PosData.nameFormDb).MdiParent = mainForm
            End If
            If forms(PosData.nameFormDb).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            Return forms(PosData.nameFormDb)
        End Get
    End Property


    ''' <summary>
    ''' Same as _nameFormDb but also calls Focus before returning. On a form that has not been shown
    ''' yet, Focus cannot take effect, so the caller still has to show it.
    ''' </summary>
    Public ReadOnly Property _ConfigureKey() As ConfigureKey
        Get
            If forms(PosData.ConfigureKey) Is Nothing Then
                forms(PosData.ConfigureKey) = New ConfigureKey
                formS(PosData.ConfigureKey).MdiParent = mainForm
            End If
            If forms(PosData.ConfigureKey).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            forms(PosData.ConfigureKey).Focus()
            Return forms(PosData.ConfigureKey)
        End Get
    End Property

    ''' <summary>
    ''' Stores a LogOperationCard in slot LoggerOperationCard (13). viewReference is taken ByVal
    ''' here but behaves as in the ByRef accessors, since it is only read.
    ''' </summary>
    Public Function LoggerOperationCard(viewReference As Boolean) As LogOperationCard
        If forms(PosData.LoggerOperationCard) Is Nothing Then
            forms(PosData.LoggerOperationCard) = New LogOperationCard
            formS(PosData.LoggerOperationCard).MdiParent = mainForm
        End If
        If viewReference Then
            If forms(PosData.LoggerOperationCard).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If forms(PosData.LoggerOperationCard).Visible Then
                forms(PosData.LoggerOperationCard).Focus()
            Else
                forms(PosData.LoggerOperationCard).Show()
            End If
            Return Nothing
        Else
            Return forms(PosData.LoggerOperationCard)
        End If
    End Function

    Public Function OnlyOneDay(viewReference As Boolean) As OnlyOneDay
        If forms(PosData.OnlyOneDay) Is Nothing Then
            forms(PosData.OnlyOneDay) = New OnlyOneDay
            formS(PosData.OnlyOneDay).MdiParent = mainForm
        End If
        If viewReference Then
            If forms(PosData.OnlyOneDay).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If forms(PosData.OnlyOneDay).Visible Then
                forms(PosData.OnlyOneDay).Focus()
            Else
                forms(PosData.OnlyOneDay).Show()
            End If
            Return Nothing
        Else
            Return forms(PosData.OnlyOneDay)
        End If
    End Function


    Public Function OperationSummary(viewReference As Boolean) As OperationSummary
        If forms(PosData.OperationSummary) Is Nothing Then
            forms(PosData.OperationSummary) = New OperationSummary
            formS(PosData.OperationSummary).MdiParent = mainForm
        End If
        If viewReference Then
            If forms(PosData.OperationSummary).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If forms(PosData.OperationSummary).Visible Then
                forms(PosData.OperationSummary).Focus()
            Else
                forms(PosData.OperationSummary).Show()
            End If
            Return Nothing
        Else
            Return forms(PosData.OperationSummary)
        End If
    End Function

    ''' <summary>
    ''' Takes no viewReference. It always calls Focus and returns the instance, and never calls
    ''' Show, so displaying the window is left to the caller.
    ''' </summary>
    Public Function InfoFirmware() As InfoFirmware
        If forms(PosData.InfoFirmware) Is Nothing Then
            forms(PosData.InfoFirmware) = New InfoFirmware
            formS(PosData.InfoFirmware).MdiParent = mainForm
        End If
        If forms(PosData.InfoFirmware).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
        forms(PosData.InfoFirmware).Focus()
        Return forms(PosData.InfoFirmware)
    End Function


    ''' <summary>
    ''' Follows the InfoFirmware pattern: the form is returned without being shown.
    ''' </summary>
    Public Function ConfigureClock() As ConfigureClock
        If forms(PosData.ConfigureClock) Is Nothing Then
            forms(PosData.ConfigureClock) = New ConfigureClock
            formS(PosData.ConfigureClock).MdiParent = mainForm
        End If
        If forms(PosData.ConfigureClock).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
        forms(PosData.ConfigureClock).Focus()
        Return forms(PosData.ConfigureClock)
    End Function

    ''' <summary>
    ''' Trace with slot 18: Info(True) on an empty slot creates the form and shows it, returning
    ''' Nothing. Info(True) again while the window is open only focuses it. Info(False) at any time
    ''' returns the cached instance without displaying it, creating it first if needed.
    ''' </summary>
    Public Function Info(viewReference As Boolean) As Info
        If forms(PosData.Info) Is Nothing Then
            forms(PosData.Info) = New Info
            formS(PosData.Info).MdiParent = mainForm
        End If
        If viewReference Then
            If forms(PosData.Info).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If forms(PosData.Info).Visible Then
                forms(PosData.Info).Focus()
            Else
                forms(PosData.Info).Show()
            End If
            Return Nothing
        Else
            Return forms(PosData.Info)
        End If
    End Function

    ''' <summary>
    ''' Returns a Lettore but uses slot Communication (index 19); no accessor here is named after
    ''' that slot.
    ''' </summary>
    Public Function Reader(viewReference As Boolean) As Lettore
        If forms(PosData.Communication) Is Nothing Then
            forms(PosData.Communication) = New Lettore
            formS(PosData.Communication).MdiParent = mainForm
        End If
        If viewReference Then
            If forms(PosData.Communication).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If forms(PosData.Communication).Visible Then
                forms(PosData.Communication).Focus()
            Else
                forms(PosData.Communication).Show()
            End If
            Return Nothing
        Else
            Return forms(PosData.Communication)
        End If
    End Function

    Public Function OnlySetup(ByRef viewReference As Boolean) As OnlySetup
        If forms(PosData.OnlySetup) Is Nothing Then
            forms(PosData.OnlySetup) = New OnlySetup
            formS(PosData.OnlySetup).MdiParent = mainForm
        End If
        If viewReference Then
            If forms(PosData.OnlySetup).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If forms(PosData.OnlySetup).Visible Then
                forms(PosData.OnlySetup).Focus()
            Else
                forms(PosData.OnlySetup).Show()
            End If
            Return Nothing
        Else
            Return forms(PosData.OnlySetup)
        End If
    End Function

    Public Function CardAndUser(ByRef viewReference As Boolean) As CardAndUser
        If forms(PosData.CardAndUser) Is Nothing Then
            forms(PosData.CardAndUser) = New CardAndUser
            formS(PosData.CardAndUser).MdiParent = mainForm
        End If
        If viewReference Then
            If forms(PosData.CardAndUser).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If forms(PosData.CardAndUser).Visible Then
                forms(PosData.CardAndUser).Focus()
            Else
                forms(PosData.CardAndUser).Show()
            End If
            Return Nothing
        Else
            Return forms(PosData.CardAndUser)
        End If
    End Function

    ''' <summary>
    ''' This is a parameterized read-only property rather than a function. Merely reading
    ''' UpdatingForm(True) therefore has the side effect of showing or focusing the window, and it
    ''' yields Nothing.
    ''' </summary>
    Public ReadOnly Property UpdatingForm(ByVal viewReference As Boolean) As UpdatingForm
        Get
            If forms(PosData.UpdatingForm) Is Nothing Then
                forms(PosData.UpdatingForm) = New UpdatingForm
                formS(PosData.UpdatingForm).MdiParent = mainForm
            End If
            If viewReference Then
                If forms(PosData.UpdatingForm).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
                If forms(PosData.UpdatingForm).Visible Then
                    forms(PosData.UpdatingForm).Focus()
                Else
                    forms(PosData.UpdatingForm).Show()
                End If
                Return Nothing
            Else
                Return forms(PosData.UpdatingForm)
            End If
        End Get
    End Property

    Public Function RefillMoney(viewReference As Boolean) As RefillMoney
        If forms(PosData.RefillMoney) Is Nothing Then
            forms(PosData.RefillMoney) = New RefillMoney
            formS(PosData.RefillMoney).MdiParent = mainForm
        End If
        If viewReference Then
            If forms(PosData.RefillMoney).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If forms(PosData.RefillMoney).Visible Then
                forms(PosData.RefillMoney).Focus()
            Else
                forms(PosData.RefillMoney).Show()
            End If
            Return Nothing
        Else
            Return forms(PosData.RefillMoney)
        End If

    End Function

    ''' <summary>
    ''' Copies the slot index into pos once. The flow is the same as the accessors that index with
    ''' the enum member directly.
    ''' </summary>
    Public Function ReportTable(viewReference As Boolean) As Reports.ReportTable
        Dim pos As Integer = PosData.ReportTable
        If forms(pos) Is Nothing Then
            forms(pos) = New Reports.ReportTable
            formS(pos).MdiParent = mainForm
        End If
        If viewReference Then
            If formS(pos).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If formS(pos).Visible Then
                formS(pos).Focus()
            Else
                formS(pos).Show()
            End If
            Return Nothing
        Else
            Return forms(pos)
        End If

    End Function
    Public Function ReportData(viewReference As Boolean) As ReportData
        Dim pos As Integer = PosData.ReportData
        If forms(pos) Is Nothing Then
            forms(pos) = New ReportData
            formS(pos).MdiParent = mainForm
        End If
        If viewReference Then
            If formS(pos).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If formS(pos).Visible Then
                formS(pos).Focus()
            Else
                formS(pos).Show()
            End If
            Return Nothing
        Else
            Return forms(pos)
        End If

    End Function


    ''' <summary>
    ''' Slot Tools holds a Wizard form.
    ''' </summary>
    Public Function Tools(viewReference As Boolean) As Wizard
        Dim pos As Integer = PosData.Tools
        If forms(pos) Is Nothing Then
            forms(pos) = New Wizard
            formS(pos).MdiParent = mainForm
        End If
        If viewReference Then
            If formS(pos).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If formS(pos).Visible Then
                formS(pos).Focus()
            Else
                formS(pos).Show()
            End If
            Return Nothing
        Else
            Return forms(pos)
        End If

    End Function
    ''' <summary>
    ''' The only accessor that does not set MdiParent, so this window opens as a separate top-level
    ''' window outside mainForm. It still runs validationForms on the cached windows before showing.
    ''' </summary>
    Public Function WaitForm(viewReference As Boolean) As WaitForm
        Dim pos As Integer = PosData.WaitForm
        If forms(pos) Is Nothing Then
            forms(pos) = New WaitForm
        End If
        If viewReference Then
            If formS(pos).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If formS(pos).Visible Then
                formS(pos).Focus()
            Else
                formS(pos).Show()
            End If
            Return Nothing
        Else
            Return forms(pos)
        End If
    End Function

    Public Function ConfigService(viewReference As Boolean) As ConfigService
        Dim pos As Integer = PosData.ConfigService
        If forms(pos) Is Nothing Then
            forms(pos) = New ConfigService
            formS(pos).MdiParent = mainForm
        End If
        If viewReference Then
            If formS(pos).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If formS(pos).Visible Then
                formS(pos).Focus()
            Else
                formS(pos).Show()
            End If
            Return Nothing
        Else
            Return forms(pos)
        End If
    End Function

    ''' <summary>
    ''' The method name LogSdCard maps to slot LogSd (30).
    ''' </summary>
    Public Function LogSdCard(viewReference As Boolean) As LogSd
        Dim pos As Integer = PosData.LogSd
        If forms(pos) Is Nothing Then
            forms(pos) = New LogSd
            formS(pos).MdiParent = mainForm
        End If
        If viewReference Then
            If formS(pos).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If formS(pos).Visible Then
                formS(pos).Focus()
            Else
                formS(pos).Show()
            End If
            Return Nothing
        Else
            Return forms(pos)
        End If

    End Function

    Public Function ViewLog(viewReference As Boolean) As ViewLog
        Dim pos As Integer = PosData.ViewLog
        If forms(pos) Is Nothing Then
            forms(pos) = New ViewLog
            formS(pos).MdiParent = mainForm
        End If
        If viewReference Then
            If formS(pos).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If formS(pos).Visible Then
                formS(pos).Focus()
            Else
                formS(pos).Show()
            End If
            Return Nothing
        Else
            Return forms(pos)
        End If

    End Function

    ''' <summary>
    ''' formShow is stored on the form only when the window is about to be shown from hidden. If it
    ''' is already visible, the new formShow is ignored and the earlier value stays. With
    ''' viewReference False, formShow is not used at all.
    ''' </summary>
    Public Function TaskDone(viewReference As Boolean, ByVal formShow As Form) As TaskDoneForm
        Dim pos As Integer = PosData.TaskDone
        If forms(pos) Is Nothing Then
            forms(pos) = New TaskDoneForm
            formS(pos).MdiParent = mainForm
        End If
        If viewReference Then
            If formS(pos).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If formS(pos).Visible Then
                formS(pos).Focus()
            Else
                ' Assigned before Show, so the form's load and show handlers already see the value
                ' on first display.
                CType(forms(pos), TaskDoneForm).FormShow = formShow
                formS(pos).Show()
            End If
            Return Nothing
        Else
            Return forms(pos)
        End If

    End Function

    ''' <summary>
    ''' Slot LReportLData is index 11.
    ''' </summary>
    Public Function LReportLData(viewReference As Boolean) As Reports.LReportLData
        If forms(PosData.LReportLData) Is Nothing Then
            forms(PosData.LReportLData) = New Reports.LReportLData
            formS(PosData.LReportLData).MdiParent = mainForm
        End If
        If viewReference Then
            If forms(PosData.LReportLData).FormBorderStyle <> FormBorderStyle.Sizable Then validationForms()
            If forms(PosData.LReportLData).Visible Then
                forms(PosData.LReportLData).Focus()
            Else
                forms(PosData.LReportLData).Show()
            End If
            Return Nothing
        Else
            Return forms(PosData.LReportLData)
        End If
    End Function

End Module
