Imports System.IO
Imports System.Reflection
Imports Xunit
Imports Program = EntryPoint

''' <summary>
''' The users and cards screen (CardAndUser), opened from the main menu on a working database made
''' with newDbUser, writing and reading cards through the simulated reader.
''' </summary>
Public Class CardAndUserTests : Inherits ProgramStart

    ''' <summary>
    ''' Drives the users and cards screen through its own controls, from a state the constructor
    ''' builds: a first start creates and registers a working database, and a second start opens the
    ''' screen from the main menu and keeps it in form. Clicks and keys go through the controls'
    ''' protected OnClick and OnKeyDown, so the screen's handlers run as they do for a user. Results
    ''' are checked in the database with query, in the card file the reader writes under folder, and
    ''' in the recorded messages. Card writing finishes asynchronously, so a test writes the card
    ''' number into the "card" file and polls with waitFor. The helpers build on each other:
    ''' calendarAndReader stores services, calendars and a reader; newUser saves a user; prepareCard
    ''' configures the first calendar; writeCard saves and presents the card.
    ''' </summary>
    Private form As Program.CardAndUser

    ''' <summary>The message boxes are answered Yes (or OK).</summary>
    Public Sub New()
        MyBase.New("cau", 100)
        answer = "Yes"
        ' The working database is made and stored, then opened by the next start.
        start()
        Program.ShareData.dbGestione.newDbUser(Path.Combine(folder, "work.sdf"))
        Program.ShareData.dbGestione.setUserDbPath(Path.Combine(folder, "work.sdf"))
        ' Closing the first start before clearing messages means each test sees only the messages
        ' raised from the second start on.
        finish()
        messages.Clear()
        start()
        main.MenuCardAndUser.PerformClick()
        ' The menu click has already opened the screen; this fetches that instance rather than
        ' making a new one.
        form = Program.ShareForms.CardAndUser(False)
        ' Pending window messages are processed so the screen has finished loading before any test
        ' touches its controls.
        Application.DoEvents()
    End Sub

    ''' <summary>The screens go with the start that opened them.</summary>
    Protected Overrides Sub finish()
        ' Every screen still held in ShareForms is disposed, with empty slots skipped, before the
        ' base start is closed.
        For Each f As Form In Program.ShareForms.forms
            If f IsNot Nothing Then f.Dispose()
        Next
        MyBase.finish()
    End Sub

    ''' <summary>A click as the user makes it: the control's own OnClick raises its Click.</summary>
    Private Shared Sub click(target As Object)
        ' OnClick is protected, so it is found by reflection on the runtime type, which also runs
        ' any override a control defines.
        target.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Shared Sub key(box As Control, k As Keys)
        ' The KeyEventArgs carries only the key code, with no modifiers, the same as a bare key
        ' press.
        box.GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, New Object() {New KeyEventArgs(k)})
        Application.DoEvents()
    End Sub

    Private Shared Function query(sql As String) As DataTable
        ' executeQuery fills a DataSet whose one table is named "t"; it goes through the program's
        ' own connection to the working database.
        Return Program.ShareData.dbGestione._userDB.executeQuery(sql, "t").Tables(0)
    End Function

    ''' <summary>A new user typed in and saved, the city chosen from the ListCountry lookup.</summary>
    Private Function newUser(surname As String, name As String) As String
        click(form.NewUser)
        form.cf.Text = "RSSMRA80B01H501X"
        form.surname.Text = surname
        form.namee.Text = name
        ' A sex must be chosen, otherwise SaveUser refuses the user (see
        ' AUserWithNoSexChosenIsNotSaved).
        form.Man.Checked = True
        form.birthday.Text = "01/02/1980"
        form.city.Text = "Roma"
        ' Enter in the city box resolves the typed name through the lookup, which is what fills
        ' IdCountry.
        key(form.city, Keys.Enter)
        click(form.SaveUser)
        ' The new Id is read back by surname, so each test gives its users distinct surnames;
        ' Rows(0) throws if the save did not happen.
        Return query(String.Format("select Id from UserList where Surname = '{0}'", surname)).Rows(0)(0)
    End Function

    <Fact>
    Public Sub AUserIsSavedAndFoundAgain()
        Dim id As String = newUser("Rossi", "Mario")
        Dim row As DataRow = query("select * from UserList").Rows(0)
        Assert.Equal("Mario", row("Name"))
        Assert.Equal("058091", row("IdCountry"))
        ' The saved Id is a 32-character string.
        Assert.Equal(32, id.Length)
        ' Search by surname: the one match is shown with its city.
        click(form.TrashUser)
        click(form.SearchUser)
        ' Typing the prefix is enough: the search runs from the text change, and DoEvents lets it
        ' complete before the fields are checked.
        form.surname.Text = "Ros"
        Application.DoEvents()
        Assert.Equal("Mario", form.namee.Text)
        Assert.Equal("Roma", form.city.Text)
        Assert.Equal("RM", form.province.Text)
        Assert.Equal(id, form.User_List.CurrentRow.Cells("Id").Value)
        Assert.Empty(messages)
    End Sub

    <Fact>
    Public Sub ACityChosenWithDownAndEnterInItsListFillsProvinceAndCap()
        click(form.NewUser)
        ' The city box needs focus so that Down opens its list, which the screen keeps in the
        ' box's Tag.
        form.city.Focus()
        form.city.Text = "Mil"
        key(form.city, Keys.Down)
        Dim list As ListBox = form.city.Tag
        Assert.Equal(0, list.SelectedIndex)
        ' Enter in the list copies the selected city and fills province and cap together.
        key(list, Keys.Enter)
        Assert.Equal({"Milano", "MI", "20100"}, {form.city.Text, form.province.Text, form.cap.Text})
    End Sub

    ''' <summary>A calendar with its service and a reader, as the setup screen stores them.</summary>
    Private Sub calendarAndReader()
        ' newServiceList returns the new service's id, which links the service to calendar 3
        ' below.
        Dim service As Short = Program.SqlService.newServiceList("Piscina", "Nuoto libero")
        Program.SqlTBClassList.addNewClassList(New String() {"3", "Mattino", "True", "True", "True", "False", "False", "0", "20"})
        Program.SqlServiceClassRelations.newSerClassRelations("3", CStr(service))
        ' The reader id returned by newReaderList becomes the default resource, so ConfigService
        ' has a reader to offer at index 0.
        Program.SqlTBResources.addResDefault(Program.SqlTBReaderList.newReaderList("Tornello", "Ingresso"))
        ' A second service (id 1) on calendar 4.
        Program.SqlTBClassList.addNewClassList(New String() {"4", "Sera", "True", "True", "True", "False", "False", "0", "20"})
        Program.SqlServiceClassRelations.newSerClassRelations("4", CStr(Program.SqlService.newServiceList("Palestra", "Sala pesi")))
    End Sub

    Private Sub waitFor(done As Func(Of Boolean))
        ' The deadline is fixed once; the loop pumps messages so the screen's asynchronous work
        ' and its callbacks to the UI can proceed.
        Dim limit As Date = Now.AddSeconds(30)
        While Not done() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        ' The final check fails the test on timeout instead of returning as if the condition had
        ' been met.
        Assert.True(done())
    End Sub

    ''' <summary>
    ''' A new card for the selected user with the first calendar, its service given a reader and a
    ''' credit in ConfigService; writeCard saves it while the card 1A2B3C4D is presented to the reader.
    ''' </summary>
    Private Sub writeCard()
        prepareCard()
        click(form.SaveCard)
        ' The card number is written only after SaveCard, while the screen is already waiting for
        ' a card to be presented.
        File.WriteAllText(Path.Combine(folder, "card"), "1A2B3C4D")
        ' One LoggerCard row is taken as the sign that the write has finished.
        waitFor(Function() query("select * from LoggerCard").Rows.Count = 1)
    End Sub

    Private Sub prepareCard()
        click(form.User_List)
        click(form.NewCardUser)
        click(form.NewCard)
        ' Column 2 of the first calendar row is selected before AddCalendar moves that calendar
        ' into SelectCalendar.
        form.AllCalendar.CurrentCell = form.AllCalendar.Rows(0).Cells(2)
        click(form.AddCalendar)
        ' Clicking the selected calendar opens ConfigService for its service; both readers and the
        ' credit must be set before SaveService accepts it.
        click(form.SelectCalendar)
        Dim config As Program.ConfigService = Program.ShareForms.ConfigService(False)
        config.Reader1.SelectedIndex = 0
        config.Reader2.SelectedIndex = 0
        config.CreditValue.Text = "25"
        click(config.SaveService)
        ' The message typed here is what ends up as WarningMessage in CardList.
        form.CardWMessageTxt.Text = "Benvenuto"
    End Sub

    <Fact>
    Public Sub ACardIsWrittenThroughTheReaderAndReadBackToItsOwner()
        calendarAndReader()
        Dim id As String = newUser("Rossi", "Mario")
        prepareCard()
        ' The second service too, credit 7.
        form.AllCalendar.CurrentCell = form.AllCalendar.Rows(1).Cells(2)
        click(form.AddCalendar)
        ' Row 1 is selected so the ConfigService opened next configures the second service, not
        ' the first.
        form.SelectCalendar.CurrentCell = form.SelectCalendar.Rows(1).Cells(2)
        click(form.SelectCalendar)
        Dim config As Program.ConfigService = Program.ShareForms.ConfigService(False)
        config.Reader1.SelectedIndex = 0
        config.Reader2.SelectedIndex = 0
        config.CreditValue.Text = "7"
        click(config.SaveService)
        click(form.SaveCard)
        File.WriteAllText(Path.Combine(folder, "card"), "1A2B3C4D")
        waitFor(Function() query("select * from LoggerCard").Rows.Count = 1)
        ' The card id is the reader's number for 1A2B3C4D.
        Assert.Equal(id, query("select IdUL from UserCardRelations where IdCL = '439041101'").Rows(0)(0))
        Assert.Equal("Benvenuto", query("select WarningMessage from CardList").Rows(0)(0))
        ' Ordering by IdClassList puts the first calendar's credit first: 25 from prepareCard,
        ' then 7.
        Assert.Equal({"25", "7"}, query("select CreditValue from CLCLRelations order by IdClassList").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        ' On the card: the owner's name in sector 1, the service (id 0) in sector 2 with its credit.
        Dim card() As Byte = File.ReadAllBytes(Path.Combine(folder, "card_1A2B3C4D.bin"))
        Assert.Equal("Mario", Text.Encoding.ASCII.GetString(card, 48, 5))
        Assert.Equal(25, card(2 * 48 + 16))
        Assert.Equal(7, card(3 * 48 + 16))
        ' Leggi card: the presented card finds its owner on the users tab.
        messages.Clear()
        click(form.ReadCard)
        ' Reading is asynchronous too; its completion message marks the point where the owner is
        ' shown.
        waitFor(Function() messages.Contains("Lettura completata"))
        Assert.Equal(0, form.MainTab.SelectedIndex)
        Assert.Equal("Rossi", form.surname.Text)
    End Sub

    <Fact>
    Public Sub AFreeCardInTheDatabaseIsLinkedToTheUser()
        calendarAndReader()
        Dim id As String = newUser("Rossi", "Mario")
        ' 1A2B3C4D already in CardList, held by no user (state 1, freeCard).
        Program.ShareData.dbGestione._userDB.executeNonQuery("insert into CardList (Id, StateCard) values ('439041101', 1)")
        writeCard()
        Assert.Equal(id, query("select IdUL from UserCardRelations where IdCL = '439041101'").Rows(0)(0))
        ' Linking turns the card's state from 1 to 0, and still only one card row exists.
        Assert.Equal(0, CInt(query("select StateCard from CardList").Rows(0)(0)))
        Assert.Equal(1, query("select * from CLCLRelations").Rows.Count)
    End Sub

    <Fact>
    Public Sub ALinkedUserIsRefusedRemovalUntilItsCardIsRemoved()
        calendarAndReader()
        newUser("Rossi", "Mario")
        writeCard()
        form.MainTab.SelectedIndex = 0
        click(form.User_List)
        messages.Clear()
        click(form.RemoveUser)
        ' The refusal shows two messages, the confirmation and then an info box; the user row
        ' stays.
        Assert.Equal(New String() {"Conferma operazione", "Info"}, messages.ToArray())
        ' The confirmation question is the second-to-last text recorded, just before the info box.
        Assert.Equal("Si e' sicuri di voler eliminare l'utente: Rossi Mario", texts(texts.Count - 2))
        Assert.Equal(1, query("select * from UserList").Rows.Count)
        ' Rimuovi card: links, logger rows and the card go; then the user can go too.
        form.MainTab.SelectedIndex = 1
        ' A cell of the card row must be current before the click selects it for RemoveCard.
        form.Card_List.CurrentCell = form.Card_List.Rows(0).Cells(0)
        click(form.Card_List)
        click(form.RemoveCard)
        ' Removing the card clears every table that referred to it, which is what later frees the
        ' user.
        For Each table As String In {"CardList", "UserCardRelations", "CLCLRelations", "LoggerCard", "OperationCard"}
            Assert.Equal(0, query("select * from " & table).Rows.Count)
        Next
        form.MainTab.SelectedIndex = 0
        click(form.User_List)
        click(form.RemoveUser)
        Assert.Equal(0, query("select * from UserList").Rows.Count)
    End Sub

    <Fact>
    Public Sub AUserWithNoSexChosenIsNotSaved()
        click(form.NewUser)
        form.surname.Text = "Rossi"
        form.namee.Text = "Mario"
        click(form.SaveUser)
        Assert.Equal(New String() {"Controllare dati"}, messages.ToArray())
        Assert.Equal(0, query("select * from UserList").Rows.Count)
    End Sub

    <Fact>
    Public Sub ACardWithNoServiceIsNotWritten()
        calendarAndReader()
        newUser("Rossi", "Mario")
        click(form.User_List)
        click(form.NewCardUser)
        click(form.NewCard)
        ' Here the card is presented before SaveCard, so only the missing service can stop the
        ' write, and no card file is made.
        File.WriteAllText(Path.Combine(folder, "card"), "1A2B3C4D")
        click(form.SaveCard)
        Assert.Equal(New String() {"Servizio non presente"}, messages.ToArray())
        Assert.False(File.Exists(Path.Combine(folder, "card_1A2B3C4D.bin")))
    End Sub

    <Fact>
    Public Sub AnUnknownCardFindsNoOwner()
        File.WriteAllText(Path.Combine(folder, "card"), "0BADCAFE")
        form.MainTab.SelectedIndex = 1
        click(form.ReadCard)
        waitFor(Function() messages.Contains("Errore card"))
        ' An unknown card leaves the card tab selected instead of switching to the users tab.
        Assert.Equal(1, form.MainTab.SelectedIndex)
    End Sub

    <Fact>
    Public Sub ConfigServiceRefusesACreditThatIsNotANumber()
        calendarAndReader()
        newUser("Rossi", "Mario")
        click(form.User_List)
        click(form.NewCardUser)
        click(form.NewCard)
        form.AllCalendar.CurrentCell = form.AllCalendar.Rows(0).Cells(2)
        click(form.AddCalendar)
        click(form.SelectCalendar)
        Dim config As Program.ConfigService = Program.ShareForms.ConfigService(False)
        config.Reader1.SelectedIndex = 0
        config.Reader2.SelectedIndex = 0
        ' VCStart shows 65535 as its default before anything is saved.
        Assert.Equal("65535", config.VCStart.Text)
        config.CreditValue.Text = "dieci"
        click(config.SaveService)
        Assert.Equal(New String() {"Valore errato"}, messages.ToArray())
        ' After the refused credit the grid row keeps its previous credit "0" and no reader id.
        Assert.Equal("0", form.SelectCalendar.Rows(0).Cells("CreditValue").Value)
        Assert.Null(form.SelectCalendar.Rows(0).Cells("IdReader1").Value)
    End Sub

    <Fact>
    Public Sub LogCardShowsTheOperationsOfTheCard()
        calendarAndReader()
        newUser("Rossi", "Mario")
        writeCard()
        form.Card_List.CurrentCell = form.Card_List.Rows(0).Cells(0)
        click(form.LogCard)
        Dim log As Program.LogOperationCard = Program.ShareForms.LoggerOperationCard(False)
        Assert.True(log.Visible)
        ' LogCard opens the log screen for the card selected in Card_List, which holds only the
        ' single new-card operation.
        Assert.Equal("439041101", log._iDCard)
        Assert.Equal(1, log.Operations.Rows.Count)
        Assert.Equal(CInt(Program.LoggerEnumShare.OperationLoggerCard.newCard), CInt(log.Operations.Rows(0).Cells("OperationType").Value))
        ' The traced values of that operation: the card's four fields and the service's five.
        Assert.Equal(9, log.Details.Rows.Count)
    End Sub

    <Fact>
    Public Sub InitCardChangesTheKeysOfTheCardThroughTheReader()
        File.WriteAllText(Path.Combine(folder, "card"), "1A2B3C4D")
        form.MainTab.SelectedIndex = 1
        click(form.InitCard)
        Dim keys As Program.ConfigureKey = Program.ShareForms._ConfigureKey
        ' LastSector 2 limits the key change to sectors 1 and 2.
        keys.LastSector.Value = 2
        keys.NewUserKey.Text = "A1B2C3D4E5F6"
        click(keys.WriteKeys)
        waitFor(Function() messages.Contains("Operazione completata"))
        ' Sectors 1 and 2 now hold the new user key XOR the plant key; sector 3 keeps the blank one.
        Dim card() As Byte = File.ReadAllBytes(Path.Combine(folder, "card_1A2B3C4D.bin"))
        Assert.Equal(New Byte() {&H5E, &H4D, &H3C, &H2B, &H1A, &H9}, card.Skip(768 + 6).Take(6).ToArray())
        Assert.Equal(card.Skip(768 + 6).Take(6), card.Skip(768 + 12).Take(6))
        Assert.Equal(New Byte(5) {}, card.Skip(768 + 18).Take(6).ToArray())
        ' The old key no longer opens sector 1.
        click(keys.WriteKeys)
        waitFor(Function() messages.Contains("Errore autorizzazione card"))
    End Sub

    <Fact>
    Public Sub AnEditedCardWithItsCalendarRemovedIsBlankedOnTheCard()
        calendarAndReader()
        newUser("Rossi", "Mario")
        writeCard()
        form.Card_List.CurrentCell = form.Card_List.Rows(0).Cells(0)
        click(form.Card_List)
        click(form.EditCard)
        ' Editing reloads the stored credit of 25 into the grid before the calendar is removed.
        Assert.Equal("25", form.SelectCalendar.Rows(0).Cells("CreditValue").Value)
        click(form.RemoveCalendar)
        messages.Clear()
        click(form.SaveCard)
        waitFor(Function() messages.Contains("Operazione completata"))
        ' The service's sector is written with zeros and its relation is gone; the card stays.
        Dim card() As Byte = File.ReadAllBytes(Path.Combine(folder, "card_1A2B3C4D.bin"))
        ' Bytes 96 to 143, the whole of sector 2, are zero after the save.
        Assert.Equal(New Byte(47) {}, card.Skip(2 * 48).Take(48).ToArray())
        Assert.Equal(0, query("select * from CLCLRelations").Rows.Count)
        Assert.Equal(1, query("select * from CardList").Rows.Count)
    End Sub

    <Fact>
    Public Sub TheWizardButtonGivesTheStoredCardDefaults()
        newUser("Rossi", "Mario")
        click(form.User_List)
        click(form.NewCardUser)
        click(form.NewCard)
        ' The defaults are stored after NewCard and before AddWizard, so the button reads them at
        ' the moment of the click.
        Program.TabCardDefault.setWarningMessage("Rinnovare")
        Program.TabCardDefault.setEndValidCard("10")
        click(form.AddWizard)
        Assert.Equal("Rinnovare", form.CardWMessageTxt.Text)
        ' A stored validity of 10 gives an end date ten days from today, compared by date only.
        Assert.Equal(Now.AddDays(10).Date, form.stopValidCard.Value.Date)
    End Sub

    <Fact>
    Public Sub TheStoredCardDefaultsOpenInConfigServiceAndTheCardIsWritten()
        calendarAndReader()
        newUser("Rossi", "Mario")
        ' Card defaults stored in Wizard: the first calendar with credit 50.
        main.MenuTools.PerformClick()
        Dim wiz As Program.Wizard = Program.ShareForms.Tools(False)
        ' The Wizard's card tab is selected through its parent TabControl so that its grids are in
        ' use before the calendar is added.
        CType(wiz.TabDataCard.Parent, TabControl).SelectedTab = wiz.TabDataCard
        wiz.AllCalendar.CurrentCell = wiz.AllCalendar.Rows(0).Cells(2)
        wiz.AddCalendar.PerformClick()
        wiz.SelectCalendar.CurrentCell = wiz.SelectCalendar.Rows(0).Cells(2)
        ' A double click on the selected calendar opens ConfigService for it, where the default
        ' credit is entered.
        wiz.SelectCalendar.GetType().GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(wiz.SelectCalendar, {EventArgs.Empty})
        Dim config As Program.ConfigService = Program.ShareForms.ConfigService(False)
        config.CreditValue.Text = "50"
        click(config.SaveService)
        wiz.stopValidCard.Text = "30"
        wiz.SaveCard.PerformClick()
        ' The Wizard button of the card tab fills the services; a click opens the default service.
        click(form.User_List)
        click(form.NewCardUser)
        click(form.NewCard)
        click(form.AddWizard)
        ' The click opens ConfigService already holding the default credit; the readers still have
        ' to be chosen before saving.
        click(form.SelectCalendar)
        Assert.True(config.Visible)
        Assert.Equal("50", config.CreditValue.Text)
        config.Reader1.SelectedIndex = 0
        config.Reader2.SelectedIndex = 0
        click(config.SaveService)
        click(form.SaveCard)
        File.WriteAllText(Path.Combine(folder, "card"), "1A2B3C4D")
        waitFor(Function() query("select * from LoggerCard").Rows.Count = 1)
        ' Byte 112, the first service's credit, holds the default credit of 50.
        Assert.Equal(50, File.ReadAllBytes(Path.Combine(folder, "card_1A2B3C4D.bin"))(2 * 48 + 16))
    End Sub

    <Fact>
    Public Sub AnEditedUserKeepsItsIdAndLosesItsPhotoOnElimina()
        Dim id As String = newUser("Rossi", "Mario")
        Program.SqlTBImages.addNewImage(id, Program.ShareFunctions.getImageArray(New Bitmap(8, 8)))
        click(form.User_List)
        Assert.Equal(New Size(8, 8), form.UserImage.Image.Size)
        click(form.EditUser)
        form.telText.Text = "061234567"
        click(form.RemoveImage)
        ' RemoveImage deletes the stored image at once, before the user is saved.
        Assert.Null(Program.SqlTBImages.selectImage(id))
        click(form.SaveUser)
        Dim row As DataRow = query("select * from UserList").Rows(0)
        Assert.Equal(id, row("Id"))
        Assert.Equal("061234567", row("Phone"))
    End Sub

    <Fact>
    Public Sub WritingWithNoCardPresentedWaitsUntilBlocca()
        calendarAndReader()
        newUser("Rossi", "Mario")
        prepareCard()
        click(form.SaveCard)
        Dim wait As Form = Program.ShareForms.WaitForm(False)
        ' The short pause and message pump let the waiting form appear while no card has been
        ' presented.
        Threading.Thread.Sleep(600)
        Application.DoEvents()
        Assert.True(wait.Visible)
        Assert.False(form.SaveCard.Enabled)
        ' StopCard ends the wait: the form hides, SaveCard comes back, and nothing is stored or
        ' reported.
        click(form.StopCard)
        Assert.False(wait.Visible)
        Assert.True(form.SaveCard.Enabled)
        Assert.Equal(0, query("select * from CardList").Rows.Count)
        Assert.Empty(messages)
    End Sub
End Class
