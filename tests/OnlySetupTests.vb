Imports System.IO
Imports System.Reflection
Imports Xunit
Imports Program = EntryPoint

''' <summary>
''' The setup screen (OnlySetup, menu Gestione > Setup): calendars, readers and services, worked
''' through its controls against a working database made with newDbUser.
''' </summary>
Public Class OnlySetupTests : Inherits ProgramStart

    Public Sub New()
        MyBase.New("setup", 100)
        ' "Cancel" is the default reply; tests that need another reply set answer before the click
        ' that asks.
        answer = "Cancel"
        ' A working database stored on one start and opened on the next, as the program does.
        start()
        Program.ShareData.dbGestione.newDbUser(Path.Combine(folder, "work.sdf"))
        Program.ShareData.dbGestione.setUserDbPath(Path.Combine(folder, "work.sdf"))
        finish()
        start()
    End Sub

    ''' <summary>The screen as the menu opens it, on the given tab.</summary>
    Private Function setup(tab As TabOf) As Program.OnlySetup
        ' The form is opened through its menu item. DoEvents lets the tab-change handlers run
        ' before the test touches the controls.
        main.MenuOnlySetup.PerformClick()
        Dim form As Program.OnlySetup = Program.ShareForms.OnlySetup(False)
        form.Tab_Main.SelectedTab = tab(form)
        Application.DoEvents()
        Return form
    End Function

    Private Delegate Function TabOf(form As Program.OnlySetup) As TabPage

    ''' <summary>
    ''' Controls.Find searches nested controls and the first match is taken; indexing an empty
    ''' result throws.
    ''' </summary>
    Private Shared Function find(Of T As Control)(form As Control, name As String) As T
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' executeQuery returns Nothing on a failed query, so a bad statement here ends in a
    ''' NullReferenceException.
    ''' </summary>
    Private Shared Function query(sql As String) As DataTable
        Return Program.ShareData.dbGestione._userDB.executeQuery(sql, "t").Tables(0)
    End Function

    Private Shared Sub click(b As Button)
        ' Each click is followed by DoEvents so any queued work is processed before the next
        ' assertion.
        b.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>A time range through the code the Fasce Orarie data goes through.</summary>
    Private Shared Sub addRangeTime(name As String)
        ' The fields are an empty Id, the name, five True day flags followed by two False, and the
        ' times 08:00–12:00 and 14:00–18:00.
        Program.ShareSql.addData_Form_RangeTime({"", name, "True", "True", "True", "True", "True", "False", "False",
                                                "08", "00", "12", "00", "14", "00", "18", "00"})
    End Sub

    ''' <summary>Picks the pos-th time range in RTimeSelect and adds it to the calendar.</summary>
    Private Shared Sub addToCalendar(form As Program.OnlySetup, pos As Integer)
        ' The combo inside RTimeSelect picks the range, and ClassListART adds the picked range to
        ' the calendar being edited.
        find(Of ComboBox)(form.RTimeSelect, "ComboBoxListDataTime").SelectedIndex = pos
        click(form.ClassListART)
    End Sub

    Private Shared Sub doubleClick(grid As DataGridView, Optional row As Integer = 0)
        ' The current cell is set on the target row so the double-click acts on it. OnDoubleClick
        ' is protected, so reflection is used to invoke it and raise DoubleClick as a user would.
        grid.CurrentCell = grid.Rows(row).Cells(1)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Shared Sub readerDoubleClick(form As Program.OnlySetup)
        ' OnMouseDoubleClick is invoked the same way, with a left-button double-click at (5, 5)
        ' over the list box.
        GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.ReaderListBox, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
        Application.DoEvents()
    End Sub

