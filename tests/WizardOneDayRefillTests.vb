Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Xunit
Imports Program = EntryPoint

''' <summary>
''' Defaults (Wizard), day passes (OnlyOneDay) and credit (RefillMoney), each opened from the
''' menu of a started program with a new working database and the simulated reader. The
''' program writes and reads card dates in the Italian format.
''' </summary>
Public Class WizardOneDayRefillTests : Inherits ProgramStart

    Private Const cardHex As String = "1A2B3C4D"
    ''' <summary>
    ''' The card's hex UID as a decimal string, the form the database rows use for the card id
    ''' (addNewCard, addNewClClRelationCard).
    ''' </summary>
    Private ReadOnly cardId As String = UInteger.Parse(cardHex, NumberStyles.HexNumber).ToString()
    ''' <summary>
    ''' Taken before the constructor switches the thread to it-IT, so Dispose can put the runner's
    ''' culture back.
    ''' </summary>
    Private ReadOnly oldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        MyBase.New("wodr")
        ' CDate on the dates read back from the card parses with the current culture, so the tests
        ' must run under the same Italian format the program writes.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        ' Readers watched by earlier tests' main windows see the folder change within a second and
        ' send ConnDevices: let them reach a post office no screen listens to, so that two
        ' deliveries in a row cannot meet a screen waiting on this thread.
        Program.ShareData.PostMan = New GlobalEvents.Postman
        ' The condition is never true, so this only pumps messages for 1.2 s, a little longer than
        ' the one second the readers need to react. The False it returns is ignored.
        waitFor(Function() False, 1.2)
        ' The post office is swapped before start, so the started program's screens are the only
        ' listeners on the new one.
        start()
        ' Every test goes through the Sql helpers, so the working database must exist before any
        ' test body runs. A failed creation stops the test here.
        Assert.Equal(Program.GestioneDb.NewDbUserMessage.createOk, Program.ShareData.dbGestione.newDbUser(Path.Combine(folder, "work.sdf")))
    End Sub

    Public Overrides Sub Dispose()
        ' The base class is disposed first, then the culture is restored on this thread.
        MyBase.Dispose()
        Thread.CurrentThread.CurrentCulture = oldCulture
    End Sub

    ''' <summary>Lets the screens' timers run until cond holds (at most 20 s).</summary>
    Private Function waitFor(cond As Func(Of Boolean), Optional seconds As Double = 20) As Boolean
        ' Wall-clock deadline. For example, seconds = 20 allows about 1000 rounds of 20 ms, fewer
        ' because DoEvents takes time too.
        Dim limit As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not cond() AndAlso DateTime.Now < limit
            ' Pumping the message queue lets the screens' timers and reader events run on this
            ' test thread while it waits.
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        ' The condition is checked once more, so a result that turns true right at the deadline
        ' still counts.
        Return cond()
    End Function

    ''' <summary>Puts the card in the simulated reader's field, or takes it away with Nothing.</summary>
    Private Sub present(hex As String)
        ' An empty file means no card in the field. The reader picks up the change on its own, so
        ' callers wait with waitFor.
        File.WriteAllText(Path.Combine(folder, "card"), If(hex, ""))
    End Sub

    ''' <summary>One sector (48 bytes) of the simulated card's memory.</summary>
    Private Function cardSector(sector As Integer) As Byte()
        ' The simulated card's memory file. It throws if nothing has ever been written to the
        ' card.
        Dim all() As Byte = File.ReadAllBytes(Path.Combine(folder, "card_" & cardHex & ".bin"))
        Dim s(47) As Byte
        ' Sector n starts at n * 48. For example, sector 3 copies bytes 144 to 191.
        Array.Copy(all, sector * 48, s, 0, 48)
        Return s
    End Function

    ''' <summary>
    ''' Services 0 ("Piscina") in calendar 1 and 1 ("Palestra") in calendar 2, and reader 1, as
    ''' OnlySetup stores them.
    ''' </summary>
    Private Sub addService()
        ' Reader 1 is registered first, so ConfigService has a reader to offer in its combos.
        Assert.Equal(ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, Program.SqlTBReaderList.newReaderList(1UI, "Ingresso", "Ingresso piscina"))
        Program.SqlTBResources.addResDefault(1)
        ' newServiceList returns the new service's index: 0 here, 1 for the second service.
        Assert.Equal(0S, Program.SqlService.newServiceList("Piscina", "Ingresso piscina"))
        Assert.True(Program.SqlTBClassList.addNewClassList({"1", "Mattino", "True", "True", "True", "False", "False", "0", "10"}))
        Assert.True(Program.SqlServiceClassRelations.newSerClassRelations("1", "0"))
        Assert.Equal(1S, Program.SqlService.newServiceList("Palestra", "Sala pesi"))
        Assert.True(Program.SqlTBClassList.addNewClassList({"2", "Sera", "True", "True", "True", "False", "False", "0", "10"}))
        Assert.True(Program.SqlServiceClassRelations.newSerClassRelations("2", "1"))
    End Sub

    ''' <summary>
    ''' Adds a calendar (the first unless told) and double-clicks it: ConfigService takes reader 1
    ''' both ways (where the grid has readers) and the credit.
    ''' </summary>
    Private Sub selectService(allCalendar As DataGridView, add As Button, selectCalendar As DataGridView, credit As String, Optional row As Integer = 0)
        ' Column 2 holds the calendar's name (see the "Mattino" check on the saved table). The
        ' same row index is used in both grids, so calendars must be added in order: row 0 first,
        ' then row 1.
        allCalendar.CurrentCell = allCalendar.Rows(row).Cells(2)
        add.PerformClick()
        selectCalendar.CurrentCell = selectCalendar.Rows(row).Cells(2)
        ' OnDoubleClick is protected, so reflection calls it to raise DoubleClick on the grid
        ' without any mouse input.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(selectCalendar, {EventArgs.Empty})
        Dim config As Program.ConfigService = Program.ShareForms.ConfigService(False)
        Assert.True(config.Visible)
        ' The reader combos are only enabled where the calling grid has readers. Index 0 is reader
        ' 1, the only one addService creates.
        If config.Reader1.Enabled Then
            config.Reader1.SelectedIndex = 0
            config.Reader2.SelectedIndex = 0
        End If
        config.CreditValue.Text = credit
        config.SaveService.PerformClick()
    End Sub

