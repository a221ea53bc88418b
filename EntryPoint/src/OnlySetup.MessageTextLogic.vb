' Builds, for the text-message settings of this form, a table that ties each message control to a
' numbered slot of storeTxtMessage. initLogicObjectTxtMess creates a fresh
' GraficLogic.WorksProperty, declares its states, then walks 24 controls in a fixed order: the ten
' MessageCheck boxes first, bound through CheckedProperty, then fourteen text controls, bound
' through TextProperty. For each control it registers the control and attaches two property sets
' that name the same slot: a GetP set under state 5 and a SetP set under state 6. The slot a
' control owns is its position in that order, so the order of the blocks is the contract with
' whatever reads or writes storeTxtMessage by index.
Partial Public Class OnlySetup
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills logisticsTabTxtMess from scratch. The result is the table itself; nothing is returned.
    ''' Each of the 24 blocks below has the same shape: build a GetP Properties object, build a SetP
    ''' one, advance the slot counter, then register the control and hand it both objects.
    ''' </summary>
    Private Sub initLogicObjectTxtMess()

        ' Assigning a new instance means a second call discards the previous table and its
        ' registrations instead of appending to them.
        logisticsTabTxtMess = New GraficLogic.WorksProperty

        ' States 0, 2, 3, 4, 5 and 6 are declared, with no state 1. Controls are registered under
        ' state 0 below, and only states 5 and 6 receive property sets in this method.
        With logisticsTabTxtMess
            .addState(0)
            .addState(2)
            .addState(3)
            .addState(4)
            .addState(5)
            .addState(6)
        End With

        ' Slot counter into storeTxtMessage. It starts at 0, is read by both property sets of a
        ' block before being advanced, and ends at 24 after the last block, so the slots used run
        ' from 0 to 23.
        Dim i As Short = 0
        Dim curObjProp As New GraficLogic.Properties
        Dim tmp As New GraficLogic.Properties
        With tmp
            .addSetProperty(GraficLogic.Properties.ManProperties.EnabledProperty, False)
        End With

        curObjProp = New GraficLogic.Properties

        ' First block, slot 0: a GetP entry on the Checked state of MessageCheckWait, tied to
        ' storeTxtMessage at index i.
        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        ' Matching SetP entry for the same property and the same slot. Both sets of a block must
        ' name the same index, or reading and writing would go to different slots.
        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        ' Advanced only after both sets of the block are built, so the pair shares one value and
        ' the next block gets the next slot.
        i += 1

        With logisticsTabTxtMess
            ' Every control is registered the same way, under state 0 with the same trailing
            ' arguments. The GetP set goes to state 5 and the SetP set to state 6. Each block
            ' builds new Properties objects, so no two controls share an instance.
            .addDataLogic(0, MessageCheckWait, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' MessageCheckClock takes slot 1.
            .addDataLogic(0, MessageCheckClock, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' MessageCheckDate takes slot 2.
            .addDataLogic(0, MessageCheckDate, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With


        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' Worked example: MessageCheckInput1 is the fourth block, so i is 3 here. Inserting a
            ' block anywhere above would move this control, and every later one, up by one slot.
            .addDataLogic(0, MessageCheckInput1, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' MessageCheckInput2 takes slot 4.
            .addDataLogic(0, MessageCheckInput2, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' MessageCheckOutput1 takes slot 5, and MessageCheckOutput2 below takes slot 6.
            .addDataLogic(0, MessageCheckOutput1, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            .addDataLogic(0, MessageCheckOutput2, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' MessageCheckCommand1 takes slot 7, and MessageCheckCommand2 takes slot 8.
            .addDataLogic(0, MessageCheckCommand1, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            .addDataLogic(0, MessageCheckCommand2, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.CheckedProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' MessageCheckReader takes slot 9. It is the last control bound through
            ' CheckedProperty.
            .addDataLogic(0, MessageCheckReader, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        ' From here on the blocks bind TextProperty instead of CheckedProperty, starting at slot
        ' 10. The slot numbers keep counting from the check boxes, so slots 0 to 9 hold check
        ' states and slots 10 to 23 hold text.
        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' messageTextMsg_input_1_off takes slot 10 and its _on partner takes slot 11. Each
            ' off/on pair below follows the same even-then-odd pattern.
            .addDataLogic(0, messageTextMsg_input_1_off, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            .addDataLogic(0, messageTextMsg_input_1_on, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' Input 2 texts: off at slot 12, on at slot 13.
            .addDataLogic(0, messageTextMsg_input_2_off, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            .addDataLogic(0, messageTextMsg_input_2_on, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With


        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' Output 1 texts: off at slot 14, on at slot 15.
            .addDataLogic(0, messageTextMsg_out_1_off, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            .addDataLogic(0, messageTextMsg_out_1_on, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' Output 2 texts: off at slot 16, on at slot 17.
            .addDataLogic(0, messageTextMsg_out_2_off, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            .addDataLogic(0, messageTextMsg_out_2_on, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' messageTextMsg_command_1 takes slot 18, and messageTextMsg_command_2 takes slot 19.
            .addDataLogic(0, messageTextMsg_command_1, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            .addDataLogic(0, messageTextMsg_command_2, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' messageTextMsg_Standby_up takes slot 20, and messageTextMsg_Standby_down below takes
            ' slot 21.
            .addDataLogic(0, messageTextMsg_Standby_up, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            .addDataLogic(0, messageTextMsg_Standby_down, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' TextMsgWaitService takes slot 22.
            .addDataLogic(0, TextMsgWaitService, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

        curObjProp = New GraficLogic.Properties

        With curObjProp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.GetP, i, storeTxtMessage)
        End With

        tmp = New GraficLogic.Properties

        With tmp
            .addProperty(GraficLogic.Properties.ManProperties.TextProperty, GraficLogic.Properties.GetSet.SetP, i, storeTxtMessage)
        End With

        i += 1

        With logisticsTabTxtMess
            ' TextMsgService is the last block and takes slot 23, leaving i at 24. A control added
            ' after it would get slot 24, which storeTxtMessage must be able to hold.
            .addDataLogic(0, TextMsgService, 0, True)
            .updateDataLogic(5, curObjProp)
            .updateDataLogic(6, tmp)
        End With

    End Sub


End Class