#Region "Calendari"
    <Fact>
    Public Sub CalendarSavedWithTwoTimeRangesIsReadBack()
        Program.SqlService.newServiceList("Piscina", "Vasca coperta")
        addRangeTime("Mattina")
        addRangeTime("Sera")
        Dim form As Program.OnlySetup = setup(Function(f) f.Tab_Calendar)

        click(form.ClassListNew)
        form.ClassListDesc.Text = "Corso nuoto"
        addToCalendar(form, 0)
        addToCalendar(form, 1)
        find(Of ComboBox)(form, "ServiceList").SelectedIndex = 0
        click(form.ClassListSave)

        ' The first calendar and service get Id 0. RRRelations holds one row per assigned range,
        ' so two rows are expected.
        Assert.Equal("Corso nuoto", query("select description from ClassList where Id = 0").Rows(0)(0))
        Assert.Equal(2, query("select * from RRRelations where IdCL = 0").Rows.Count)
        Assert.Equal(1, query("select * from ServiceClassRelations where IdClass = 0 and IdService = 0").Rows.Count)

        ' Read back: a double-click on the calendar shows it with its ranges and service.
        form.ClassListDesc.Text = ""
        ' Because the description was cleared first, finding it filled again proves the
        ' double-click reloaded the calendar.
        doubleClick(form.ClassListDV.DataGridViewObject)
        Assert.Equal("Corso nuoto", form.ClassListDesc.Text)
        Assert.Equal(2, form.RTimeAss.Rows.Count)
        Assert.Equal("Piscina", find(Of ComboBox)(form, "ServiceList").Text)
    End Sub

    <Fact>
    Public Sub CalendarSavedWithoutServiceIsLinkedWhenEditedWithOne()
        Program.SqlService.newServiceList("Piscina", "Vasca coperta")
        addRangeTime("Mattina")
        Dim form As Program.OnlySetup = setup(Function(f) f.Tab_Calendar)
        click(form.ClassListNew)
        form.ClassListDesc.Text = "Corso nuoto"
        addToCalendar(form, 0)
        answer = "Yes"
        click(form.ClassListSave)
        Assert.Equal(0, query("select * from ServiceClassRelations").Rows.Count)

        doubleClick(form.ClassListDV.DataGridViewObject)
        click(form.ClassListEdit)
        find(Of ComboBox)(form, "ServiceList").SelectedIndex = 0
        click(form.ClassListSave)
        Assert.Equal(1, query("select * from ServiceClassRelations where IdClass = 0 and IdService = 0").Rows.Count)
    End Sub

    <Fact>
    Public Sub CalendarSaveRefusedWithoutTimeRangeOrWhenNoServiceIsDeclined()
        addRangeTime("Mattina")
        Dim form As Program.OnlySetup = setup(Function(f) f.Tab_Calendar)
        click(form.ClassListNew)
        ' The first save has no time range. The second has one but no service, and the "No" reply
        ' declines it. Each save shows "Selezione mancante" and nothing is written.
        click(form.ClassListSave)
        addToCalendar(form, 0)
        answer = "No"
        click(form.ClassListSave)
        Assert.Equal({"Selezione mancante", "Selezione mancante"}, messages.ToArray())
        Assert.Equal(0, query("select * from ClassList").Rows.Count)
    End Sub

    <Fact>
    Public Sub CalendarWithUsersIsKeptAndTheirReportOfferedElseRemoved()
        Program.SqlTBClassList.addNewClassList({"0", "Corso nuoto", "True", "False", "False", "False", "False", "0", "20"})
        Program.SqlTBClassList.addNewClassList({"1", "Sauna", "True", "False", "False", "False", "False", "0", "20"})
        Dim db As ManagementDbFile.DbSdf = Program.ShareData.dbGestione._userDB
        ' Card C1 belongs to user U1 and is enrolled in calendar 0, so only calendar 1 has no
        ' users.
        db.executeNonQuery("insert into UserList (Id, Surname, Name, Sex) values ('U1', 'Rossi', 'Mario', 'True')")
        db.executeNonQuery("insert into CardList (Id, StateCard) values ('C1', 0)")
        Program.ShareSql.newRelations("U1", "C1")
        db.executeNonQuery("insert into CLCLRelations values ('C1', 0, 0, 0, 0, 0, 0, 0, '')")
        Dim form As Program.OnlySetup = setup(Function(f) f.Tab_Calendar)

        ' The report of the users is offered; the answer here declines it.
        doubleClick(form.ClassListDV.DataGridViewObject, 0)
        ' Removing calendar 0 shows "Controllo utenti". The default "Cancel" declines the report
        ' and both calendars stay.
        click(form.ClassListRemove)
        Assert.Equal({"Controllo utenti"}, messages.ToArray())
        Assert.Equal(2, query("select * from ClassList").Rows.Count)

        answer = "OK"
        ' Calendar 1 has no users, so with "OK" it is confirmed, removed and the readers are told
        ' to update.
        doubleClick(form.ClassListDV.DataGridViewObject, 1)
        click(form.ClassListRemove)
        Assert.Equal({"Controllo utenti", "Conferma rimozione calendario", "Aggiornamento lettori!"}, messages.ToArray())
        Assert.Equal("Corso nuoto", query("select description from ClassList").Rows(0)(0))
        Assert.Equal(1, form.ClassListDV.DataGridViewObject.Rows.Count)
    End Sub

    <Fact>
    Public Sub CalendarTakesAtMostEightDistinctTimeRanges()
        ' Nine ranges, indexes 0 to 8.
        For i As Integer = 0 To 8
            addRangeTime("Fascia " & i)
        Next
        Dim form As Program.OnlySetup = setup(Function(f) f.Tab_Calendar)
        click(form.ClassListNew)
        addToCalendar(form, 0)
        ' Adding the same range twice is refused with "Errore associazione".
        addToCalendar(form, 0)
        Assert.Equal({"Errore associazione"}, messages.ToArray())
        ' Range 0 plus ranges 1 to 7 fill the eight places, so range 8 is refused with "Massimo
        ' numero raggiunto".
        For i As Integer = 1 To 8
            addToCalendar(form, i)
        Next
        Assert.Equal(8, form.RTimeAss.Rows.Count)
        Assert.Equal("Massimo numero raggiunto", messages.Last())
    End Sub
