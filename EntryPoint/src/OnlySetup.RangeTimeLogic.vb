Imports System.IO.Ports
Imports Reports
Imports DataUtility
Imports HidDLL
Imports GraficLogic
Imports H680Protocol
Imports GlobalEvents
Imports EntryPoint.BackgroundSystem

Partial Public Class OnlySetup
    Inherits Form

    ''' <summary>
    ''' Builds logisticsTabRangeTime from scratch. Each control on the time range tab gets the
    ''' settings it takes in each numbered state, and each data field also gets a read into
    ''' rangeTimeSupport (state 5) and a write back from it (state 6). Calling this again replaces
    ''' both the WorksProperty and the array.
    ''' </summary>
    Private Sub initLogisticsObjectTabRangeTime() 'incapsulo inizializzazione dei range di tempo associati ai distributori delle medie giornaliere associati a gli schedulers esistenti nel FO
        ' Seventeen slots, indexes 0 to 16, are shared by every addProperty call below. Slot 1
        ' holds the description text and slots 2 to 8 hold the checked state of Monday through
        ' Sunday. Slots 9 to 12 hold the first pair's start hour, start minute, end hour and end
        ' minute, and slots 13 to 16 hold the second pair in the same order. Slot 0 is not mapped
        ' here. The array is allocated before any mapping so that every call receives this array
        ' rather than whatever the field held before.
        Me.rangeTimeSupport = New String(16) {} 'alloco l'array di stringhe di supporto conpresenti la giornata della settimana
        Me.logisticsTabRangeTime = New WorksProperty 'istanzzio il workProperty associato al funzionamento dell'oggetto grafico che contraddistingue il logistic del PC operatore
        'inizio creazione dell'indice del distributore fascia associato ad ogni giornata settimanale mediante utilizzo del parametro 0
        Me.logisticsTabRangeTime.addState(0) 'inserisco lo stato selezionatore del range di tempo 0
        ' State 1 is not registered here: the states are 0 and 2 to 10, and every updateDataLogic
        ' call below uses one of those numbers.
        Me.logisticsTabRangeTime.addState(2)
        Me.logisticsTabRangeTime.addState(3)
        Me.logisticsTabRangeTime.addState(4)
        Me.logisticsTabRangeTime.addState(5)
        Me.logisticsTabRangeTime.addState(6)
        Me.logisticsTabRangeTime.addState(7)
        Me.logisticsTabRangeTime.addState(8)
        Me.logisticsTabRangeTime.addState(9)
        Me.logisticsTabRangeTime.addState(10)


        Dim enableGetProperty As GraficLogic.Properties = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto abilitato
        enableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True) 'inserisco il settaggio per rendere enable l'oggetto : NB. | solo con fine inizializzazioni
        Dim disableGetProperty As GraficLogic.Properties = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto disabilitato
        disableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False) 'inserisco il settaggio per rendere disable l'oggetto,il sotto menu viene nascosto : NB | non nasconde tutto l'oggetto 
        Dim clearGetProperty As GraficLogic.Properties = New GraficLogic.Properties() 'istanzio le property di getsettaggio per eliminare le informazioni sull'oggetto stesso
        clearGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False) 'inserisco il settaggio per rendere disable l'oggetto,il sotto menu viene nascosto : NB | non nasconde tutto l'oggetto 
        Dim downLoadProperty As GraficLogic.Properties = New Properties() 'istanzio le property di getsettaggio per avviare la copia dei parametri presenti all'interno degli oggetti su di essi mappat
        Dim updateShowProperty As GraficLogic.Properties = New Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True) 'iniziaski set delle property da utilizzare

        ' Each block pairs an addDataLogic with the updateDataLogic calls right after it, which
        ' carry no control argument, so keep every block together and in this order. For RTimeNew,
        ' states 2 and 6 enable the button and states 3 and 4 disable it.
        Me.logisticsTabRangeTime.addDataLogic(0, RTimeNew, 0, True) 'associo il tasto nuovo
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty) 'mostro l'interfaccia con i tag

        enableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto abilitato
        enableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        disableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto disabilitato
        disableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        clearGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio per eliminare le informazioni sull'oggetto stesso
        clearGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' Despite the variable names, the values apply as written: RTimeEdit is disabled in states
        ' 2, 3 and 4 and enabled in state 6. That matches RTimeNew in every state except state 2.
        Me.logisticsTabRangeTime.addDataLogic(0, RTimeEdit, 0, True) 'associo il tasto modifica
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty) 'mostro l'interfaccia con i tag
        ' RTimeRemove is tied to RTimeEdit only after all four of Edit's states are set.
        Me.logisticsTabRangeTime.sameDataLogic(0, RTimeEdit, RTimeRemove) 'legado il tasto elimina

        enableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto abilitato
        enableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        disableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto disabilitato
        disableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        clearGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio per eliminare le informazioni sull'oggetto stesso
        clearGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        ' RTimeSave takes the opposite of RTimeNew in every state: it is off in states 2 and 6 and
        ' on in states 3 and 4. Its logic is then given to RTimeTrash as well.
        Me.logisticsTabRangeTime.addDataLogic(0, RTimeSave, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty) 'mostro l'interfaccia con i tag
        Me.logisticsTabRangeTime.sameDataLogic(0, RTimeSave, RTimeTrash) 'legado il tasto elimina


        ' All three selectors are left unchecked in states 2, 3, 4 and 6. SelPariTb0 and SelDisTb0
        ' then receive the same logic as SelAllTb0.
        enableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto abilitato
        enableGetProperty.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        disableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto disabilitato
        disableGetProperty.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        clearGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio per eliminare le informazioni sull'oggetto stesso
        clearGetProperty.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        Me.logisticsTabRangeTime.addDataLogic(0, SelAllTb0, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)
        Me.logisticsTabRangeTime.sameDataLogic(0, SelAllTb0, SelPariTb0)
        Me.logisticsTabRangeTime.sameDataLogic(0, SelAllTb0, SelDisTb0)

        ' The variables are rebuilt for each control, so the settings added here do not land on
        ' the instances already handed over for the controls above. The description is emptied in
        ' states 2 and 3, disabled in state 2 and enabled in state 3. State 4 enables it but does
        ' not touch its text.
        enableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto abilitato
        enableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        enableGetProperty.addSetProperty(Properties.ManProperties.TextProperty, "")
        disableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto disabilitato
        disableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        disableGetProperty.addSetProperty(Properties.ManProperties.TextProperty, "")
        clearGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio per eliminare le informazioni sull'oggetto stesso
        clearGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' State 5 reads the description text into slot 1, and state 6 writes slot 1 back into the
        ' field.
        downLoadProperty = New GraficLogic.Properties()
        downLoadProperty.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, 1, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, 1, Me.rangeTimeSupport)
        Me.logisticsTabRangeTime.addDataLogic(0, DescTabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)

        ' The weekday boxes follow the description's pattern: state 2 disables and unchecks, state
        ' 3 enables and unchecks, and state 4 only enables. State 6 sets the checked state from
        ' the day's slot and leaves enablement as it is.
        enableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto abilitato
        enableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        enableGetProperty.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        Dim checkedProperty As GraficLogic.Properties = New GraficLogic.Properties()
        checkedProperty.addSetProperty(Properties.ManProperties.CheckedProperty, True)
        Dim uncheckedProperty As GraficLogic.Properties = New GraficLogic.Properties()
        uncheckedProperty.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        disableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto disabilitato
        disableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        disableGetProperty.addSetProperty(Properties.ManProperties.CheckedProperty, False)
        clearGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio per eliminare le informazioni sull'oggetto stesso
        clearGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        downLoadProperty = New GraficLogic.Properties()
        ' Monday uses slot 2, and each following day moves up by one, ending with Sunday at slot
        ' 8.
        downLoadProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 2, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 2, Me.rangeTimeSupport)
        Me.logisticsTabRangeTime.addDataLogic(0, MonTabF0, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)
        ' States 8, 9 and 10 set the weekday pattern. State 8 checks every day, state 9 checks
        ' Monday, Wednesday, Friday and Sunday, and state 10 checks Tuesday, Thursday and
        ' Saturday. Each day block below repeats this with its own mix of checkedProperty and
        ' uncheckedProperty, so changing which days a state selects means editing the matching
        ' line in all seven blocks.
        Me.logisticsTabRangeTime.updateDataLogic(8, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(9, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(10, uncheckedProperty)

        ' Only the state 5 and 6 mappings are rebuilt for each day. The enableGetProperty,
        ' disableGetProperty and clearGetProperty built in the Monday block are passed again for
        ' Tuesday through Sunday, so states 2, 3 and 4 treat all seven days alike.
        downLoadProperty = New GraficLogic.Properties()
        downLoadProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 3, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 3, Me.rangeTimeSupport)
        Me.logisticsTabRangeTime.addDataLogic(0, TueTabF0, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)
        Me.logisticsTabRangeTime.updateDataLogic(8, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(9, uncheckedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(10, checkedProperty)

        downLoadProperty = New GraficLogic.Properties()
        downLoadProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 4, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 4, Me.rangeTimeSupport)
        Me.logisticsTabRangeTime.addDataLogic(0, WedTabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)
        Me.logisticsTabRangeTime.updateDataLogic(8, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(9, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(10, uncheckedProperty)

        downLoadProperty = New GraficLogic.Properties()
        downLoadProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 5, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 5, Me.rangeTimeSupport)
        Me.logisticsTabRangeTime.addDataLogic(0, ThuTabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)
        Me.logisticsTabRangeTime.updateDataLogic(8, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(9, uncheckedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(10, checkedProperty)

        downLoadProperty = New GraficLogic.Properties()
        downLoadProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 6, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 6, Me.rangeTimeSupport)
        Me.logisticsTabRangeTime.addDataLogic(0, FriTabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)
        Me.logisticsTabRangeTime.updateDataLogic(8, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(9, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(10, uncheckedProperty)

        downLoadProperty = New GraficLogic.Properties()
        downLoadProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 7, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 7, Me.rangeTimeSupport)
        Me.logisticsTabRangeTime.addDataLogic(0, SatTabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)
        Me.logisticsTabRangeTime.updateDataLogic(8, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(9, uncheckedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(10, checkedProperty)

        downLoadProperty = New GraficLogic.Properties()
        downLoadProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 8, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 8, Me.rangeTimeSupport)
        Me.logisticsTabRangeTime.addDataLogic(0, SunTabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)
        Me.logisticsTabRangeTime.updateDataLogic(8, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(9, checkedProperty)
        Me.logisticsTabRangeTime.updateDataLogic(10, uncheckedProperty)

        enableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto abilitato
        enableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        disableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto disabilitato
        disableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        clearGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio per eliminare le informazioni sull'oggetto stesso
        clearGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        ' GroupRadio has no slot and no state 5 or 6 mapping. It only changes enablement: off in
        ' state 2 and on in states 3 and 4.
        Me.logisticsTabRangeTime.addDataLogic(0, GroupRadio, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)

        ' These enable, disable and clear instances are built once and passed to all eight time
        ' fields. States 2 and 3 reset the value to 0, and state 4 only enables the field.
        enableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto abilitato
        enableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        enableGetProperty.addSetProperty(Properties.ManProperties.ValueProperty, 0)
        disableGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio dell'oggetto disabilitato
        disableGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        disableGetProperty.addSetProperty(Properties.ManProperties.ValueProperty, 0)
        clearGetProperty = New GraficLogic.Properties() 'istanzio le property di getsettaggio per eliminare le informazioni sull'oggetto stesso
        clearGetProperty.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        downLoadProperty = New Properties()
        downLoadProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.GetP, 9, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.SetP, 9, Me.rangeTimeSupport)
        ' Unlike the weekday boxes, state 6 also disables each time field after writing its value
        ' from the slot.
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        ' Slots 9 and 10 feed the first start time, hour then minute.
        Me.logisticsTabRangeTime.addDataLogic(0, StartH0TabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)

        downLoadProperty = New Properties()
        downLoadProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.GetP, 10, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.SetP, 10, Me.rangeTimeSupport)
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        Me.logisticsTabRangeTime.addDataLogic(0, StartM0TabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)

        downLoadProperty = New Properties()
        downLoadProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.GetP, 11, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.SetP, 11, Me.rangeTimeSupport)
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        ' Slots 11 and 12 feed the first end time, hour then minute.
        Me.logisticsTabRangeTime.addDataLogic(0, EndH0TabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)

        downLoadProperty = New Properties()
        downLoadProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.GetP, 12, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.SetP, 12, Me.rangeTimeSupport)
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        Me.logisticsTabRangeTime.addDataLogic(0, EndM0TabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)


        ' The second pair repeats the first pair's settings on slots 13 to 16: start hour, start
        ' minute, end hour, end minute.
        downLoadProperty = New Properties()
        downLoadProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.GetP, 13, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.SetP, 13, Me.rangeTimeSupport)
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        Me.logisticsTabRangeTime.addDataLogic(0, StartH1TabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)


        downLoadProperty = New Properties()
        downLoadProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.GetP, 14, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.SetP, 14, Me.rangeTimeSupport)
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        Me.logisticsTabRangeTime.addDataLogic(0, StartM1TabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)

        downLoadProperty = New Properties()
        downLoadProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.GetP, 15, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.SetP, 15, Me.rangeTimeSupport)
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        Me.logisticsTabRangeTime.addDataLogic(0, EndH1TabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)


        downLoadProperty = New Properties()
        downLoadProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.GetP, 16, Me.rangeTimeSupport)
        updateShowProperty = New GraficLogic.Properties() 'istanzio le property get set  per aggiornare mostra o meno l'interfaccia
        updateShowProperty.addProperty(Properties.ManProperties.ValueProperty, Properties.GetSet.SetP, 16, Me.rangeTimeSupport)
        updateShowProperty.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        Me.logisticsTabRangeTime.addDataLogic(0, EndM1TabFO, 0, True)
        Me.logisticsTabRangeTime.updateDataLogic(2, enableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(3, disableGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(4, clearGetProperty)
        Me.logisticsTabRangeTime.updateDataLogic(5, downLoadProperty)
        Me.logisticsTabRangeTime.updateDataLogic(6, updateShowProperty)
    End Sub

End Class