#Region "Wizard"
    <Fact>
    Public Sub ReaderDefaultsAreSavedAndReadBack()
        main.MenuTools.PerformClick()
        Dim wiz As Program.Wizard = Program.ShareForms.Tools(False)
        wiz.TxtTabReader.Text = "Lettori"
        wiz.IncReaderCk.Checked = True
        wiz.IdReaderTxt.Text = "41"
        wiz.TxtRow1.Text = "Benvenuto"
        wiz.TxtRow2.Text = "Piscina"
        wiz.SaveReader.PerformClick()
        Assert.Equal("Lettori", Program.TabReaderDefault.getTxtForm())
        Assert.True(Program.TabReaderDefault.getAutoInc())
        Assert.Equal("41", Program.TabReaderDefault.getDataReaderTxt())
        Assert.Equal("Benvenuto", Program.TabReaderDefault.getDataTxtRow1())
        Assert.Equal("Piscina", Program.TabReaderDefault.getDataTxtRow2())
        ' The TaskDone screen showing is the program's confirmation that the save went through.
        Assert.True(Program.ShareForms.TaskDone(False, Nothing).Visible)
        ' The next "new" reader takes the following id.
        Program.TabReaderDefault.setAutoIncId()
        ' With auto-increment checked, the stored 41 moves on to 42.
        Assert.Equal("42", Program.TabReaderDefault.getDataReaderTxt())
    End Sub

    <Fact>
    Public Sub CardDefaultsKeepTheirCalendars()
        addService()
        main.MenuTools.PerformClick()
        Dim wiz As Program.Wizard = Program.ShareForms.Tools(False)
        ' The card tab is made the selected page of its TabControl before its grids and fields are
        ' used.
        CType(wiz.TabDataCard.Parent, TabControl).SelectedTab = wiz.TabDataCard
        selectService(wiz.AllCalendar, wiz.AddCalendar, wiz.SelectCalendar, "50")
        wiz.cardWMessageTxt.Text = "Credito finito"
        wiz.stopValidCard.Text = "30"
        wiz.SaveCard.PerformClick()
        Assert.Equal("Credito finito", Program.TabCardDefault.getWarningMessage())
        Assert.Equal("30", Program.TabCardDefault.getEndValidCard())
        Dim saved As DataTable = Program.TabCardDefault.getSelectCalendar(wiz.SelectCalendar.Columns)
        Assert.Equal(1, saved.Rows.Count)
        Assert.Equal("Mattino", saved.Rows(0)(2))
        Assert.Equal("50", saved.Rows(0)("CreditValue"))
    End Sub