#End Region

#Region "Fasce orarie"
    <Fact>
    Public Sub TimeRangeSavedIsOfferedToCalendarsAndKeptWhileLinked()
        Dim form As Program.OnlySetup = setup(Function(f) f.Tab_RangeTime)
        click(form.RTimeNew)
        form.DescTabFO.Text = "Mattina"
        form.MonTabF0.Checked = True
        ' The hour is stored as "8" without padding, unlike the "08" strings passed by
        ' addRangeTime.
        form.StartH0TabFO.Value = 8
        click(form.RTimeSave)
        Dim row As DataRow = query("select * from RangeTime").Rows(0)
        Assert.Equal({"Mattina", "True", "False", "8"}, {row("Description"), row("mon").ToString, row("tue").ToString, row("startH0")})

        form.Tab_Main.SelectedTab = form.Tab_Calendar
        click(form.ClassListNew)
        addToCalendar(form, 0)
        click(form.ClassListSave)
        form.Tab_Main.SelectedTab = form.Tab_RangeTime
        click(form.RTimeRemove)
        ' The messages are the one from the calendar save and the one from the removal, and the
        ' range row remains.
        Assert.Equal({"Selezione mancante", "Rimozione fascia oraria"}, messages.ToArray())
        Assert.Equal(1, query("select * from RangeTime").Rows.Count)
    End Sub
#End Region

