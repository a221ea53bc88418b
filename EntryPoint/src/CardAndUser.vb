' Builds the two state tables behind the user form and the card form. For each control, the tables
' record which property values to apply in each numbered form slot, and which column of
' allUserString or allCardString its value is bound to. Each table is a new WorksProperty seeded
' with AllFormState and a strip menu. It is then filled by registering a control with addDataLogic
' and immediately attaching Properties sets to slots 1 to 6 with updateDataLogic. Sets that only
' change appearance are shared between controls. Sets carrying a GetP or SetP binding are rebuilt
' per control because each names its own column.
Imports GraficLogic
Imports Reports
Partial Public Class CardAndUser
    Inherits System.Windows.Forms.Form
#Region "Variabili"
    ''' <summary>
    ''' Fills logicUserList for the user fields. Every text field uses the same slot layout. Slot 1
    ''' empties and locks it. Slot 2 empties and unlocks it. Slot 3 unlocks it and keeps its text.
    ''' Slot 4 holds the GetP binding to its column in allUserString. Slot 5 holds the SetP binding
    ''' and locks the field again. Slot 6 is the strip set. A control with no entry for a slot is
    ''' left untouched in that slot. Each updateDataLogic call names no control, so the code depends
    ''' on it applying to the control registered just before; keep every group together and in this
    ''' order.
    ''' </summary>
    Private Sub logic_UserList()
        ' A new WorksProperty is assigned on every call, so running this method again replaces the
        ' previous table instead of registering every control a second time.
        logicUserList = New WorksProperty
        logicUserList.addRangeState(AllFormState)
        logicUserList.addDefaultStripMenu(StripFormState, stripMenuUser)
        logicUserList.sameDataLogic(0, SaveUser, UploadImage)
        logicUserList.sameDataLogic(0, SaveUser, RemoveImage)
        ' Despite its name, this set makes the field read-only, disabled and grey (ScrollBar) and
        ' empties its text. Every text field below gets it as slot 1.
        Dim eReadOnlyFalse As Properties = New Properties
        eReadOnlyFalse.addSetProperty(Properties.ManProperties.TextProperty, "")
        eReadOnlyFalse.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        eReadOnlyFalse.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        eReadOnlyFalse.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        ' Despite its name, this set is the opposite of the one above. It empties the text and
        ' leaves the field editable, enabled and on the Window background. It is used as slot 2,
        ' so that state starts from blank fields.
        Dim eReadOnlyTrue As Properties = New Properties
        eReadOnlyTrue.addSetProperty(Properties.ManProperties.TextProperty, "")
        eReadOnlyTrue.addSetProperty(Properties.ManProperties.ReadOnlyProperty, False)
        eReadOnlyTrue.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        eReadOnlyTrue.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.Window)
        ' Same as the previous set but with no TextProperty entry, so the current text is left in
        ' place while the field becomes editable.
        Dim eTabStopFalse As Properties = New Properties
        eTabStopFalse.addSetProperty(Properties.ManProperties.ReadOnlyProperty, False)
        eTabStopFalse.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        eTabStopFalse.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.Window)
        ' These four variables are reassigned for each control. No Properties instance in this
        ' method gets more entries after it has been passed to updateDataLogic; only the variable
        ' is pointed at a new one. So whether WorksProperty keeps the instance or copies it does
        ' not change the result here.
        Dim currentPosition As SqlTBUserList.Table_UserList.ColumnsPosition
        Dim eText As Properties
        Dim sText As Properties
        Dim tStrip As Properties

        ' Sets the column that the next eText and sText pair refers to. It is changed before each
        ' field, so every binding points at that field's own column.
        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.cf
        eText = New Properties
        ' The GetP binding on Text for the cf column goes to slot 4. A fresh instance is built per
        ' field, so each field's slot 4 carries only one column; reusing one instance would pile
        ' several columns into the same set.
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        ' The SetP binding on the same column goes to slot 5, followed by the same three locking
        ' entries as slot 1. Unlike slot 1, slot 5 has no TextProperty "" entry, so the value
        ' bound by SetP is the one left shown, read-only and grey.
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        ' This is the slot 6 set for text fields. It empties the text and leaves the field
        ' editable on Window, like slot 2. It is shared, and among the text fields only cf, namee,
        ' surname and birthday receive it.
        tStrip = New Properties
        tStrip.addSetProperty(Properties.ManProperties.TextProperty, "")
        tStrip.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        tStrip.addSetProperty(Properties.ManProperties.ReadOnlyProperty, False)
        tStrip.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.Window)
        ' cf is the first field registered, so it sets the pattern repeated below: one
        ' addDataLogic, then slots 1 to 6 in ascending order.
        logicUserList.addDataLogic(0, cf)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)
        logicUserList.updateDataLogic(6, tStrip)


        ' Name repeats the cf group with a new eText and sText bound to the Name column. Only the
        ' control and the column differ.
        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Name
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, namee)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)
        logicUserList.updateDataLogic(6, tStrip)


        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Surname
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, surname)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)
        logicUserList.updateDataLogic(6, tStrip)

        ' From Residence down to maritalStatus, birthday is the only field that also gets slot 6.
        ' Residence, Phone, MobilePhone, Email, Birthplace, Qualification, Occupation and
        ' MaritalStatus stop at slot 5, so their text and state are unchanged in slot 6.
        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Residence
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, indirizzoText)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)

        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Phone
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, telText)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)


        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.MobilePhone
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, cellText)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)

        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Email
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, postaText)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)


        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Birthplace
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, birthplace)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)

        ' birthday is a text-style field in this table and follows the full pattern, including the
        ' shared tStrip in slot 6.
        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Birthday
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, birthday)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)
        logicUserList.updateDataLogic(6, tStrip)

        ' city gets only slots 1 to 3. It is cleared, locked and unlocked with the other fields,
        ' but no column is bound to it. Slots 4 and 5 neither store its value in allUserString nor
        ' restore it from there.
        logicUserList.addDataLogic(0, city)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)

        ' Qualification, Occupation and MaritalStatus follow the Residence pattern: slots 1 to 5,
        ' each bound to its own column, with nothing in slot 6.
        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Qualification
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, qualification)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)


        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Occupation
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, occupation)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)

        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.MaritalStatus
        eText = New Properties
        eText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.ScrollBar)
        logicUserList.addDataLogic(0, maritalStatus)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)

        ' From here on the controls are check and radio boxes, so the sets use CheckedProperty instead of
        ' TextProperty and ReadOnlyProperty. New instances keep the text-field sets unchanged for the
        ' controls already registered.
        eReadOnlyFalse = New Properties
        ' In slot 1 a box is unchecked and disabled. In slot 2 it is unchecked but enabled,
        ' matching the cleared and unlocked text fields.
        eReadOnlyFalse.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        eReadOnlyFalse.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        eReadOnlyTrue = New Properties
        eReadOnlyTrue.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        eReadOnlyTrue.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' Unlike the text version, this set touches neither the value nor ReadOnlyProperty. It only
        ' enables the control and sets the Window background.
        eTabStopFalse = New Properties
        eTabStopFalse.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        eTabStopFalse.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.Window)
        ' The Sex column is bound through the Man control alone, by its Checked state, in slots 4
        ' and 5.
        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Sex
        eText = New Properties
        eText.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        ' tStrip is replaced by a set that disables the box on the Window background. From here
        ' on, slot 6 locks these boxes, whereas text fields get the earlier tStrip, which unlocks
        ' them. The controls already registered keep the old instance.
        tStrip = New Properties
        tStrip.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        tStrip.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.Window)
        logicUserList.addDataLogic(0, Man)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)
        logicUserList.updateDataLogic(6, tStrip)
        ' Woman gets slots 1, 2, 3 and 6 but no slot 4 or 5, so only Man's Checked value reaches
        ' the Sex column. Woman is unchecked together with Man in slots 1 and 2 through the shared
        ' sets.
        logicUserList.addDataLogic(0, Woman)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(6, tStrip)

        ' Privacy, Mailing and PP each repeat the Man pattern with their own column. Each is
        ' unchecked and disabled in slot 1, and unchecked and enabled in slot 2. Slot 3 enables it
        ' and keeps its Checked state. Slots 4 and 5 carry its column, and slot 6 disables it.
        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Privacy
        eText = New Properties
        eText.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        logicUserList.addDataLogic(0, Privacy)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)
        logicUserList.updateDataLogic(6, tStrip)

        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.Mailing
        eText = New Properties
        eText.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        logicUserList.addDataLogic(0, Mailing)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)
        logicUserList.updateDataLogic(6, tStrip)

        currentPosition = SqlTBUserList.Table_UserList.ColumnsPosition.PP
        eText = New Properties
        eText.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, currentPosition, allUserString)
        sText = New Properties
        sText.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, currentPosition, allUserString)
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        logicUserList.addDataLogic(0, PP)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)
        logicUserList.updateDataLogic(6, tStrip)

        ' province and cap get only a slot 1 entry that empties their text. Enabled, ReadOnly and
        ' colour are not set for them in any slot, and no column is bound, so this table changes
        ' them only in slot 1.
        eReadOnlyFalse = New Properties
        eReadOnlyFalse.addSetProperty(Properties.ManProperties.TextProperty, "")
        logicUserList.addDataLogic(0, province)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.addDataLogic(0, cap)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)

        ' SearchUser reuses the variable names for plain sets that carry no column and no text. It
        ' is enabled only in slot 1 and disabled in slots 2 to 5. It keeps the
        ' GradientActiveCaption background in all of them. Slot 6 only turns its background red,
        ' without changing Enabled.
        eReadOnlyFalse = New Properties()
        eReadOnlyFalse.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        eReadOnlyFalse.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.GradientActiveCaption)
        eReadOnlyTrue = New Properties()
        eReadOnlyTrue.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        eReadOnlyTrue.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.GradientActiveCaption)
        eTabStopFalse = New Properties()
        eTabStopFalse.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        eTabStopFalse.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.GradientActiveCaption)
        eText = New Properties()
        eText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        eText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.GradientActiveCaption)
        sText = New Properties()
        sText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        sText.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.GradientActiveCaption)
        tStrip = New Properties()
        tStrip.addSetProperty(Properties.ManProperties.BackColorProperty, Color.Red)
        logicUserList.addDataLogic(0, SearchUser)
        logicUserList.updateDataLogic(1, eReadOnlyFalse)
        logicUserList.updateDataLogic(2, eReadOnlyTrue)
        logicUserList.updateDataLogic(3, eTabStopFalse)
        logicUserList.updateDataLogic(4, eText)
        logicUserList.updateDataLogic(5, sText)
        logicUserList.updateDataLogic(6, tStrip)

    End Sub

    ''' <summary>
    ''' Come logic_UserList per la scheda card: slot 1 inizio, 2 nuova, 3 modifica, 4 salva (Get
    ''' dei campi in allCardString), 5 vista (Set dei campi da allCardString).
    ''' </summary>
    Private Sub logic_CardList()
        ' As in logic_UserList, a fresh WorksProperty replaces whatever logicCardList held before.
        logicCardList = New WorksProperty
        logicCardList.addRangeState(AllFormState)
        logicCardList.addDefaultStripMenu(StripFormState, stipMenuCard)
        ' Il codice della card arriva dal lettore: il campo resta sempre in sola lettura.
        Dim eLock As Properties = New Properties
        eLock.addSetProperty(Properties.ManProperties.TextProperty, "")
        eLock.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        Dim eGet As Properties = New Properties
        eGet.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, SqlTBCardList.Table_CardList.ColumnsPosition.id, allCardString)
        Dim eSet As Properties = New Properties
        eSet.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, SqlTBCardList.Table_CardList.ColumnsPosition.id, allCardString)
        ' eLock fills both slot 1 and slot 2, so the code is emptied in both. IdCard has no slot 3
        ' entry, so in slot 3 it keeps its text and read-only state. No set here changes its
        ' Enabled property.
        logicCardList.addDataLogic(0, IdCard)
        logicCardList.updateDataLogic(1, eLock)
        logicCardList.updateDataLogic(2, eLock)
        logicCardList.updateDataLogic(4, eGet)
        logicCardList.updateDataLogic(5, eSet)

        ' These three shared sets are used by every remaining card control. eOff disables, eOn
        ' enables, and eClear enables and also empties the text.
        Dim eOff As Properties = New Properties
        eOff.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        Dim eOn As Properties = New Properties
        eOn.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        Dim eClear As Properties = New Properties
        eClear.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        eClear.addSetProperty(Properties.ManProperties.TextProperty, "")
        eGet = New Properties
        eGet.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, SqlTBCardList.Table_CardList.ColumnsPosition.WarningMessage, allCardString)
        eSet = New Properties
        eSet.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, SqlTBCardList.Table_CardList.ColumnsPosition.WarningMessage, allCardString)
        eSet.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        ' In slot 1 CardWMessageTxt is only disabled, so any earlier text stays visible until slot
        ' 2 clears it. In slot 5 the stored message is put back through SetP and the box is
        ' disabled again.
        logicCardList.addDataLogic(0, CardWMessageTxt)
        logicCardList.updateDataLogic(1, eOff)
        logicCardList.updateDataLogic(2, eClear)
        logicCardList.updateDataLogic(3, eOn)
        logicCardList.updateDataLogic(4, eGet)
        logicCardList.updateDataLogic(5, eSet)

        ' Le date: Value in allCardString al salvataggio e di ritorno nella vista.
        Dim picker() As DateTimePicker = {startValidCard, stopValidCard, dateWM}
        ' picker and column are parallel arrays read with the same index. startValidCard pairs
        ' with ValidStartTime, stopValidCard with ValidStopTime, and dateWM (i = 2) with
        ' EndDataWarning. The loop bound comes from picker, so column must keep at least as many
        ' entries in the same order, or column(i) throws.
        Dim column() As SqlTBCardList.Table_CardList.ColumnsPosition = {SqlTBCardList.Table_CardList.ColumnsPosition.ValidStartTime,
            SqlTBCardList.Table_CardList.ColumnsPosition.ValidStopTime, SqlTBCardList.Table_CardList.ColumnsPosition.EndDataWarning}
        For i As Integer = 0 To picker.Length - 1
            ' A fresh eGet and eSet are built per picker because each names a different column. No
            ' set here resets a picker's Value, so in slots 1 and 2 a picker is only disabled or
            ' enabled and keeps whatever date it already shows.
            eGet = New Properties
            eGet.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.GetP, column(i), allCardString)
            eSet = New Properties
            eSet.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.SetP, column(i), allCardString)
            eSet.addSetProperty(Properties.ManProperties.EnabledProperty, False)
            ' Slot 2 and slot 3 both use eOn, so in slot 3 the dates of an existing card can be
            ' changed just as in slot 2. Slot 5 locks them again after SetP.
            logicCardList.addDataLogic(0, picker(i))
            logicCardList.updateDataLogic(1, eOff)
            logicCardList.updateDataLogic(2, eOn)
            logicCardList.updateDataLogic(3, eOn)
            logicCardList.updateDataLogic(4, eGet)
            logicCardList.updateDataLogic(5, eSet)
        Next

        ' Calendari scelti: svuotati all'inizio e per una card nuova; i pulsanti solo in nuova e modifica.
        Dim eRows As Properties = New Properties
        eRows.addSetProperty(Properties.ManProperties.RowsClearProperty, True)
        ' SelectCalendar gets no slot 4 or 5 binding, so the chosen calendars are not moved
        ' through allCardString by this table. Slots 3 to 5 leave its rows untouched.
        logicCardList.addDataLogic(0, SelectCalendar)
        logicCardList.updateDataLogic(1, eRows)
        logicCardList.updateDataLogic(2, eRows)
        ' All three buttons share the eOff and eOn instances. Slots 4 and 5 disable them
        ' explicitly, so they do not stay enabled after leaving slot 2 or slot 3.
        For Each item As Object In New Object() {AddCalendar, RemoveCalendar, AddWizard}
            logicCardList.addDataLogic(0, item)
            logicCardList.updateDataLogic(1, eOff)
            logicCardList.updateDataLogic(2, eOn)
            logicCardList.updateDataLogic(3, eOn)
            logicCardList.updateDataLogic(4, eOff)
            logicCardList.updateDataLogic(5, eOff)
        Next
    End Sub

#End Region

End Class