#End Region

#Region "OnlyOneDay"
    <Fact>
    Public Sub DayCardIsWrittenAndReadBack()
        addService()
        main.MenuOnlyOneDay.PerformClick()
        Dim day As Program.OnlyOneDay = Program.ShareForms.OnlyOneDay(False)
        selectService(day.AllCalendar, day.AddCalendar, day.SelectCalendar, "5")
        selectService(day.AllCalendar, day.AddCalendar, day.SelectCalendar, "7", 1)
        day.NCard.Value = 1
        ' %c is expanded at write time. The check below expects "Giorno 0" for the only card
        ' written, so the first card gets 0.
        day.TxtRow1.Text = "Giorno %c"
        day.TxtRow2.Text = "Piscina"
        present(cardHex)
        day.CardSave.PerformClick()
        ' The count reaching 1 marks the finished write.
        Assert.True(waitFor(Function() day.NCardCount.Text = "1"))
        ' The card is taken away, and the test waits for the save button to be enabled again
        ' before reading the memory file.
        present(Nothing)
        Assert.True(waitFor(Function() day.CardSave.Enabled))
        Assert.Empty(messages)
        ' Sector 1: the two display rows; sector 2 (service 0): start and stop, calendar, credit.
        Dim rows() As Byte = cardSector(1)
        ' Rows are 16 bytes each, zero-padded, hence the TrimEnd. Code page 28591 turns one byte
        ' into one character.
        Assert.Equal("Giorno 0", Text.Encoding.GetEncoding(28591).GetString(rows, 0, 16).TrimEnd(ChrW(0)))
        Assert.Equal("Piscina", Text.Encoding.GetEncoding(28591).GetString(rows, 16, 16).TrimEnd(ChrW(0)))
        Dim service As New H680Protocol.FormatCard0001(cardSector(2), Nothing)
        Assert.Equal(5UI, service.getDataCredit())
        ' Byte 20 of a service sector holds the calendar number: 1 for service 0 here, 2 for
        ' service 1 below.
        Assert.Equal(1, cardSector(2)(20))
        ' Only the day is compared. The time written for the stop date is not checked.
        Assert.Equal(day.stopValidCard.Value.Date, CDate(service.getStopDate()).Date)
        ' Sector 3: service 1, calendar 2.
        Assert.Equal(7UI, New H680Protocol.FormatCard0001(cardSector(3), Nothing).getDataCredit())
        Assert.Equal(2, cardSector(3)(20))
    End Sub

    <Fact>
    Public Sub DayCardsNeedAConfiguredService()
        addService()
        main.MenuOnlyOneDay.PerformClick()
        Dim day As Program.OnlyOneDay = Program.ShareForms.OnlyOneDay(False)
        present(cardHex)
        ' No calendar is selected yet, which gives the first message, "Servizio non presente".
        day.CardSave.PerformClick()
        ' A calendar added but not yet configured (readers and values through ConfigService).
        day.AllCalendar.CurrentCell = day.AllCalendar.Rows(0).Cells(2)
        day.AddCalendar.PerformClick()
        ' The calendar is in the grid but was never configured, which gives "Servizio non valido".
        ' Neither click writes the card, so no memory file appears.
        day.CardSave.PerformClick()
        Assert.True(waitFor(Function() messages.Count = 2))
        Assert.Equal({"Servizio non presente", "Servizio non valido"}, messages.ToArray())
        Assert.True(day.CardSave.Enabled)
        Assert.False(File.Exists(Path.Combine(folder, "card_" & cardHex & ".bin")))
    End Sub
