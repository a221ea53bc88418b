Imports APIInterface = EntryPoint.HidApi

Imports ObjectGraphic
Imports GraficLogic
Imports GlobalEvents
Imports ManagementDbFile
Imports H680Protocol
Imports DataUtility


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OnlySetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays Nothing until assigned, so any code that disposes it must check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The values follow declaration order from 0, so StartState is 0 and is the starting value of
    ''' every FormsState field here (rangeTimeStatus, statusClassList, statusReader,
    ''' statusTabServices) until code sets it. Reordering the members changes that default and the
    ''' meaning of any stored number.
    ''' </summary>
    Private Enum FormsState
        StartState
        NewState
        EditState
        ViewState
    End Enum

    ''' <summary>
    ''' NoEvents is 0, so statusDataRangeTime, statusDataCalendar, statusDataReader,
    ''' statusDataServices and statusDataPlant all start as NoEvents. Inserting a member before it
    ''' would change that starting state.
    ''' </summary>
    Private Enum BgEvents
        NoEvents
        UpdateData
        ReloadData
        LoadAllData
    End Enum

    ''' <summary>
    ''' The Envelope is passed ByRef, so a target may replace the caller's reference, not only
    ''' change the object. Methods bound to it must declare the parameter ByRef Envelope to match.
    ''' </summary>
    Private Delegate Sub ChangeData(ByRef message As Envelope)

    ''' <summary>
    ''' Every control below is declared WithEvents so that handler methods can attach to it with a
    ''' Handles clause. Renaming a control means renaming every Handles clause that names it, or the
    ''' project no longer builds.
    ''' </summary>
    Friend WithEvents stripMenuDOwn As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Friend makes every control below reachable from any code in the same assembly. A
    ''' ToolStripStatusLabel is a ToolStripItem, not a Control, so it can only be shown through a
    ''' ToolStrip's Items, not through a Controls collection.
    ''' </summary>
    Friend WithEvents messageTextStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A TabPage is shown only while it is in a TabControl's TabPages, and Tab_Main is the only
    ''' TabControl declared in this class.
    ''' </summary>
    Friend WithEvents Tab_Plant As System.Windows.Forms.TabPage
    Friend WithEvents plantKeyText As System.Windows.Forms.TextBox
    Friend WithEvents Tab_Outs As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The TextBox type does not limit input to digits, so timing values arrive as free text and
    ''' must be parsed before use.
    ''' </summary>
    Friend WithEvents timingOut2 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while no mode is chosen, so readers of the
    ''' mode must handle that case.
    ''' </summary>
    Friend WithEvents comboModeOut2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents timingOut1 As System.Windows.Forms.TextBox
    Friend WithEvents labelTimingOut1 As System.Windows.Forms.Label
    Friend WithEvents comboModeOut1 As System.Windows.Forms.ComboBox
    Friend WithEvents Tab_Message As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents MessageCheckClock As System.Windows.Forms.CheckBox
    Friend WithEvents MessageCheckDate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents MessageCheckCommand2 As System.Windows.Forms.CheckBox
    Friend WithEvents messageTextMsg_command_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents MessageCheckWait As System.Windows.Forms.CheckBox
    Friend WithEvents messageTextMsg_Standby_down As System.Windows.Forms.TextBox
    Friend WithEvents messageTextMsg_Standby_up As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MessageCheckInput1 As System.Windows.Forms.CheckBox
    Friend WithEvents messageTextMsg_input_1_off As System.Windows.Forms.TextBox
    Friend WithEvents messageTextMsg_input_1_on As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents MessageCheckInput2 As System.Windows.Forms.CheckBox
    Friend WithEvents messageTextMsg_input_2_off As System.Windows.Forms.TextBox
    Friend WithEvents messageTextMsg_input_2_on As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MessageCheckOutput2 As System.Windows.Forms.CheckBox
    Friend WithEvents messageTextMsg_out_2_off As System.Windows.Forms.TextBox
    Friend WithEvents messageTextMsg_out_2_on As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents MessageCheckCommand1 As System.Windows.Forms.CheckBox
    Friend WithEvents messageTextMsg_command_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents MessageCheckOutput1 As System.Windows.Forms.CheckBox
    Friend WithEvents messageTextMsg_out_1_off As System.Windows.Forms.TextBox
    Friend WithEvents messageTextMsg_out_1_on As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Tab_RangeTime As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Assigning a new TabControl to this WithEvents field moves every Handles-clause handler from
    ''' the old instance to the new one. The old instance loses those handlers.
    ''' </summary>
    Friend WithEvents Tab_Main As System.Windows.Forms.TabControl
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents TabReader As System.Windows.Forms.TabPage
    Friend WithEvents GestioneServizi As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NameReaderTxt As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedIndex is -1 when no reader is selected, and clearing Items drops the selection.
    ''' </summary>
    Friend WithEvents ReaderListBox As System.Windows.Forms.ListBox
    Friend WithEvents DescReaderTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents labelTimingOut2 As System.Windows.Forms.Label
    Friend WithEvents PreviousButtonTabFO As System.Windows.Forms.Button
    Friend WithEvents NextButtonTabFO As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so reading hours and minutes from these boxes into integer
    ''' fields needs an explicit conversion.
    ''' </summary>
    Friend WithEvents EndM1TabFO As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Setting Value outside Minimum..Maximum throws ArgumentOutOfRangeException instead of
    ''' clamping. For example, loading a stored hour of 25 into a box whose Maximum were 23 would
    ''' fail.
    ''' </summary>
    Friend WithEvents EndH1TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents StartM1TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartH1TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' The time slot on these boxes takes the same conversion and range rules as the set above.
    ''' </summary>
    Friend WithEvents EndM0TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents EndH0TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents StartM0TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartH0TabFO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' Together with the six day boxes that follow, this gives one CheckBox per weekday (Mon to
    ''' Sun, seven in all). Each is independent, so any mix of days can be checked, including none.
    ''' </summary>
    Friend WithEvents SunTabFO As System.Windows.Forms.CheckBox
    Friend WithEvents SatTabFO As System.Windows.Forms.CheckBox
    Friend WithEvents FriTabFO As System.Windows.Forms.CheckBox
    Friend WithEvents ThuTabFO As System.Windows.Forms.CheckBox
    Friend WithEvents WedTabFO As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These two day boxes end in the digit 0 while the other day boxes end in the letter O. Any
    ''' code that refers to them must use these exact spellings.
    ''' </summary>
    Friend WithEvents TueTabF0 As System.Windows.Forms.CheckBox
    Friend WithEvents MonTabF0 As System.Windows.Forms.CheckBox
    Friend WithEvents DescTabFO As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' FasceOrarieDataGridView and ClassListDV are ObjectGraphic.ManagementDataGridView, not the
    ''' plain DataGridView. Only members of that type can be relied on here.
    ''' </summary>
    Friend WithEvents FasceOrarieDataGridView As ObjectGraphic.ManagementDataGridView
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons uncheck each other only when they share a parent container. With AutoCheck, one
    ''' click raises CheckedChanged on both the button being checked and the one being cleared.
    ''' </summary>
    Friend WithEvents SelDisTb0 As System.Windows.Forms.RadioButton
    Friend WithEvents SelPariTb0 As System.Windows.Forms.RadioButton
    Friend WithEvents SelAllTb0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupRadio As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Free text, so a credit value has to be parsed before any numeric use.
    ''' </summary>
    Friend WithEvents ClassListCredit As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents ClassListOut1 As System.Windows.Forms.CheckBox
    Friend WithEvents ClassListOut2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents ClassListStart As System.Windows.Forms.CheckBox
    Friend WithEvents ClassListEnd As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ClassListEnDis As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents GReaderList As System.Windows.Forms.GroupBox
    Friend WithEvents ClassListART As System.Windows.Forms.Button
    ''' <summary>
    ''' A FasciaOrariaOnlyReadSelect from ObjectGraphic, not a standard Windows Forms control.
    ''' </summary>
    Friend WithEvents RTimeSelect As ObjectGraphic.FasciaOrariaOnlyReadSelect
    Friend WithEvents ClassListRRT As System.Windows.Forms.Button
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents ClassListDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each output has four timing boxes (timing, timingS, preTiming, preTimingS). Each holds only
    ''' text, so they do not check each other's values.
    ''' </summary>
    Friend WithEvents preTimingS_Out2 As System.Windows.Forms.TextBox
    Friend WithEvents preTimingOut2 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents timingS_Out2 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents preTimingS_Out1 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents timingS_Out1 As System.Windows.Forms.TextBox
    Friend WithEvents preTimingOut1 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    ''' <summary>
    ''' The New, Edit, Remove, Save and Trash buttons for the text-message tab. The same five-button
    ''' set is repeated below for class list, range time, reader and services.
    ''' </summary>
    Friend WithEvents TabTxMsgTrash As System.Windows.Forms.Button
    Friend WithEvents TabTxMsgSave As System.Windows.Forms.Button
    Friend WithEvents TabTxMsgRemove As System.Windows.Forms.Button
    Friend WithEvents TabTxMsgEdit As System.Windows.Forms.Button
    Friend WithEvents TabTxMsgNew As System.Windows.Forms.Button
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents OutsSave As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents PlantClose As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents PlantSave As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents ClassListTrash As System.Windows.Forms.Button
    Friend WithEvents ClassListSave As System.Windows.Forms.Button
    Friend WithEvents ClassListRemove As System.Windows.Forms.Button
    Friend WithEvents ClassListEdit As System.Windows.Forms.Button
    Friend WithEvents ClassListNew As System.Windows.Forms.Button
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents RTimeClose As System.Windows.Forms.Button
    Friend WithEvents RTimeTrash As System.Windows.Forms.Button
    Friend WithEvents RTimeSave As System.Windows.Forms.Button
    Friend WithEvents RTimeRemove As System.Windows.Forms.Button
    Friend WithEvents RTimeEdit As System.Windows.Forms.Button
    Friend WithEvents RTimeNew As System.Windows.Forms.Button
    Friend WithEvents GroupReader As System.Windows.Forms.GroupBox
    Friend WithEvents ReaderPrint As System.Windows.Forms.Button
    Friend WithEvents ReaderClose As System.Windows.Forms.Button
    Friend WithEvents ReaderTrash As System.Windows.Forms.Button
    Friend WithEvents ReaderSave As System.Windows.Forms.Button
    Friend WithEvents ReaderRemove As System.Windows.Forms.Button
    Friend WithEvents ReaderEdit As System.Windows.Forms.Button
    Friend WithEvents ReaderNew As System.Windows.Forms.Button
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents TextMsgService As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents TextMsgWaitService As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' OutsLstRdr and TabTxLstRdr are two separate ComboBoxes, each with its own Items and
    ''' selection.
    ''' </summary>
    Friend WithEvents OutsLstRdr As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TabTxLstRdr As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TabServices As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents ServicesClose As System.Windows.Forms.Button
    Friend WithEvents ServicesTrash As System.Windows.Forms.Button
    Friend WithEvents ServicesSave As System.Windows.Forms.Button
    Friend WithEvents ServicesRemove As System.Windows.Forms.Button
    Friend WithEvents ServicesEdit As System.Windows.Forms.Button
    Friend WithEvents ServicesNew As System.Windows.Forms.Button
    Friend WithEvents ServicesSearch As System.Windows.Forms.Button
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents DescServicesTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents NameServicesTxt As System.Windows.Forms.TextBox
    Friend WithEvents ListBoxServices As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Unlike the other MessageCheck boxes declared above, this one is not next to a paired on/off
    ''' text field.
    ''' </summary>
    Friend WithEvents MessageCheckReader As System.Windows.Forms.CheckBox
    Friend WithEvents ReaderSearch As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtRow1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtRow2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each of these radio buttons has its own EventHandler field further down
    ''' (ViewDisplayTxtCheckedChanged, EditDisplayTxtCheckedChanged).
    ''' </summary>
    Friend WithEvents EditDisplayTxt As System.Windows.Forms.RadioButton
    Friend WithEvents ViewDisplayTxt As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents overbookingText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Friend WithEvents idPlant As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PanelSelOut2 As System.Windows.Forms.Panel
    Friend WithEvents PanelSelOut1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' IdReaderTxt is a MaskedTextBox, so its Text depends on TextMaskFormat and may include prompt
    ''' or literal characters as well as what the user typed.
    ''' </summary>
    Friend WithEvents IdReaderTxt As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This is ObjectGraphic.DataView, a different type from System.Data.DataView. The full name
    ''' keeps the two apart, so members of System.Data.DataView cannot be assumed here.
    ''' </summary>
    Friend WithEvents RTimeAss As ObjectGraphic.DataView
    ''' <summary>
    ''' A ContextMenuStrip appears only once it is assigned to a control's ContextMenuStrip property
    ''' or shown explicitly.
    ''' </summary>
    Friend WithEvents ReaderMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripComboBox inside the menu. It is a separate object from the TabTxLstRdr ComboBox,
    ''' so items added to one do not appear in the other.
    ''' </summary>
    Friend WithEvents TabTxLstRdrCombo As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripTextBox, so its Text is free input like any TextBox.
    ''' </summary>
    Friend WithEvents NameMenu As System.Windows.Forms.ToolStripTextBox

    ''' <summary>
    ''' These flags start as False until code sets them.
    ''' </summary>
    Private evActivated As Boolean
    Private evCbLTxtMess As Boolean
    Private evCbLOuts As Boolean
    ''' <summary>
    ''' textBoxList and modeList are Public arrays. Any caller can replace the array or overwrite
    ''' its elements, so code reading them cannot assume they keep the contents this form gave them.
    ''' </summary>
    Public textBoxList As System.Windows.Forms.TextBox()
    ''' <summary>
    ''' Invoking it while it is still Nothing throws NullReferenceException. The ChangeData
    ''' signature lets the target swap the Envelope it is given.
    ''' </summary>
    Private PutMailBox As ChangeData
    ''' <summary>
    ''' These String() fields have no initializer and stay Nothing until assigned. Indexing or
    ''' taking Length before then throws NullReferenceException.
    ''' </summary>
    Private AllFormState As String()
    Private StripFormState As String()
    ''' <summary>
    ''' One WorksProperty field per tab (range time, calendar, reader, services, text messages: five
    ''' in all). They are separate fields, so setting one up leaves the others untouched.
    ''' </summary>
    Private logisticsTabRangeTime As GraficLogic.WorksProperty
    Private rangeTimeSupport As String()
    ''' <summary>
    ''' Starts at StartState, since that is FormsState value 0.
    ''' </summary>
    Private rangeTimeStatus As FormsState
    Private dataTime As String()
    Private dataWeek As String()
    Private idDesc As String()
    ''' <summary>
    ''' Starts at NoEvents, the BgEvents value 0.
    ''' </summary>
    Private statusDataRangeTime As BgEvents
    ''' <summary>
    ''' GvRangeTime and DGV_Summ_Class are declared among the state fields but are still WithEvents,
    ''' so Handles clauses can attach to them like the other controls.
    ''' </summary>
    Friend WithEvents GvRangeTime As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' rangeTimeView starts at 0 until it is assigned.
    ''' </summary>
    Private rangeTimeView As Integer
    Private dataRule As String()
    Private calendarSupport As String()
    Private logisticsTabCalendar As GraficLogic.WorksProperty
    ''' <summary>
    ''' Class-list form state. It is kept apart from the other tabs' state fields, so each tab moves
    ''' through FormsState on its own.
    ''' </summary>
    Private statusClassList As FormsState
    Friend WithEvents DGV_Summ_Class As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' allCalendar stays Nothing until a DataTable is assigned. Reading Rows or Columns before that
    ''' throws NullReferenceException.
    ''' </summary>
    Private allCalendar As System.Data.DataTable
    Private statusDataCalendar As BgEvents
    ''' <summary>
    ''' Nothing until assigned, like the other String() stores here.
    ''' </summary>
    Private storeReaderData As String()
    Private logisticsTabReader As GraficLogic.WorksProperty
    ''' <summary>
    ''' These Strings are Nothing until assigned, not empty, so calling a method on them before then
    ''' throws NullReferenceException.
    ''' </summary>
    Private row1Tmp As String
    Private row2Tmp As String
    ''' <summary>
    ''' Reader form state starts at StartState and its data state at NoEvents.
    ''' </summary>
    Private statusReader As FormsState
    Private statusDataReader As BgEvents
    ''' <summary>
    ''' These fields hold EventHandler delegates rather than methods and are Nothing until assigned.
    ''' Keeping the delegate instance lets the same handler be passed to both AddHandler and
    ''' RemoveHandler.
    ''' </summary>
    Private ViewDisplayTxtCheckedChanged As System.EventHandler
    Private EditDisplayTxtCheckedChanged As System.EventHandler
    Private storeServiceData As String()
    Private logisticsTabServices As GraficLogic.WorksProperty
    Private statusTabServices As FormsState
    ''' <summary>
    ''' Holds references to Button controls, not copies. The array is Nothing until created, and
    ''' entries left unset are Nothing.
    ''' </summary>
    Private stripMenuServices As System.Windows.Forms.Button()
    Private statusDataServices As BgEvents
    Private storeTxtMessage As String()
    ''' <summary>
    ''' Nothing until assigned, like the other String() arrays above.
    ''' </summary>
    Private cmdTxtMessage As String()
    ''' <summary>
    ''' These lists stay Nothing until constructed. Calling Add or indexing before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private statusDataTxtMess As System.Collections.Generic.List(Of BgEvents)
    Private logisticsTabTxtMess As GraficLogic.WorksProperty
    ''' <summary>
    ''' VB names are case-insensitive, so this field and its element type ModeList share one name.
    ''' Inside this class, an unqualified ModeList in an expression binds to the field, not to the
    ''' type.
    ''' </summary>
    Public modeList As ModeList()
    ''' <summary>
    ''' statusDataOutState is a separate list from statusDataTxtMess, so entries added to one do not
    ''' appear in the other.
    ''' </summary>
    Private statusDataOutState As System.Collections.Generic.List(Of BgEvents)
    ''' <summary>
    ''' Starts at NoEvents. This is a single value, unlike the List(Of BgEvents) fields above.
    ''' </summary>
    Private statusDataPlant As BgEvents

End Class