#Region "Lettori"
    <Fact>
    Public Sub ReaderSavedWithItsResources()
        Program.SqlService.newServiceList("Palestra", "Sala pesi")
        Dim form As Program.OnlySetup = setup(Function(f) f.TabReader)

        click(form.ReaderNew)
        form.NameReaderTxt.Text = "Ingresso"
        form.DescReaderTxt.Text = "Porta nord"
        find(Of ComboBox)(form, "ComboServiceReader").SelectedIndex = 0
        form.TxtRow1.Text = "%l %i"
        form.TxtRow2.Text = "%s"
        form.ViewDisplayTxt.Checked = True
        click(form.ReaderSave)

        Assert.Equal("Ingresso", query("select nservice from ReaderList where Id = 0").Rows(0)(0))
        Assert.Equal("0", Program.SqlTBResources.extract_DeviceResource("0", H680Protocol.SetupCommand.sect_block_work)(2))
        Assert.Equal("Ingresso " & form.IdReaderTxt.Text, Program.SqlTBResources.extract_DeviceResource("0", H680Protocol.SetupCommand.message_rdr_up)(2))
        Assert.Equal("Palestra", Program.SqlTBResources.extract_DeviceResource("0", H680Protocol.SetupCommand.message_rdr_down)(2))
        Assert.Equal(0, Program.SqlTBReaderList.getServiceByIdReader("0"))
        Assert.Single(form.ReaderListBox.Items)
    End Sub

    <Fact>
    Public Sub ReaderEditedThenRemoved()
        Program.SqlService.newServiceList("Palestra", "Sala pesi")
        Program.SqlService.newServiceList("Sauna", "Bagno turco")
        ' newReaderList returns the new reader's Id, and addResDefault uses it to give that reader
        ' its default resources.
        Program.SqlTBResources.addResDefault(Program.SqlTBReaderList.newReaderList("Ingresso", "Porta nord"))
        Program.SqlServiceReaderRelations.updateReaderService(0, 0)
        Dim form As Program.OnlySetup = setup(Function(f) f.TabReader)

        form.ReaderListBox.SelectedIndex = 0
        readerDoubleClick(form)
        Assert.Equal("Palestra", find(Of ComboBox)(form, "ComboServiceReader").Text)
        click(form.ReaderEdit)
        form.NameReaderTxt.Text = "Uscita"
        find(Of ComboBox)(form, "ComboServiceReader").SelectedIndex = 1
        click(form.ReaderSave)
        Assert.Equal("Uscita", query("select nservice from ReaderList where Id = 0").Rows(0)(0))
        Assert.Equal(1, Program.SqlTBReaderList.getServiceByIdReader("0"))

        answer = "OK"
        click(form.ReaderTrash)
        form.ReaderListBox.SelectedIndex = 0
        readerDoubleClick(form)
        click(form.ReaderRemove)
        ' Only readers with an Id below 15 are counted.
        Assert.Equal(0, query("select * from ReaderList where Id < 15").Rows.Count)
        Assert.Equal(0, query("select * from Resources where Id_reader = 0").Rows.Count)
        Assert.Empty(form.ReaderListBox.Items)
    End Sub

    <Fact>
    Public Sub ReaderSaveRefusedWithoutServiceInEditViewOrWithAWrongId()
        Program.SqlService.newServiceList("Palestra", "Sala pesi")
        Dim form As Program.OnlySetup = setup(Function(f) f.TabReader)
        click(form.ReaderNew)
        form.NameReaderTxt.Text = "Ingresso"
        ' The first save lacks a service ("Seleziona servizio"). The second lacks the display
        ' option ("Visualizza servizio"). The third has a non-numeric Id ("Identificativo non
        ' valido"). None of them is stored.
        click(form.ReaderSave)
        find(Of ComboBox)(form, "ComboServiceReader").SelectedIndex = 0
        click(form.ReaderSave)
        form.ViewDisplayTxt.Checked = True
        form.IdReaderTxt.Text = "uno"
        click(form.ReaderSave)
        Assert.Equal({"Seleziona servizio", "Visualizza servizio", "Identificativo non valido"}, messages.ToArray())
        Assert.Equal(0, query("select * from ReaderList where Id < 15").Rows.Count)
    End Sub
#End Region

#Region "Testo messaggi"
    <Fact>
    Public Sub ReaderMessagesAreShownForTheChosenReader()
        Program.SqlTBReaderList.newReaderList("Ingresso", "Porta nord")
        Program.SqlTBResources.addResDefault(0)
        Program.ShareSql.updateData_DeviceResources(0, H680Protocol.SetupCommand.message_standby_up, "Benvenuti")
        Dim form As Program.OnlySetup = setup(Function(f) f.Tab_Message)
        ' Selecting the reader loads its texts and options: the standby text set above and the
        ' default check boxes from addResDefault.
        form.TabTxLstRdr.SelectedIndex = 0
        Assert.Equal("Benvenuti", form.messageTextMsg_Standby_up.Text)
        Assert.True(form.MessageCheckWait.Checked)
        Assert.False(form.MessageCheckInput1.Checked)
    End Sub
#End Region

