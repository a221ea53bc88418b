' Builds the state table for the calendar panel of the setup form: one WorksProperty object holds,
' for each control, a Properties bundle per numbered state. Each control is registered with
' addDataLogic and then given updateDataLogic calls for states 2 to 6; those calls name no
' control, so they follow their control's registration. States 2, 3 and 4 set fixed Enabled, Text,
' Checked, BackColor or row-clear values. States 5 and 6 pair a control's Text or Checked value
' with one calendarSupport slot through GetP and SetP. Several Properties objects are passed to
' more than one control, so the order in which the variables are renewed decides what each control
' receives.
Imports GraficLogic

Partial Public Class OnlySetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the table from scratch each time it runs, and the ReDim drops any values
    ''' calendarSupport held because it has no Preserve. The array gets indexes 0 to 8. The fields
    ''' below use slots 1 (description), 2 (EnDis), 3 to 6 (Start, End, Out1, Out2), 7 (Credit) and
    ''' 8 (overbooking), so a new bound field needs a larger bound in the ReDim.
    ''' </summary>
    Private Sub initLogisticsObjectCalendar()
        ' ?????????????? gestione oggetti pannello 
        ' Imposto il nuove tipo di stato oggetto che parte dallo stato numero (2)
        ReDim calendarSupport(8)
        ' A new WorksProperty replaces any earlier table, so settings from a previous call do not
        ' carry over.
        logisticsTabCalendar = New WorksProperty()
        ' The states added are 0 and 2 to 6, with no state 1. Every updateDataLogic call below
        ' uses only states 2 to 6.
        logisticsTabCalendar.addState(0)
        logisticsTabCalendar.addState(2)
        logisticsTabCalendar.addState(3)
        logisticsTabCalendar.addState(4)
        logisticsTabCalendar.addState(5)
        logisticsTabCalendar.addState(6)
        ' The first set is for ClassListNew: enabled in state 2 and disabled in states 3, 4 and 6.
        ' operatEnable is created empty here and is first filled for the description field.
        Dim readEnable As New Properties
        readEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        Dim writeEnable As New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        Dim executeEnable As New Properties
        executeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        Dim operatEnable As New Properties
        Dim historicEnable As New Properties
        historicEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        ' Every control is registered with the same arguments 0, 0 and True. Only the control
        ' changes, and the updateDataLogic calls that follow apply to it, so a new field must keep
        ' this register-then-update order.
        logisticsTabCalendar.addDataLogic(0, ClassListNew, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
        ' Edit reverses the New pattern: it is disabled in states 2, 3 and 4 and enabled in state
        ' 6.
        readEnable = New Properties
        readEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        writeEnable = New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        executeEnable = New Properties
        executeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        historicEnable = New Properties
        historicEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        logisticsTabCalendar.addDataLogic(0, ClassListEdit, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
        ' Comes after all of Edit's updates, so ClassListRemove is paired with ClassListEdit once
        ' Edit's settings for states 2, 3, 4 and 6 are in place.
        logisticsTabCalendar.sameDataLogic(0, ClassListEdit, ClassListRemove)
        ' readEnable and historicEnable are not renewed, so Save reuses Edit's state 2 setting
        ' (EnabledProperty False). Save gets updates for states 2 to 4 only.
        writeEnable = New Properties
        ' With the reused readEnable, Save is disabled in state 2 and enabled in states 3 and 4.
        ' Nothing is set for it in states 5 or 6.
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        executeEnable = New Properties
        executeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        logisticsTabCalendar.addDataLogic(0, ClassListSave, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        readEnable = New Properties
        readEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        writeEnable = New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        executeEnable = New Properties
        executeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        historicEnable = New Properties
        historicEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' Trash is disabled only in state 2 and enabled in states 3, 4 and 6.
        logisticsTabCalendar.addDataLogic(0, ClassListTrash, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
        readEnable = New Properties
        readEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        ' The time-range rows are cleared in states 2 and 3 only.
        readEnable.addSetProperty(Properties.ManProperties.RowsClearProperty, "")
        writeEnable = New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        writeEnable.addSetProperty(Properties.ManProperties.RowsClearProperty, "")
        executeEnable = New Properties
        executeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' RTimeAss is disabled in state 2, enabled in states 3 and 4, and has its rows emptied in
        ' states 2 and 3. State 4 enables it without clearing, so rows entered in state 3 are
        ' kept.
        logisticsTabCalendar.addDataLogic(0, RTimeAss, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        readEnable = New Properties
        readEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        ' The description text is blanked in state 2.
        readEnable.addSetProperty(Properties.ManProperties.TextProperty, "")
        writeEnable = New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' State 3 fills the description with the placeholder "Nome calendario" and sets the Window
        ' back colour. State 4 only enables the field and leaves its text unchanged.
        writeEnable.addSetProperty(Properties.ManProperties.TextProperty, "Nome calendario")
        writeEnable.addSetProperty(Properties.ManProperties.BackColorProperty, SystemColors.Window)
        executeEnable = New Properties
        executeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        operatEnable = New Properties
        ' The description Text is tied to calendarSupport slot 1, with GetP in state 5 and SetP in
        ' state 6.
        operatEnable.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, 1, calendarSupport)
        historicEnable = New Properties
        historicEnable.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, 1, calendarSupport)
        logisticsTabCalendar.addDataLogic(0, ClassListDesc, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(5, operatEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
        ' readEnable and executeEnable are not renewed here, so Credit and overbooking reuse the
        ' description block's objects. In state 2 they get EnabledProperty False and an empty
        ' TextProperty.
        writeEnable = New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' Credit starts at "0" in state 3, and its Text is tied to slot 7 in states 5 and 6.
        writeEnable.addSetProperty(Properties.ManProperties.TextProperty, "0")
        operatEnable = New Properties
        operatEnable.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, 7, calendarSupport)
        historicEnable = New Properties
        historicEnable.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, 7, calendarSupport)
        logisticsTabCalendar.addDataLogic(0, ClassListCredit, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(5, operatEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
        writeEnable = New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' Overbooking starts at "20" in state 3, and its Text is tied to slot 8. Its state 2 and
        ' state 4 objects are still the description's, so it is also blanked and disabled in state
        ' 2.
        writeEnable.addSetProperty(Properties.ManProperties.TextProperty, "20")
        operatEnable = New Properties
        operatEnable.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, 8, calendarSupport)
        historicEnable = New Properties
        historicEnable.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, 8, calendarSupport)
        logisticsTabCalendar.addDataLogic(0, overbookingText, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(5, operatEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
        readEnable = New Properties
        readEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        writeEnable = New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        executeEnable = New Properties
        executeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' ART gets the plain pattern: disabled in state 2 and enabled in states 3 and 4, with
        ' nothing for states 5 or 6. ClassListRRT is then paired with it through sameDataLogic, in
        ' the same order used for Edit and Remove.
        logisticsTabCalendar.addDataLogic(0, ClassListART, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.sameDataLogic(0, ClassListART, ClassListRRT)
        readEnable = New Properties
        readEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        writeEnable = New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        executeEnable = New Properties
        executeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        executeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' ServiceList gets the same enable pattern as ART and is bound to no calendarSupport slot.
        logisticsTabCalendar.addDataLogic(0, ServiceList, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        readEnable = New Properties
        readEnable.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        ' CheckedProperty is a flag here: False in state 2 and True in state 3.
        readEnable.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        writeEnable = New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        writeEnable.addSetProperty(Properties.ManProperties.CheckedProperty, True)
        executeEnable = New Properties
        executeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        operatEnable = New Properties
        operatEnable.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 2, calendarSupport)
        historicEnable = New Properties
        historicEnable.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 2, calendarSupport)
        ' EnDis is unchecked and disabled in state 2, checked and enabled in state 3, enabled in
        ' state 4, and its Checked value is tied to slot 2.
        logisticsTabCalendar.addDataLogic(0, ClassListEnDis, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(5, operatEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
        ' From here readEnable and executeEnable stay the EnDis objects. This writeEnable
        ' (CheckedProperty False) is passed for Start, End, Out1 and Out2 alike; only the state 5 and 6
        ' slot changes per field.
        writeEnable = New Properties
        writeEnable.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        writeEnable.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        operatEnable = New Properties
        operatEnable.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 3, calendarSupport)
        historicEnable = New Properties
        historicEnable.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 3, calendarSupport)
        ' Start, End, Out1 and Out2 receive the same objects for states 2 to 4. Only the slot
        ' changes: 3 for Start, 4 for End, 5 for Out1 and 6 for Out2. For example, in state 3
        ' EnDis becomes checked while all four of these are unchecked.
        logisticsTabCalendar.addDataLogic(0, ClassListStart, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(5, operatEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
        operatEnable = New Properties
        operatEnable.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 4, calendarSupport)
        historicEnable = New Properties
        historicEnable.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 4, calendarSupport)
        ' End is bound to slot 4. Its state 3 object is the one Start uses, so End also starts
        ' unchecked and enabled.
        logisticsTabCalendar.addDataLogic(0, ClassListEnd, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(5, operatEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
        operatEnable = New Properties
        operatEnable.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 5, calendarSupport)
        historicEnable = New Properties
        historicEnable.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 5, calendarSupport)
        ' Out1 is bound to slot 5 with the same state 2 to 4 objects.
        logisticsTabCalendar.addDataLogic(0, ClassListOut1, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(5, operatEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
        operatEnable = New Properties
        operatEnable.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 6, calendarSupport)
        historicEnable = New Properties
        historicEnable.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 6, calendarSupport)
        ' Out2 uses slot 6, the last checkbox slot. Traced through state 3, the panel then shows
        ' "Nome calendario", Credit "0", overbooking "20", EnDis checked, these four unchecked and
        ' the RTimeAss rows cleared.
        logisticsTabCalendar.addDataLogic(0, ClassListOut2, 0, True)
        logisticsTabCalendar.updateDataLogic(2, readEnable)
        logisticsTabCalendar.updateDataLogic(3, writeEnable)
        logisticsTabCalendar.updateDataLogic(4, executeEnable)
        logisticsTabCalendar.updateDataLogic(5, operatEnable)
        logisticsTabCalendar.updateDataLogic(6, historicEnable)
    End Sub

End Class