#End Region

#Region "RefillMoney"
    ''' <summary>
    ''' The card of user "U1", linked to both calendars, with credit and dates on the sector of
    ''' service 0 (2) as CardAndUser writes it.
    ''' </summary>
    Private Sub addUserCard(credit As UInteger)
        addService()
        addUserWithCard()
        ' Index 5 carries the credit for calendar "1". The second row gives calendar "2" a credit
        ' of 0.
        Assert.Equal(ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, Program.SqlClClRelations.addNewClClRelationCard({cardId, "1", "15", "1", "1", credit.ToString(), "0", "0", Nothing}))
        Assert.Equal(ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, Program.SqlClClRelations.addNewClClRelationCard({cardId, "2", "15", "1", "1", "0", "0", "0", Nothing}))
        Dim sector(47) As Byte
        ' The sector starts all zero and is filled only through the FormatCard0001 setters.
        Dim card As New H680Protocol.FormatCard0001(sector, Nothing)
        card.setDataCredit(credit)
        ' The date setters take a DateTimePicker. Stop and warning dates both get 30 June 2027,
        ' 20:00.
        Using picker As New DateTimePicker With {.Value = New DateTime(2027, 6, 30, 20, 0, 0)}
            card.setStopDate(picker)
            card.setWarningDayDate(picker)
        End Using
        ' 16 * 48 + 16 * 6 = 864 bytes, so the upper bound is 863.
        Dim memory(16 * 48 + 16 * 6 - 1) As Byte
        ' The UID goes in the first 4 bytes, in the machine's byte order.
        Array.Copy(BitConverter.GetBytes(UInteger.Parse(cardHex, NumberStyles.HexNumber)), memory, 4)
        ' Sector 2 starts at 2 * 48 = 96. Sector 3 stays all zero until the program writes it.
        Array.Copy(sector, 0, memory, 2 * 48, 48)
        File.WriteAllBytes(Path.Combine(folder, "card_" & cardHex & ".bin"), memory)
    End Sub

    ''' <summary>User "U1" and the card, linked, with no service yet.</summary>
    Private Sub addUserWithCard()
        ' 19 slots. The ones not set here stay Nothing.
        Dim user(18) As String
        user(0) = "U1" : user(1) = "RSSMRA80A01H501U" : user(2) = "Rossi" : user(3) = "Mario" : user(4) = "True" : user(18) = "False"
        Assert.Equal(ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, Program.SqlTBUserList.addNewUser(user))
        ' No relation rows are added here, so the card has no service, which is the case
        ' ACardWithoutServicesIsNotLoaded tests.
        Assert.Equal(ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, Program.ShareSql.addNewCard({cardId, "0", Nothing, Nothing, Nothing, Nothing}))
        Assert.Equal(ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk, Program.ShareSql.addNewRelationUserCard("U1", cardId))
    End Sub

    Private Function openRefill() As Program.RefillMoney
        main.MenuRefillMoney.PerformClick()
        Dim refill As Program.RefillMoney = Program.ShareForms.RefillMoney(False)
        present(cardHex)
        ' The button is only enabled once the presented card has been read and matched to a user.
        Assert.True(waitFor(Function() refill.refillMoneyButton.Enabled))
        Return refill
    End Function

    <Fact>
    Public Sub RefillRaisesTheCreditOnTheCard()
        addUserCard(100)
        Dim refill As Program.RefillMoney = openRefill()
        Assert.Equal("Rossi", refill.surnameText.Text)
        Assert.Equal("100", refill.moneyTextNow.Text)
        refill.moneyTextNew.Text = "50"
        refill.refillMoneyButton.PerformClick()
        ' 100 on the card + 50 added = 150. The test waits for the field to show it, then checks
        ' the card itself.
        Assert.True(waitFor(Function() refill.moneyTextNow.Text = "150"))
        Assert.Equal(150UI, New H680Protocol.FormatCard0001(cardSector(2), Nothing).getDataCredit())
        Assert.Equal({"Credito aggiornato"}, messages.ToArray())
        ' Closing puts the reader back in stand-alone.
        refill.Close()
        ' Closing is done here, inside the test, before the base Dispose runs.
        Assert.Equal(H680Protocol.HidDataProtocol.RemoteResultStatus.REMOTE_RESULT_STAND_ALONE_MODE, Program.ShareCommunicationDev.isWriteCard())
    End Sub

    <Fact>
    Public Sub RenewalWritesTheNewDatesOnTheCard()
        addUserCard(100)
        Dim refill As Program.RefillMoney = openRefill()
        ' The first click turns on date editing. The second click, after the new values are set,
        ' writes them to the card.
        refill.editDateButton.PerformClick()
        refill.stopValidCard.Value = New DateTime(2028, 1, 31, 18, 30, 0)
        refill.dateEndWarningMessage.Value = New DateTime(2028, 1, 20, 9, 0, 0)
        refill.editDateButton.PerformClick()
        Assert.True(waitFor(Function() messages.Count = 1))
        Assert.Equal("Date aggiornate", messages(0))
        Dim service As New H680Protocol.FormatCard0001(cardSector(2), Nothing)
        Assert.Equal(New DateTime(2028, 1, 31, 18, 30, 0), CDate(service.getStopDate()))
        Assert.Equal(New DateTime(2028, 1, 20, 9, 0, 0), CDate(service.getWarningDayDate()))
        ' A renewal leaves the credit untouched.
        Assert.Equal(100UI, service.getDataCredit())
        ' Every service of the card: service 1 too.
        Assert.Equal(New DateTime(2028, 1, 31, 18, 30, 0), CDate(New H680Protocol.FormatCard0001(cardSector(3), Nothing).getStopDate()))
    End Sub

    <Fact>
    Public Sub WrongCreditsAreRefused()
        ' 65000 is the starting credit, so "600" fails only once added to it: 65000 + 600 = 65600.
        addUserCard(65000)
        Dim refill As Program.RefillMoney = openRefill()
        ' Empty, not a number, over the cap, over the cap once added to the credit on the card,
        ' below zero.
        For Each credit As String In {"", "dieci", "70000", "600", "-5"}
            refill.moneyTextNew.Text = credit
            refill.refillMoneyButton.PerformClick()
        Next
        ' All five clicks are queued first, then the test waits for one message per refused value.
        ' The messages come back in input order.
        Assert.True(waitFor(Function() messages.Count = 5))
        Assert.Equal({"Errore credito", "Valore errato", "Valore credito", "Valore credito", "Valore credito"}, messages.ToArray())
        ' No refused value reaches the card.
        Assert.Equal(65000UI, New H680Protocol.FormatCard0001(cardSector(2), Nothing).getDataCredit())
    End Sub

    <Fact>
    Public Sub AnUnregisteredCardIsNotLoaded()
        ' No service, user or card is in the database, so the presented UID matches nothing.
        main.MenuRefillMoney.PerformClick()
        Dim refill As Program.RefillMoney = Program.ShareForms.RefillMoney(False)
        present(cardHex)
        Assert.True(waitFor(Function() messages.Count = 1))
        Assert.Equal("Errore card", messages(0))
        Assert.False(refill.refillMoneyButton.Enabled)
        ' The id field stays empty, so nothing was loaded from the card.
        Assert.Equal("", refill.cardIdText.Text)
    End Sub

    <Fact>
    Public Sub ACardWithoutServicesIsNotLoaded()
        ' The card is linked to "U1", but with no calendar relation it is still refused with the
        ' same message as an unknown card.
        addUserWithCard()
        main.MenuRefillMoney.PerformClick()
        Dim refill As Program.RefillMoney = Program.ShareForms.RefillMoney(False)
        present(cardHex)
        Assert.True(waitFor(Function() messages.Count = 1))
        Assert.Equal("Errore card", messages(0))
        Assert.False(refill.refillMoneyButton.Enabled)
    End Sub
#End Region

End Class