#Region "Servizi"
    <Fact>
    Public Sub ServiceAddedFromTheScreen()
        Dim form As Program.OnlySetup = setup(Function(f) f.TabServices)
        click(form.ServicesNew)
        form.NameServicesTxt.Text = "Sauna"
        form.DescServicesTxt.Text = "Bagno turco"
        click(form.ServicesSave)
        Assert.Equal("Sauna", query("select Name from ServiceList where Id = 0").Rows(0)(0))
        Assert.Single(form.ListBoxServices.Items)
    End Sub

    <Fact>
    Public Sub LinkedServiceIsRefusedRemoval()
        Program.SqlService.newServiceList("Palestra", "Sala pesi")
        Program.SqlService.newServiceList("Sauna", "Bagno turco")
        Program.SqlTBReaderList.newReaderList("Ingresso", "Porta nord")
        Program.SqlServiceReaderRelations.updateReaderService(0, 0)
        Dim form As Program.OnlySetup = setup(Function(f) f.TabServices)

        form.ListBoxServices.SelectedIndex = 0
        ' Service 0 is linked to reader 0, so its removal is refused with "Rimozione servizio".
        ' Service 1 is used by no reader and goes without a message.
        click(form.ServicesRemove)
        Assert.Equal({"Rimozione servizio"}, messages.ToArray())
        Assert.Equal(2, query("select * from ServiceList").Rows.Count)

        ' The service nobody uses goes at once.
        form.ListBoxServices.SelectedIndex = 1
        click(form.ServicesRemove)
        Assert.Equal(1, query("select * from ServiceList").Rows.Count)
        Assert.Single(form.ListBoxServices.Items)
    End Sub

    <Fact>
    Public Sub ReportsShownOneAfterAnotherShowTheirOwnColumns()
        Program.SqlTBClassList.addNewClassList({"0", "Corso nuoto", "True", "False", "False", "False", "False", "0", "20"})
        Dim db As ManagementDbFile.DbSdf = Program.ShareData.dbGestione._userDB
        db.executeNonQuery("insert into UserList (Id, Surname, Name, Sex) values ('U1', 'Rossi', 'Mario', 'True')")
        db.executeNonQuery("insert into CardList (Id, StateCard) values ('C1', 0)")
        Program.ShareSql.newRelations("U1", "C1")
        db.executeNonQuery("insert into CLCLRelations values ('C1', 0, 0, 0, 0, 0, 0, 0, '')")
        Program.SqlService.newServiceList("Palestra", "Sala pesi")
        Program.SqlTBReaderList.newReaderList("Ingresso", "Porta nord")
        Program.SqlServiceReaderRelations.updateReaderService(0, 0)
        answer = "OK"
        ' The users' report, offered when the calendar is refused removal, then closed.
        Dim form As Program.OnlySetup = setup(Function(f) f.Tab_Calendar)
        doubleClick(form.ClassListDV.DataGridViewObject, 0)
        click(form.ClassListRemove)
        ' The report form is shared, so the same instance later shows the readers' report, with
        ' its grid columns replaced by the reader columns.
        Dim report As Reports.ReportTable = Program.ShareForms.ReportTable(False)
        Dim grid As DataGridView = find(Of DataGridView)(report, "ReportPrint")
        Assert.Equal("Rossi", grid.Rows(0).Cells("Surname").Value)
        report.Close()
        ' The readers' report of the service refused removal.
        form.Tab_Main.SelectedTab = form.TabServices
        form.ListBoxServices.SelectedIndex = 0
        click(form.ServicesRemove)
        Assert.True(report.Visible)
        Assert.Equal({"Id", "nservice", "description"}, grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name).ToArray())
        Assert.Equal("Ingresso", grid.Rows(0).Cells("nservice").Value)
    End Sub

    <Fact>
    Public Sub FifteenthServiceIsRefused()
        ' Fourteen services (S0 to S13) already exist, so ServicesNew is refused with the limit
        ' message, including its leading space, and the name box stays disabled.
        For i As Integer = 0 To 13
            Program.SqlService.newServiceList("S" & i, "")
        Next
        Dim form As Program.OnlySetup = setup(Function(f) f.TabServices)
        click(form.ServicesNew)
        Assert.Equal({" Limite servizi raggiunto."}, messages.ToArray())
        Assert.False(form.NameServicesTxt.Enabled)
    End Sub
#End Region

End Class
