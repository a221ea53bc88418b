''' <summary>
''' Supplies the text names of a device's setup fields, with their default values kept in parallel
''' arrays, and builds indexed names such as "rule[3].enabled" for rules, time slots and in/out
''' setups. Nested classes group the names by area; their Shared functions format a name from a
''' position enum and a field enum, and Shared arrays collect ready-made lists of names. All names
''' and defaults are Shared and set once when each type is initialised, in declaration order, so an
''' array built from other fields must come after them. Each default array lines up index by index
''' with the name array it belongs to.
''' </summary>
Public Class SetupCommand
    Private command As String
    ''' <summary>
    ''' The nine members follow the order of the first nine entries of enable_messages, so values 0
    ''' to 8 match those indices; the tenth entry, enable_message_reader, has no member here.
    ''' </summary>
    Public Enum EnableMessages
        enable_message_standby_user
        enable_message_ora
        enable_message_data
        enable_message_input_1
        enable_message_input_2
        enable_message_out_1
        enable_message_out_2
        enable_message_command_1
        enable_message_command_2
    End Enum
    Public Shared enable_message_standby_user As String = "enable_msg_stby_user"
    Public Shared enable_message_ora As String = "enable_msg_ora"
    Public Shared enable_message_data As String = "enable_msg_data"
    Public Shared enable_message_input_1 As String = "enable_msg_in1"
    Public Shared enable_message_input_2 As String = "enable_msg_in2"
    Public Shared enable_message_out_1 As String = "enable_msg_out1"
    Public Shared enable_message_out_2 As String = "enable_msg_out2"
    Public Shared enable_message_command_1 As String = "enable_msg_cmd1"
    Public Shared enable_message_command_2 As String = "enable_msg_cmd2"
    Public Shared enable_message_reader As String = "enable_msg_rdr"

    ''' <summary>
    ''' Built from the strings above when the type is initialised; the array keeps the references it
    ''' got then, so reassigning one of those Shared fields later does not change the array.
    ''' </summary>
    Public Shared enable_messages() As String = {enable_message_standby_user, _
                                                 enable_message_ora, _
                                                 enable_message_data, _
                                                 enable_message_input_1, _
                                                 enable_message_input_2, _
                                                 enable_message_out_1, _
                                                 enable_message_out_2, _
                                                 enable_message_command_1, _
                                                 enable_message_command_2, _
                                                 enable_message_reader}

    ''' <summary>
    ''' Evaluated once at type initialisation, giving 10; it does not follow later changes if
    ''' enable_messages is replaced.
    ''' </summary>
    Public Shared enable_messages_length As Integer = enable_messages.Length
    ''' <summary>
    ''' The Boolean literals are converted to the strings "True" and "False" when stored; index i is
    ''' the default for enable_messages(i), so enable_msg_stby_user, enable_msg_ora, enable_msg_data
    ''' and enable_msg_cmd1 default to "True" and the other six to "False".
    ''' </summary>
    Public Shared enable_messagesDefaults() As String = {True, _
                                                 True, _
                                                 True, _
                                                 False, _
                                                 False, _
                                                 False, _
                                                 False, _
                                                 True, _
                                                 False, _
                                                 False}

    ''' <summary>
    ''' ByRef lets the caller's variable be passed, but the constructor only copies the reference
    ''' into command and never assigns back to the parameter.
    ''' </summary>
    Public Sub New(ByRef cmd As String)
        command = cmd
    End Sub

    ''' <summary>
    ''' Builds the names of one of 32 rules, addressed by RulesPosition 0 to 31, each rule having
    ''' the eight fields of FieldValues.
    ''' </summary>
    Public Class Rules
        Public Enum FieldValues
            Description
            enabled
            disable_start_valid_date
            disable_end_valid_date
            out_1_enable
            out_2_enable
            units_cost
            time_slot
        End Enum
        Public Enum RulesPosition
            _0 = 0
            _1
            _2
            _3
            _4
            _5
            _6
            _7
            _8
            _9
            _10
            _11
            _12
            _13
            _14
            _15
            _16
            _17
            _18
            _19
            _20
            _21
            _22
            _23
            _24
            _25
            _26
            _27
            _28
            _29
            _30
            _31
        End Enum
        ''' <summary>
        ''' Casts the position to Integer and formats it into the index, e.g. pos _3 with enabled
        ''' gives "rule[3].enabled"; Description maps to the field name rule_desc. A field value
        ''' outside the declared members falls to Case Else and yields an empty string. The ByRef
        ''' parameters are never assigned, so enum constants can be passed directly.
        ''' </summary>
        Public Shared Function dataRule(ByRef pos As RulesPosition, ByRef val As FieldValues) As String
            Dim i As Integer = pos
            Select Case val
                Case FieldValues.Description
                    Return String.Format("rule[{0}].rule_desc", i)
                Case FieldValues.enabled
                    Return String.Format("rule[{0}].enabled", i)
                Case FieldValues.disable_start_valid_date
                    Return String.Format("rule[{0}].disable_start_valid_date", i)
                Case FieldValues.disable_end_valid_date
                    Return String.Format("rule[{0}].disable_end_valid_date", i)
                Case FieldValues.out_1_enable
                    Return String.Format("rule[{0}].out_1_enable", i)
                Case FieldValues.out_2_enable
                    Return String.Format("rule[{0}].out_2_enable", i)
                Case FieldValues.time_slot
                    Return String.Format("rule[{0}].time_slot", i)
                Case FieldValues.units_cost
                    Return String.Format("rule[{0}].units_cost", i)
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' Dim tx(7) sets the upper bound to 7, so the array holds eight names, one per FieldValues
        ''' member in enum order; e.g. pos _0 gives "rule[0].rule_desc" first and
        ''' "rule[0].time_slot" last.
        ''' </summary>
        Public Shared Function allDataRule(ByRef pos As RulesPosition) As String()
            Dim tx(7) As String
            tx(0) = dataRule(pos, FieldValues.Description)
            tx(1) = dataRule(pos, FieldValues.enabled)
            tx(2) = dataRule(pos, FieldValues.disable_start_valid_date)
            tx(3) = dataRule(pos, FieldValues.disable_end_valid_date)
            tx(4) = dataRule(pos, FieldValues.out_1_enable)
            tx(5) = dataRule(pos, FieldValues.out_2_enable)
            tx(6) = dataRule(pos, FieldValues.units_cost)
            tx(7) = dataRule(pos, FieldValues.time_slot)
            Return tx
        End Function
    End Class
    ''' <summary>
    ''' Names of 32 time slots, each with a week day and two start/stop pairs whose times are split
    ''' into hour and minute fields.
    ''' </summary>
    Public Class TimeSlot
        Public Enum FieldValues
            week_day
            time_a_start
            time_a_stop
            time_b_start
            time_b_stop
        End Enum
        Public Enum TimePosition
            _0 = 0
            _1
            _2
            _3
            _4
            _5
            _6
            _7
            _8
            _9
            _10
            _11
            _12
            _13
            _14
            _15
            _16
            _17
            _18
            _19
            _20
            _21
            _22
            _23
            _24
            _25
            _26
            _27
            _28
            _29
            _30
            _31
        End Enum

        ''' <summary>
        ''' The private constructor limits instances to the two Shared ones, min and hr, whose data
        ''' supplies the last part of a time field name.
        ''' </summary>
        Public Class ValueSubStruct
            Public data As String
            Public Shared min As New ValueSubStruct("min")
            Public Shared hr As New ValueSubStruct("hr")
            Private Sub New(ByRef dt As String)
                data = dt
            End Sub
        End Class
        ''' <summary>
        ''' week_day ignores subStruct, so Nothing is accepted there; every other field reads
        ''' subStruct.data and so needs min or hr, otherwise a NullReferenceException is thrown.
        ''' Example: pos _2, time_a_start, hr gives "time_slot[2].time_a_start.hr".
        ''' </summary>
        Public Shared Function dataTimeSlot(ByRef pos As TimePosition, ByRef val As FieldValues, ByRef subStruct As ValueSubStruct) As String
            Dim i As Integer = pos
            Select Case val
                Case FieldValues.week_day
                    Return String.Format("time_slot[{0}].week_day", i)
                Case FieldValues.time_a_start
                    Return String.Format("time_slot[{0}].time_a_start.{1}", i, subStruct.data)
                Case FieldValues.time_a_stop
                    Return String.Format("time_slot[{0}].time_a_stop.{1}", i, subStruct.data)
                Case FieldValues.time_b_start
                    Return String.Format("time_slot[{0}].time_b_start.{1}", i, subStruct.data)
                Case FieldValues.time_b_stop
                    Return String.Format("time_slot[{0}].time_b_stop.{1}", i, subStruct.data)
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' With no As clause the return type is Object, holding a String array of nine names:
        ''' week_day first, then an hr and a min name for each of the four start/stop fields in
        ''' order, hour before minute.
        ''' </summary>
        Public Shared Function allDataTimeSlot(ByRef pos As TimePosition)
            Dim tx(8) As String
            tx(0) = dataTimeSlot(pos, FieldValues.week_day, Nothing)
            tx(1) = dataTimeSlot(pos, FieldValues.time_a_start, ValueSubStruct.hr)
            tx(2) = dataTimeSlot(pos, FieldValues.time_a_start, ValueSubStruct.min)
            tx(3) = dataTimeSlot(pos, FieldValues.time_a_stop, ValueSubStruct.hr)
            tx(4) = dataTimeSlot(pos, FieldValues.time_a_stop, ValueSubStruct.min)
            tx(5) = dataTimeSlot(pos, FieldValues.time_b_start, ValueSubStruct.hr)
            tx(6) = dataTimeSlot(pos, FieldValues.time_b_start, ValueSubStruct.min)
            tx(7) = dataTimeSlot(pos, FieldValues.time_b_stop, ValueSubStruct.hr)
            tx(8) = dataTimeSlot(pos, FieldValues.time_b_stop, ValueSubStruct.min)
            Return tx
        End Function

    End Class
    ''' <summary>
    ''' Names for the setup of two in/out channels, positions 0 and 1, each with the three fields of
    ''' ValueStruct.
    ''' </summary>
    Public Class SetupInOut
        Public Enum SetupInOutPosition
            _0 = 0
            _1
        End Enum

        Public Enum ValueStruct
            mode_rif_in
            preset_timing_out
            pre_timing_out
        End Enum

        ''' <summary>
        ''' Formats the integer position into the index, e.g. pos _1 with preset_timing_out gives
        ''' "setup_inout[1].preset_timing_out"; a value outside ValueStruct gives an empty string.
        ''' </summary>
        Public Shared Function dataSetupInOut(ByRef pos As SetupInOutPosition, ByRef val As ValueStruct) As String
            Dim i As Integer = pos
            Select Case val
                Case ValueStruct.mode_rif_in
                    Return String.Format("setup_inout[{0}].mode_rif_in", i)
                Case ValueStruct.preset_timing_out
                    Return String.Format("setup_inout[{0}].preset_timing_out", i)
                Case ValueStruct.pre_timing_out
                    Return String.Format("setup_inout[{0}].pre_timing_out", i)
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' Calls dataSetupInOut at type initialisation, so it holds the three names for position 0
        ''' in ValueStruct order; out1AllResourcesDefault gives their defaults by index.
        ''' </summary>
        Public Shared out1AllResources() As String = {dataSetupInOut(SetupInOutPosition._0, ValueStruct.mode_rif_in), _
                                                      dataSetupInOut(SetupInOutPosition._0, ValueStruct.preset_timing_out), _
                                                      dataSetupInOut(SetupInOutPosition._0, ValueStruct.pre_timing_out)}
        ''' <summary>
        ''' Defaults are strings index-matched to out1AllResources: "4" for mode_rif_in, "80" for
        ''' preset_timing_out and "0" for pre_timing_out.
        ''' </summary>
        Public Shared out1AllResourcesDefault() As String = {"4", _
                                                             "80", _
                                                             "0"}

        ''' <summary>
        ''' The same three fields for position 1; the defaults below equal those of position 0.
        ''' </summary>
        Public Shared out2AllResources() As String = {dataSetupInOut(SetupInOutPosition._1, ValueStruct.mode_rif_in), _
                                                      dataSetupInOut(SetupInOutPosition._1, ValueStruct.preset_timing_out), _
                                                      dataSetupInOut(SetupInOutPosition._1, ValueStruct.pre_timing_out)}
        Public Shared out2AllResourcesDefault() As String = {"4", _
                                                             "80", _
                                                             "0"}
    End Class
    ''' <summary>
    ''' Names of the text message fields; text_messages lists them and text_messagesDefaults gives
    ''' each one's default text by index.
    ''' </summary>
    Public Shared message_input_1_off As String = "msg_input_1_off"
    Public Shared message_input_1_on As String = "msg_input_1_on"
    Public Shared message_input_2_off As String = "msg_input_2_off"
    Public Shared message_input_2_on As String = "msg_input_2_on"
    Public Shared message_out_1_off As String = "msg_out_1_off"
    Public Shared message_out_1_on As String = "msg_out_1_on"
    Public Shared message_out_2_off As String = "msg_out_2_off"
    Public Shared message_out_2_on As String = "msg_out_2_on"
    Public Shared message_command_1 As String = "msg_command_1"
    Public Shared message_command_2 As String = "msg_command_2"
    Public Shared message_standby_up As String = "msg_stby_up"
    Public Shared message_standby_down As String = "msg_stby_down"
    Public Shared message_pre_time As String = "msg_pre_time"
    Public Shared message_cnt_time As String = "msg_cnt_time"
    Public Shared message_rdr_up As String = "msg_rdr_up"
    Public Shared message_rdr_down As String = "msg_rdr_down"
    Public Shared id_reader As String = "id_reader"
    Public Shared id_UService As String = "id_UService"
    Public Shared id_plant As String = "id_plant"
    ''' <summary>
    ''' Defaults take the single-element array form of the other defaults, and both hold the string
    ''' "65535"; id_plant has no default here.
    ''' </summary>
    Public Shared id_reader_Default() As String = {"65535"}
    Public Shared id_UService_Default() As String = {"65535"}


    ''' <summary>
    ''' Sixteen names in the order declared above; index i pairs with text_messagesDefaults(i).
    ''' </summary>
    Public Shared text_messages() As String = {message_input_1_off, _
                                                 message_input_1_on, _
                                                 message_input_2_off, _
                                                 message_input_2_on, _
                                                 message_out_1_off, _
                                                 message_out_1_on, _
                                                 message_out_2_off, _
                                                 message_out_2_on, _
                                                 message_command_1, _
                                                 message_command_2, _
                                                 message_standby_up, _
                                                 message_standby_down, _
                                                 message_pre_time, _
                                                 message_cnt_time, _
                                                 message_rdr_up, _
                                                 message_rdr_down}

    ''' <summary>
    ''' Default texts index-matched to text_messages, e.g. index 12, msg_pre_time, defaults to "Att.
    ''' erogazione"; index 14, msg_rdr_up, keeps two trailing spaces as part of its value.
    ''' </summary>
    Public Shared text_messagesDefaults() As String = {"Input 1 Off", _
                                                 "Input 1 On", _
                                                 "Input 2 Off", _
                                                 "Input 2 On", _
                                                 "Out 1 Off", _
                                                 "Out 1 On", _
                                                 "Out 2 Off", _
                                                 "Out 2 On", _
                                                 "Comando 1", _
                                                 "Comando 2", _
                                                 "Txt riga 1", _
                                                 "Txt riga 2", _
                                                 "Att. erogazione", _
                                                 "...in erogazione", _
                                                 "Servizio A/B/C  ", _
                                                 "Nome Lettore"}

    ''' <summary>
    ''' Computed once at type initialisation as 16.
    ''' </summary>
    Public Shared text_messages_length As Integer = text_messages.Length

    ''' <summary>
    ''' Holds the same ten names in the same order as enable_messages, but as a separate array, so
    ''' changing an element of one does not change the other.
    ''' </summary>
    Public Shared AllEnTextMess() As String = {enable_message_standby_user, _
                                     enable_message_ora, _
                                     enable_message_data, _
                                     enable_message_input_1, _
                                     enable_message_input_2, _
                                     enable_message_out_1, _
                                     enable_message_out_2, _
                                     enable_message_command_1, _
                                     enable_message_command_2, _
                                     enable_message_reader}


    Public Shared setup_password As String = "setup_password"
    Public Shared sect_block_work As String = "sect_block_work"
    ''' <summary>
    ''' Default for sect_block_work, in the same single-element array form.
    ''' </summary>
    Public Shared sect_workDefault() As String = {"255"}
    Public Class Setup_Flash
        Public Shared enable_logger As String = "setup_flash.en_log"
        Public Shared enable_black_list As String = "setup_flash.en_blk_list"
        Public Shared total_flash As String = "setup_flash.total_flash"
        ''' <summary>
        ''' Lists only en_log and en_blk_list; total_flash is not part of it, and
        ''' setup_AllFlashDefaults pairs by index with these two.
        ''' </summary>
        Public Shared setup_AllFlash() As String = {enable_logger, _
                                                   enable_black_list
                                                   }
        ''' <summary>
        ''' The Boolean literals are stored as strings, so both entries default to "True".
        ''' </summary>
        Public Shared setup_AllFlashDefaults() As String = {True, True}

    End Class
    Public Class N_Key_Array
        Public Shared _0 As String = "n_key_array[0]"
        Public Shared _1 As String = "n_key_array[1]"
        Public Shared _2 As String = "n_key_array[2]"
        Public Shared _3 As String = "n_key_array[3]"
        Public Shared _4 As String = "n_key_array[4]"
        Public Shared _5 As String = "n_key_array[5]"
        Public Shared _6 As String = "n_key_array[6]"
        Public Shared _7 As String = "n_key_array[7]"
        Public Shared _8 As String = "n_key_array[8]"
        Public Shared _9 As String = "n_key_array[9]"
        Public Shared _10 As String = "n_key_array[10]"
        Public Shared _11 As String = "n_key_array[11]"
        Public Shared _12 As String = "n_key_array[12]"
        Public Shared _13 As String = "n_key_array[13]"
        Public Shared _14 As String = "n_key_array[14]"
        Public Shared _15 As String = "n_key_array[15]"
        ''' <summary>
        ''' values(i) equals "n_key_array[i]" for i from 0 to 15, since the fields are listed in
        ''' index order; the array copies their references at type initialisation.
        ''' </summary>
        Public Shared values() As String = {_0, _
                                            _1, _
                                            _2, _
                                            _3, _
                                            _4, _
                                            _5, _
                                            _6, _
                                            _7, _
                                            _8, _
                                            _9, _
                                            _10, _
                                            _11, _
                                            _12, _
                                            _13, _
                                            _14, _
                                            _15}

    End Class

    ''' <summary>
    ''' Each member holds a field name whose text may differ from the member name, e.g.
    ''' tableInfoDeviceDebug holds "release_debug".
    ''' </summary>
    Public Class Release
        Public Shared loadTableInfoDevice As String = "table_info_device"
        Public Shared releaseDeviceFirmwareMajor As String = "release_major"
        Public Shared releaseDeviceFirmwareMinor As String = "release_minor"
        Public Shared releaseDeviceBeta As String = "release_beta"
        Public Shared tableInfoDeviceDebug As String = "release_debug"
        Public Shared releaseDeviceSetupMajor As String = "release_setup_major"
        Public Shared releaseDeviceSetupMinor As String = "release_setup_minor"
        Public Shared releaseDeviceTxTFirmware As String = "release_txt_release"
        Public Shared releaseDll As String = "dll_release"
    End Class

    ''' <summary>
    ''' Eight members with implicit values 0 to 7, from boolType at 0 to noType at 7.
    ''' </summary>
    Public Enum DefinitionType
        boolType
        byteType
        shortTyte
        intType
        stringType
        tableInfoStructType
        setupArrayType
        noType
    End Enum
End Class
