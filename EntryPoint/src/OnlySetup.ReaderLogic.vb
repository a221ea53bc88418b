' Sets up the Reader tab of a setup form by listing, control by control, which property values
' each control takes in each of seven states of logisticsTabReader. The states are added first.
' Each control is then added with addDataLogic in state 0 and given per-state Properties through
' updateDataLogic; two checkboxes also get Events. The six data fields each bind one numbered slot
' of storeReaderData, with a GetP entry in state 5 and a SetP entry in state 6; three of them also
' get a SetP entry in state 3.
Partial Public Class OnlySetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the form can handle its events; it is registered below with the same
    ''' state pattern as the text fields, bound to slot 3.
    ''' </summary>
    Protected WithEvents ComboServiceReader As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Builds the whole state table in one pass. Before a section changes a Properties variable, it
    ''' reassigns that variable with New, so objects already passed for an earlier control are not
    ''' changed. A variable that is not reassigned is reused as it is: initReaderNewEnable from the
    ''' ReaderEdit section serves every later control in state 1.
    ''' </summary>
    Private Sub initLogisticsObjectTabReader()
        '*** Sorgenti dati Reader ***********************************************
        With logisticsTabReader
            ' Seven states, numbered 0 to 6; every addDataLogic call passes 0, and the
            ' updateDataLogic calls use 1 to 6.
            .addState(0)
            .addState(1)
            .addState(2)
            .addState(3)
            .addState(4)
            .addState(5)
            .addState(6)
        End With

        '------------------------------------------------------------------------
        Dim initReaderNewEnable As New GraficLogic.Properties
        initReaderNewEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        ' Despite the Visible in its name, this sets Enabled; every ...Visible variable in this
        ' method does the same.
        Dim initReaderNewVisible As New GraficLogic.Properties
        initReaderNewVisible.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        Dim initReaderEditEnable As New GraficLogic.Properties
        initReaderEditEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, False)

        Dim initReaderEditVisible As New GraficLogic.Properties
        initReaderEditVisible.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, False)

        Dim initReaderRemEnable As New GraficLogic.Properties

        Dim initReaderTrashEnable As New GraficLogic.Properties
        initReaderTrashEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, False)

        With logisticsTabReader
            ' ReaderNew is enabled in states 1 and 2 and disabled in 3, 4 and 6; it has no state 5
            ' entry.
            .addDataLogic(0, ReaderNew, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initReaderNewVisible)
            .updateDataLogic(3, initReaderEditEnable)
            .updateDataLogic(4, initReaderEditVisible)
            .updateDataLogic(6, initReaderTrashEnable)
        End With
        '------------------------------------------------------------------------'
        initReaderNewEnable = New GraficLogic.Properties
        initReaderNewEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, False)

        initReaderNewVisible = New GraficLogic.Properties
        initReaderNewVisible.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, False)

        initReaderTrashEnable = New GraficLogic.Properties
        initReaderTrashEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        With logisticsTabReader
            ' ReaderEdit still gets the state 3 and 4 objects built for ReaderNew, both Enabled
            ' False, so it is enabled only in state 6.
            .addDataLogic(0, ReaderEdit, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initReaderNewVisible)
            .updateDataLogic(3, initReaderEditEnable)
            .updateDataLogic(4, initReaderEditVisible)
            .updateDataLogic(6, initReaderTrashEnable)
            ' ReaderRemove gets no addDataLogic or updateDataLogic of its own in this method. Its
            ' only tie is this call with ReaderEdit, made after all of ReaderEdit's states are
            ' set.
            .sameDataLogic(0, ReaderEdit, ReaderRemove) ' ALTERNATIVE VIEW SETUP TOOL BAR
        End With
        '------------------------------------------------------------------------'
        initReaderRemEnable = New GraficLogic.Properties
        initReaderRemEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        initReaderEditVisible = New GraficLogic.Properties
        initReaderEditVisible.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        With logisticsTabReader
            ' ReaderSave is disabled in states 1 and 2 and enabled in 3 and 4; it has no entries
            ' for states 5 and 6.
            .addDataLogic(0, ReaderSave, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initReaderNewVisible)
            .updateDataLogic(3, initReaderRemEnable)
            .updateDataLogic(4, initReaderEditVisible)
        End With
        '------------------------------------------------------------------------'
        initReaderRemEnable = New GraficLogic.Properties
        ' Rebuilt with the same Enabled True content, so ReaderTrash gets its own object rather
        ' than ReaderSave's.
        initReaderRemEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        initReaderTrashEnable = New GraficLogic.Properties
        initReaderTrashEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        With logisticsTabReader
            ' ReaderTrash matches ReaderSave in states 1 to 4 and is also enabled in state 6.
            .addDataLogic(0, ReaderTrash, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initReaderNewVisible)
            .updateDataLogic(3, initReaderRemEnable)
            .updateDataLogic(4, initReaderEditVisible)
            .updateDataLogic(6, initReaderTrashEnable)
        End With
        '------------------------------------------------------------------------'
        initReaderNewVisible = New GraficLogic.Properties
        ' From here the data fields are disabled in state 2 and have their Text set to an empty
        ' string.
        initReaderNewVisible.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, False)
        initReaderNewVisible.addSetProperty(GraficLogic.Properties.ManProperties.TextProperty, "")

        initReaderEditEnable = New GraficLogic.Properties
        ' For Name, Description and the service combo, state 3 enables the control and empties it.
        ' The Id and row fields below differ: in state 3 they are filled from storeReaderData.
        initReaderEditEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)
        initReaderEditEnable.addSetProperty(GraficLogic.Properties.ManProperties.TextProperty, "")

        Dim readerGetData As New GraficLogic.Properties
        ' Slot 1 of storeReaderData belongs to NameReaderTxt. Each data field uses its own slot,
        ' in this order: 1 Name, 2 Description, 3 service combo, 4 Id, 5 Row 1, 6 Row 2. Each
        ' number appears for one control only.
        readerGetData.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, 1, storeReaderData)

        Dim readerSetData As New GraficLogic.Properties
        ' SetP counterpart of the GetP entry above, on the same slot; state 5 gets the GetP entry
        ' and state 6 the SetP entry.
        readerSetData.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, 1, storeReaderData)

        initReaderEditVisible = New GraficLogic.Properties
        ' Rebuilt with Enabled True, the same content as ReaderSave's state 4 object, so every
        ' data field is enabled in state 4.
        initReaderEditVisible.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        With logisticsTabReader
            ' NameReaderTxt by state: 1 disabled; 2 disabled and emptied; 3 enabled and emptied; 4
            ' enabled; 5 GetP on slot 1; 6 SetP on slot 1.
            .addDataLogic(0, NameReaderTxt, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initReaderNewVisible)
            .updateDataLogic(3, initReaderEditEnable)
            .updateDataLogic(4, initReaderEditVisible)
            .updateDataLogic(5, readerGetData)
            .updateDataLogic(6, readerSetData)
        End With
        '------------------------------------------------------------------------'
        readerGetData = New GraficLogic.Properties
        ' New objects for slot 2, because the slot 1 objects were already passed for
        ' NameReaderTxt.
        readerGetData.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, 2, storeReaderData)

        readerSetData = New GraficLogic.Properties
        readerSetData.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, 2, storeReaderData)

        With logisticsTabReader
            .addDataLogic(0, DescReaderTxt, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initReaderNewVisible)
            .updateDataLogic(3, initReaderEditEnable)
            .updateDataLogic(4, initReaderEditVisible)
            .updateDataLogic(5, readerGetData)
            .updateDataLogic(6, readerSetData)
        End With
        '------------------------------------------------------------------------'
        readerGetData = New GraficLogic.Properties
        ' The service combo is bound through SelectedIndex, not Text, so the value read and written
        ' is the selected index.
        readerGetData.addProperty(GraficLogic.Properties.ManProperties.SelectedIndexProperty, GraficLogic.Properties.GetSet.GetP, 3, storeReaderData)

        readerSetData = New GraficLogic.Properties
        readerSetData.addProperty(GraficLogic.Properties.ManProperties.SelectedIndexProperty, GraficLogic.Properties.GetSet.SetP, 3, storeReaderData)

        With logisticsTabReader
            ' Same state pattern as NameReaderTxt, with the combo's selection held in slot 3.
            .addDataLogic(0, ComboServiceReader, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initReaderNewVisible)
            .updateDataLogic(3, initReaderEditEnable)
            .updateDataLogic(4, initReaderEditVisible)
            .updateDataLogic(5, readerGetData)
            .updateDataLogic(6, readerSetData)
        End With
        '------------------------------------------------------------------------'
        initReaderEditEnable = New GraficLogic.Properties
        initReaderEditEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)
        ' Unlike the earlier fields, state 3 here also writes slot 4 into the Text. Example:
        ' NameReaderTxt ends state 3 with empty Text, while IdReaderTxt ends state 3 with the Text
        ' from slot 4.
        initReaderEditEnable.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, 4, storeReaderData)

        readerGetData = New GraficLogic.Properties
        readerGetData.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, 4, storeReaderData)

        readerSetData = New GraficLogic.Properties
        readerSetData.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, 4, storeReaderData)

        With logisticsTabReader
            ' IdReaderTxt matches NameReaderTxt in states 1, 2, 4, 5 and 6; in state 3 it is
            ' enabled and loaded from slot 4.
            .addDataLogic(0, IdReaderTxt, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initReaderNewVisible)
            .updateDataLogic(3, initReaderEditEnable)
            .updateDataLogic(4, initReaderEditVisible)
            .updateDataLogic(5, readerGetData)
            .updateDataLogic(6, readerSetData)
        End With
        '------------------------------------------------------------------------'
        initReaderNewVisible = New GraficLogic.Properties
        ' Rebuilt with the same Enabled False and empty Text as before; TxtRow1 and TxtRow2 both
        ' take this new object for state 2.
        initReaderNewVisible.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, False)
        initReaderNewVisible.addSetProperty(GraficLogic.Properties.ManProperties.TextProperty, "")

        initReaderEditEnable = New GraficLogic.Properties
        initReaderEditEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)
        ' State 3 for TxtRow1 is enabled and loaded from slot 5, following the IdReaderTxt
        ' pattern.
        initReaderEditEnable.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, 5, storeReaderData)

        readerGetData = New GraficLogic.Properties
        readerGetData.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, 5, storeReaderData)

        readerSetData = New GraficLogic.Properties
        readerSetData.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, 5, storeReaderData)

        With logisticsTabReader
            .addDataLogic(0, TxtRow1, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initReaderNewVisible)
            .updateDataLogic(3, initReaderEditEnable)
            .updateDataLogic(4, initReaderEditVisible)
            .updateDataLogic(5, readerGetData)
            .updateDataLogic(6, readerSetData)
        End With
        '------------------------------------------------------------------------'
        initReaderEditEnable = New GraficLogic.Properties
        initReaderEditEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)
        ' State 3 for TxtRow2 is enabled and loaded from slot 6.
        initReaderEditEnable.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, 6, storeReaderData)

        readerGetData = New GraficLogic.Properties
        readerGetData.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, 6, storeReaderData)

        readerSetData = New GraficLogic.Properties
        readerSetData.addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, 6, storeReaderData)

        With logisticsTabReader
            .addDataLogic(0, TxtRow2, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initReaderNewVisible)
            .updateDataLogic(3, initReaderEditEnable)
            .updateDataLogic(4, initReaderEditVisible)
            .updateDataLogic(5, readerGetData)
            .updateDataLogic(6, readerSetData)
        End With

        Dim EditDisplayTxtCheckChanged As New GraficLogic.Events
        ' The same EditDisplayTxtCheckedChanged handler goes into an AddEvent entry here and a
        ' RemEvent entry below. States 3 and 4 take the AddEvent entry, and state 2 takes the
        ' RemEvent entry.
        EditDisplayTxtCheckChanged.addEvent(GraficLogic.Events.ManEvents.CheckedChanged, GraficLogic.Events.AddRemHandler.AddEvent, EditDisplayTxtCheckedChanged)

        Dim EditDisplayTxtCheckRemove As New GraficLogic.Events
        EditDisplayTxtCheckRemove.addEvent(GraficLogic.Events.ManEvents.CheckedChanged, GraficLogic.Events.AddRemHandler.RemEvent, EditDisplayTxtCheckedChanged)

        Dim initEditDisplayTxtEnable As New GraficLogic.Properties
        initEditDisplayTxtEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, False)

        Dim initEditDisplayTxtReaderCheck As New GraficLogic.Properties
        initEditDisplayTxtReaderCheck.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)
        ' In state 3 the box is enabled and checked. State 4 below clears the check, and state 6
        ' sets it again.
        initEditDisplayTxtReaderCheck.addSetProperty(GraficLogic.Properties.ManProperties.CheckedProperty, True)

        Dim initEditDisplayTxtSaveCheck As New GraficLogic.Properties
        initEditDisplayTxtSaveCheck.addSetProperty(GraficLogic.Properties.ManProperties.CheckedProperty, False)
        initEditDisplayTxtSaveCheck.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        Dim initEditDisplayTxtTrashCheck As New GraficLogic.Properties
        initEditDisplayTxtTrashCheck.addSetProperty(GraficLogic.Properties.ManProperties.CheckedProperty, True)

        With logisticsTabReader
            .addDataLogic(0, EditDisplayTxt, 0, True)
            ' State 1 reuses initReaderNewEnable, so this checkbox is disabled in state 1 like the
            ' data fields.
            .updateDataLogic(1, initReaderNewEnable)
            ' State 2 pairs disabling the box with the RemEvent entry; states 3 and 4 pair their
            ' settings with the AddEvent entry.
            .updateDataLogic(2, initEditDisplayTxtEnable, EditDisplayTxtCheckRemove)
            .updateDataLogic(3, initEditDisplayTxtReaderCheck, EditDisplayTxtCheckChanged)
            .updateDataLogic(4, initEditDisplayTxtSaveCheck, EditDisplayTxtCheckChanged)
            ' There is no state 5 entry, and state 6 sets only Checked, with no Enabled entry.
            .updateDataLogic(6, initEditDisplayTxtTrashCheck)
        End With

        '-----------------------------------------------------------------------------------'
        '--------------------------------------------------------------------'
        Dim ViewDisplayTxtCheckChanged As New GraficLogic.Events
        ' ViewDisplayTxt is wired like EditDisplayTxt, using its own handler,
        ' ViewDisplayTxtCheckedChanged.
        ViewDisplayTxtCheckChanged.addEvent(GraficLogic.Events.ManEvents.CheckedChanged, GraficLogic.Events.AddRemHandler.AddEvent, ViewDisplayTxtCheckedChanged)

        Dim ViewDisplayTxtCheckRemove As New GraficLogic.Events
        ViewDisplayTxtCheckRemove.addEvent(GraficLogic.Events.ManEvents.CheckedChanged, GraficLogic.Events.AddRemHandler.RemEvent, ViewDisplayTxtCheckedChanged)

        Dim initViewDisplayTxtEnable As New GraficLogic.Properties
        initViewDisplayTxtEnable.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, False)

        Dim initViewDisplayTxtReaderCheck As New GraficLogic.Properties
        ' Unlike EditDisplayTxt, state 3 here sets only Enabled and does not touch Checked.
        initViewDisplayTxtReaderCheck.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        Dim initViewDisplayTxtSaveCheck As New GraficLogic.Properties
        ' State 4 checks this box while EditDisplayTxt's state 4 unchecks it. In state 3 only
        ' EditDisplayTxt is set checked, and state 6 checks both.
        initViewDisplayTxtSaveCheck.addSetProperty(GraficLogic.Properties.ManProperties.CheckedProperty, True)
        initViewDisplayTxtSaveCheck.addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, True)

        Dim initViewDisplayTxtTrashCheck As New GraficLogic.Properties
        initViewDisplayTxtTrashCheck.addSetProperty(GraficLogic.Properties.ManProperties.CheckedProperty, True)

        With logisticsTabReader
            .addDataLogic(0, ViewDisplayTxt, 0, True)
            .updateDataLogic(1, initReaderNewEnable)
            .updateDataLogic(2, initViewDisplayTxtEnable, ViewDisplayTxtCheckRemove)
            .updateDataLogic(3, initViewDisplayTxtReaderCheck, ViewDisplayTxtCheckChanged)
            .updateDataLogic(4, initViewDisplayTxtSaveCheck, ViewDisplayTxtCheckChanged)
            ' State 6 checks the box, as it does for EditDisplayTxt; there is no state 5 entry.
            .updateDataLogic(6, initViewDisplayTxtTrashCheck)
        End With
    End Sub

End Class
