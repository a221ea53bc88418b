''' <summary>
''' Keeps, for every registered control, what to set and which handlers to attach or detach in each
''' screen state, all in one DataTable. loadDataLogic applies a state. Entries marked GetP copy the
''' control's current value back into their Properties instead of setting it.
''' </summary>
Public Class WorksProperty
    ''' <summary>
    ''' One row per control. One column, named by the caller, holds the control's ObjBox. Every
    ''' other column is a state and holds a ParameterBox, or DBNull where the control has nothing
    ''' for that state. The columns are typed Object, so nothing checks what goes into a cell.
    ''' </summary>
    Private logisticsTable As New DataTable ' Struttura dati che conterrà tutte le informazioni
    ''' <summary>
    ''' These three fields are scratch state for a single load. loadDataLogic clears them and
    ''' elaborateStatus refills publicProperties and publicEvents for each row. The logic methods
    ''' read them, so those methods only make sense when called from that loop.
    ''' </summary>
    Private publicEvents As Events
    Private publicProperties As Properties
    Private publicCategory As WorksCategory

    ''' <summary>
    ''' Console dump for debugging. It assumes the object column is at index OnlyObject. It also
    ''' assumes columns 1 to 5 each hold a ParameterBox whose first property row keeps its value at
    ''' ItemArray(3)(0). A DBNull cell in those columns makes the cast fail.
    ''' </summary>
    Public Sub showLogicTable(ByRef OnlyObject As Integer)
        Console.WriteLine("-------------------------------------------------------------------------")
        For Each dc As DataColumn In logisticsTable.Columns
            Console.Write(dc.ColumnName & " -- ")
        Next
        Console.WriteLine()
        For Each dr As DataRow In logisticsTable.Rows
            Dim ob As ObjBox = CType(dr.Item(OnlyObject), ObjBox)
            Console.Write(ob.ObjectRef.ToString + " -- ")
            Dim data As ParameterBox = CType(dr.Item(1), ParameterBox)

            ' Only the value of the first property row is printed; other properties in the same
            ' ParameterBox are not shown.
            Console.Write(data.Properties.properties(0).ItemArray(3)(0) & " -- ")

            data = CType(dr.Item(2), ParameterBox)

            Console.Write(data.Properties.properties(0).ItemArray(3)(0) & " -- ")

            data = CType(dr.Item(3), ParameterBox)

            Console.Write(data.Properties.properties(0).ItemArray(3)(0) & " -- ")

            data = CType(dr.Item(4), ParameterBox)
            ' Column 4 is the only one allowed a ParameterBox without Properties; it prints "null"
            ' in that case.
            If data.Properties Is Nothing Then
                Console.Write("null")
            Else
                Console.Write(data.Properties.properties(0).ItemArray(3)(0) & " -- ")
            End If

            data = CType(dr.Item(5), ParameterBox)

            Console.Write(data.Properties.properties(0).ItemArray(3)(0))

            Console.WriteLine()
        Next
    End Sub

    ' Ci ha pensato LogicQS ad aggiungere le colonne relative agli stati
    Public Sub addState(ByRef state As String)
        ' The name is used exactly as given. A state column later passed to loadDataLogic must
        ' still be a whole number, because elaborateStatus hands the state name to Integer
        ' parameters. Adding a name already in the table throws DuplicateNameException.
        logisticsTable.Columns.Add(state, Type.GetType("System.Object"))
    End Sub

    ' Ci ha pensato LogicQS ad aggiungere le colonne relative agli stati
    Public Sub addRangeState(ByRef states() As String)
        ' Each name goes through UInteger and back, so names are normalised: "007" becomes column
        ' "7". A negative number throws OverflowException, and text that is not a number throws
        ' InvalidCastException. Columns added before the failing name stay in the table.
        Dim value As UInteger
        For Each state As String In states
            value = state
            ' Two inputs that normalise to the same number, such as "3" and "03", collide here and
            ' throw DuplicateNameException.
            logisticsTable.Columns.Add(value.ToString, Type.GetType("System.Object"))
        Next
    End Sub

    ' Ci ha pensato LogicQS ad aggiungere/aggiornare nelle righe giuste le colonne relative allo stato
    Public Sub addUpdateDataLogic(ByRef state As String, ByRef ob As Object, ByRef NewLogic As Boolean)
        ' With NewLogic True this starts a new row holding the control in column state. Otherwise
        ' it fills column state of the last row with a ParameterBox that has ob as properties and
        ' no events. The update calls for a control must come right after its opening call, with
        ' no other control started in between.
        If NewLogic Then ' Se inizi una logica di stato
            Dim dr As DataRow = logisticsTable.NewRow()
            dr.Item(state) = New ObjBox(ob)
            logisticsTable.Rows.Add(dr)
        Else
            ' With an empty table this index is -1 and the call throws.
            Dim dr As DataRow = logisticsTable.Rows(logisticsTable.Rows.Count - 1)
            dr.Item(state) = New ParameterBox(ob, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Builds the rows for five strip items. states needs at least six entries: states(0) is the
    ''' object column and states(1) to states(5) are state columns. objects needs at least five
    ''' entries. Every entry only sets Enabled. Resulting Enabled for states 1 to 5: objects(0) T F
    ''' F F F; objects(1) and objects(2) F F F F T; objects(3) F T T F F; objects(4) F T T F T.
    ''' </summary>
    Public Sub addDefaultStripMenu(ByRef states() As String, ByRef objects() As Object)
        Dim propEn As New Properties
        Dim propVis As Properties
        Dim propRO As Properties
        Dim propText As Properties
        Dim propBackC As Properties

        Dim ob As Object

        ' Whatever the variable names say, every Properties built in this method carries only an
        ' EnabledProperty entry.
        propEn.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        propVis = New Properties : propVis.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        propRO = New Properties : propRO.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        propText = New Properties : propText.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        propBackC = New Properties : propBackC.addSetProperty(Properties.ManProperties.EnabledProperty, False)

        ' Each block is one addDataLogic followed by five updates. The updates always target the
        ' last row, so no other row may be added inside a block.
        ob = objects(0)
        addDataLogic(states(0), ob)
        updateDataLogic(states(1), propEn)
        updateDataLogic(states(2), propVis)
        updateDataLogic(states(3), propRO)
        updateDataLogic(states(4), propText)
        updateDataLogic(states(5), propBackC)

        ' Fresh instances are made instead of changing the old ones, because the rows already
        ' written keep references to those Properties. Changing them in place would change
        ' objects(0) as well. propVis, propRO and propText are not renewed, so objects(0) and
        ' objects(1) share those three instances.
        propEn = New Properties : propEn.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        propBackC = New Properties : propBackC.addSetProperty(Properties.ManProperties.EnabledProperty, True)

        ob = objects(1)
        addDataLogic(states(0), ob)
        updateDataLogic(states(1), propEn)
        updateDataLogic(states(2), propVis)
        updateDataLogic(states(3), propRO)
        updateDataLogic(states(4), propText)
        updateDataLogic(states(5), propBackC)

        ' Copies the finished row of objects(1) as a new row for objects(2). This must run after
        ' the five updates of objects(1), so the copy carries them. It must also run before the
        ' next addDataLogic, since the updates after that go to the last row.
        sameDataLogic(states(0), objects(1), objects(2))
        ' New instances again, so the rows of objects(0) to objects(2) keep their values. propEn
        ' is reused as it stands, with False, and so is propText.
        propBackC = New Properties : propBackC.addSetProperty(Properties.ManProperties.EnabledProperty, False)
        propVis = New Properties : propVis.addSetProperty(Properties.ManProperties.EnabledProperty, True)
        propRO = New Properties : propRO.addSetProperty(Properties.ManProperties.EnabledProperty, True)

        ob = objects(3)
        addDataLogic(states(0), ob)
        updateDataLogic(states(1), propEn)
        updateDataLogic(states(2), propVis)
        updateDataLogic(states(3), propRO)
        updateDataLogic(states(4), propText)
        updateDataLogic(states(5), propBackC)

        ' objects(4) differs from objects(3) only in states(5).
        propBackC = New Properties : propBackC.addSetProperty(Properties.ManProperties.EnabledProperty, True)

        ob = objects(4)
        addDataLogic(states(0), ob)
        updateDataLogic(states(1), propEn)
        updateDataLogic(states(2), propVis)
        updateDataLogic(states(3), propRO)
        updateDataLogic(states(4), propText)
        updateDataLogic(states(5), propBackC)

        ' Se ci sono problemi è da aggiungere un'altro stato in SameDataLogic

    End Sub

    ''' <summary>
    ''' Starts the row for a control, storing it in column ObjectState inside an ObjBox together
    ''' with category and tag. An omitted category is Nothing for Integer, which is 0. The
    ''' updateDataLogic calls that follow fill this row.
    ''' </summary>
    Public Sub addDataLogic(ByRef ObjectState As String, ByRef ob As Object, Optional ByRef category As Integer = Nothing, Optional ByRef tag As Object = Nothing)
        Dim dr As DataRow = logisticsTable.NewRow()
        dr.Item(ObjectState) = New ObjBox(ob, category, tag)
        logisticsTable.Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' Sets column state of the most recently added row, so at least one row must exist. The cell
    ''' is replaced, so a second call for the same state discards the first. This overload stores no
    ''' events.
    ''' </summary>
    Public Sub updateDataLogic(ByRef state As String, ByRef ob As Properties)
        Dim dr As DataRow = logisticsTable.Rows(logisticsTable.Rows.Count - 1)
        dr.Item(state) = New ParameterBox(ob, Nothing)
    End Sub

    ''' <summary>
    ''' Same as the overload above but also stores events. Handlers only reach a control through
    ''' this overload.
    ''' </summary>
    Public Sub updateDataLogic(ByRef state As String, ByRef ob As Properties, ByRef events As Events)
        Dim dr As DataRow = logisticsTable.Rows(logisticsTable.Rows.Count - 1)
        dr.Item(state) = New ParameterBox(ob, events)
    End Sub

    ''' <summary>
    ''' Adds a row for obDestination with a copy of every state cell of the first row whose control
    ''' equals obSource. Later matches are ignored. If no row matches, nothing is added.
    ''' </summary>
    Public Sub sameDataLogic(ByRef ObjectState As String, ByRef obSource As Object, ByRef obDestination As Object)
        Dim o As Object
        For Each dr As DataRow In logisticsTable.Rows
            ' Every row needs an ObjBox in column ObjectState; a DBNull cell there fails the cast.
            o = CType(dr.Item(ObjectState), ObjBox).ObjectRef
            If Not o Is Nothing Then ' Se l'oggetto esiste allora
                If o.Equals(obSource) Then ' Se l'oggetto è lo stesso
                    Dim dr2 As DataRow = logisticsTable.NewRow()
                    ' The new row holds the same ParameterBox references as the source row. Both
                    ' controls therefore use the same Properties and Events objects, and a GetP
                    ' value read for one also shows for the other.
                    dr2.ItemArray = dr.ItemArray
                    ' Only the object cell is replaced, built by ObjBox.cloneObject from the
                    ' source box and obDestination.
                    dr2.Item(ObjectState) = ObjBox.cloneObject(CType(dr.Item(ObjectState), ObjBox), obDestination)
                    logisticsTable.Rows.Add(dr2)
                    ' Only the first match is copied, and the loop never goes on to the row it has
                    ' just added.
                    Return
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies a state to every row with no category overrides. ob is the name of the object
    ''' column, not a control.
    ''' </summary>
    Public Sub loadDataLogic(ByRef ob As String, ByRef state As String)
        publicEvents = Nothing
        publicProperties = Nothing
        publicCategory = Nothing
        elaborateStatus(ob, state)
    End Sub

    ''' <summary>
    ''' Same, except that each control's category may replace the row's Properties for this state.
    ''' The rule is described in logicToolStripButton.
    ''' </summary>
    Public Sub loadDataLogic(ByRef ob As String, ByRef state As String, ByRef categories As WorksCategory)
        publicEvents = Nothing
        publicProperties = Nothing
        publicCategory = categories
        elaborateStatus(ob, state)
    End Sub

    ''' <summary>
    ''' Both column names are checked before any control is touched. A missing column shows an error
    ''' box and nothing is applied. Rows are applied in the order they were added.
    ''' </summary>
    Private Sub elaborateStatus(ByRef ob As String, ByRef state As String)
        If Not logisticsTable.Columns.Contains(ob) Then
            MessageBox.Show("Accesso ad una colonna non presente da parte dell'oggetto!", "Errore accesso colonna", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If Not logisticsTable.Columns.Contains(state) Then
            MessageBox.Show("Accesso ad una colonna non presente da parte dello stato!", "Errore accesso colonna", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim objectBox As ObjBox
        Dim parBox As ParameterBox
        For Each dr As DataRow In logisticsTable.Rows
            ' Every row needs an ObjBox in column ob, otherwise this cast fails.
            objectBox = CType(dr.Item(ob), ObjBox)
            ' A row with no cell for this state is left alone, so that control keeps whatever an
            ' earlier state gave it.
            If Not IsDBNull(dr.Item(state)) Then ' Se ci sono proprietà
                parBox = CType(dr.Item(state), ParameterBox)
                ' Both fields are set again for every row, so a category override chosen for one
                ' control does not carry over to the next.
                publicProperties = parBox.Properties
                publicEvents = parBox.Events
                ' The logic methods take the state as Integer, so the column name is converted
                ' here. For example "3" becomes 3, and a name that is not a whole number throws
                ' InvalidCastException.
                If TypeOf objectBox.ObjectRef Is ToolStripButton Then ' Se è un bottone
                    logicToolStripButton(objectBox, state) ' applica i cambiamenti dello stato
                ElseIf TypeOf objectBox.ObjectRef Is Button Then ' ToolStripButton and Button are different!
                    logicButton(objectBox, state)
                ElseIf TypeOf objectBox.ObjectRef Is TextBox Then ' Tipo TextBox
                    logicTextBox(objectBox, state)
                ElseIf TypeOf objectBox.ObjectRef Is MaskedTextBox Then ' Tipo MaskedTextBox
                    logicMaskedTextBox(objectBox, state)
                ElseIf TypeOf objectBox.ObjectRef Is ComboBox Then ' Tipo ComboBox
                    logicComboBox(objectBox, state)
                ElseIf TypeOf objectBox.ObjectRef Is DataGridView Then ' Tipo DataGridView
                    logicDataGridView(objectBox, state)
                ElseIf TypeOf objectBox.ObjectRef Is DateTimePicker Then ' Tipo DateTimePicker
                    logicDateTimePicker(objectBox, state)
                ElseIf TypeOf objectBox.ObjectRef Is CheckBox Then ' Tipo CheckBox
                    logicCheckBox(objectBox, state)
                ElseIf TypeOf objectBox.ObjectRef Is RadioButton Then ' Tipo RadioButton
                    logicRadioButton(objectBox, state)
                ElseIf TypeOf objectBox.ObjectRef Is NumericUpDown Then ' Tipo NumericUpDown
                    logicNumericUpDown(objectBox, state)
                ElseIf TypeOf objectBox.ObjectRef Is GroupBox Then ' Tipo GroupBox
                    logicGroupBox(objectBox, state)
                ElseIf TypeOf objectBox.ObjectRef Is PictureBox Then ' Tipo PictureBox
                    logicPictureBox(objectBox, state)
                Else
                    ' This is only a notice, and the loop goes on with the next row. Any control
                    ' type not listed above, Label for example, ends here.
                    MessageBox.Show(objectBox.ObjectRef.ToString, "Tipo non riconosciuto", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the registered controls of the same type as objGra; objGra is used only for its
    ''' type. colOb is the object column. Only ToolStripButton, Button, TextBox, ComboBox,
    ''' DataGridView, CheckBox and NumericUpDown are handled. Any other type, MaskedTextBox and
    ''' RadioButton included, gives Nothing rather than an empty array.
    ''' </summary>
    Public Function getListObjectByType(ByRef colOb As String, ByRef objGra As Object) As Object()
        Dim objectBox As ObjBox
        If TypeOf objGra Is ToolStripButton Then
            Dim listOb As New List(Of ToolStripButton)
            For Each dr As DataRow In logisticsTable.Rows
                objectBox = CType(dr.Item(colOb), ObjBox)
                If TypeOf objectBox.ObjectRef Is ToolStripButton Then listOb.Add(CType(objectBox.ObjectRef, ToolStripButton))
            Next
            ' The array is in row order, and a control registered in more than one row appears
            ' more than once.
            Return listOb.ToArray()
        ElseIf TypeOf objGra Is Button Then
            Dim listOb As New List(Of Button)
            For Each dr As DataRow In logisticsTable.Rows
                objectBox = CType(dr.Item(colOb), ObjBox)
                If TypeOf objectBox.ObjectRef Is Button Then listOb.Add(CType(objectBox.ObjectRef, Button))
            Next
            Return listOb.ToArray()
        ElseIf TypeOf objGra Is TextBox Then
            Dim listOb As New List(Of TextBox)
            For Each dr As DataRow In logisticsTable.Rows
                objectBox = CType(dr.Item(colOb), ObjBox)
                If TypeOf objectBox.ObjectRef Is TextBox Then listOb.Add(CType(objectBox.ObjectRef, TextBox))
            Next
            Return listOb.ToArray()
        ElseIf TypeOf objGra Is ComboBox Then
            Dim listOb As New List(Of ComboBox)
            For Each dr As DataRow In logisticsTable.Rows
                objectBox = CType(dr.Item(colOb), ObjBox)
                If TypeOf objectBox.ObjectRef Is ComboBox Then listOb.Add(CType(objectBox.ObjectRef, ComboBox))
            Next
            Return listOb.ToArray()
        ElseIf TypeOf objGra Is DataGridView Then
            Dim listOb As New List(Of DataGridView)
            For Each dr As DataRow In logisticsTable.Rows
                objectBox = CType(dr.Item(colOb), ObjBox)
                If TypeOf objectBox.ObjectRef Is DataGridView Then listOb.Add(CType(objectBox.ObjectRef, DataGridView))
            Next
            Return listOb.ToArray()
        ElseIf TypeOf objGra Is CheckBox Then
            Dim listOb As New List(Of CheckBox)
            For Each dr As DataRow In logisticsTable.Rows
                objectBox = CType(dr.Item(colOb), ObjBox)
                If TypeOf objectBox.ObjectRef Is CheckBox Then listOb.Add(CType(objectBox.ObjectRef, CheckBox))
            Next
            Return listOb.ToArray()
        ElseIf TypeOf objGra Is NumericUpDown Then
            Dim listOb As New List(Of NumericUpDown)
            For Each dr As DataRow In logisticsTable.Rows
                objectBox = CType(dr.Item(colOb), ObjBox)
                If TypeOf objectBox.ObjectRef Is NumericUpDown Then listOb.Add(CType(objectBox.ObjectRef, NumericUpDown))
            Next
            Return listOb.ToArray()
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the DataRow of every entry in row order, not the controls. Callers take the ObjBox
    ''' out of the rows themselves.
    ''' </summary>
    Public Function getListObjects(ByRef colOb As String) As Object()
        Dim ob As New List(Of Object)
        For Each dr As DataRow In logisticsTable.Rows
            ob.Add(dr)
        Next
        Return ob.ToArray()
    End Function

    ' Successivamente alla verifica che l'oggetto sia un bottone, il sistema confronta i dati contenuti nella tabella con qullo che è l'oggetto
    ' e gli applica le proprietà.
    Private Sub logicToolStripButton(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objButt As ToolStripButton = CType(objectBox.ObjectRef, ToolStripButton)

        ' Category override, repeated in every logic method below. If a category set was given and
        ' it knows this control's category, that category's Properties for this state replace the
        ' row's. The exception is when both carry equal tags; then the row's own Properties stay.
        ' Events always come from the row.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            ' An unknown category leaves the row's Properties in force.
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                ' Leaving here means the control gets neither properties nor events for this
                ' state, even if its row has them.
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                ' This is a late-bound comparison. Numbers and strings compare by value, but tags
                ' of types with no <> operator make this line throw.
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        ' Properties are applied before events. A handler that this same state adds is therefore
        ' not yet attached when these values change.
        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicToolStripButton(prop, objButt)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsToolStripButton(data, objButt)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicToolStripButton(ByVal prop As DataRow, ByRef objTSB As ToolStripButton)
        ' Layout of a property row, used by every support method. Item(0) is the ManProperties
        ' value and Item(1) is GetSet. Item(2) is an index and Item(3) an indexable holder for the
        ' value. Example: (EnabledProperty, SetP, 0, {False}) sets Enabled to False. With GetP,
        ' the control's current Enabled is written into Item(3)(0). Values go through late-bound
        ' conversion, so a stored value must convert to the property's type.
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                ' Any value other than GetP is treated as a set.
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            ' Shows two boxes, one naming the property and one the control. The loop in the caller
            ' still applies the remaining properties.
            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty logicStripButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty logicStripButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ''' <summary>
    ''' Layout of an event row, used by every events method. Item(0) is the ManEvents value, Item(1)
    ''' is AddRemHandler and Item(2) is the delegate.
    ''' </summary>
    Private Sub supportEventsToolStripButton(ByRef dataEvents As DataRow, ByRef objTSB As ToolStripButton)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        ' The delegate must be an EventHandler. Any other delegate type fails this cast before the
        ' event kind is looked at.
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                ' Any value other than AddEvent removes the handler.
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    ' Each load that adds a handler subscribes it again. Loading the same state
                    ' twice therefore makes the handler run twice per click, and RemoveHandler
                    ' takes off one subscription at a time.
                    AddHandler objTSB.Click, hand
                Else
                    RemoveHandler objTSB.Click, hand
                End If

            Case Events.ManEvents.CheckedChanged
                ' non funziona
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.CheckedChanged, hand
                Else
                    RemoveHandler objTSB.CheckedChanged, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsToolStripButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsToolStripButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ''' <summary>
    ''' Same scheme as logicToolStripButton, for a Windows Forms Button.
    ''' </summary>
    Private Sub logicButton(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objButt As Button = CType(objectBox.ObjectRef, Button)

        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicButton(prop, objButt)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsButton(data, objButt)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicButton(ByRef prop As DataRow, ByRef objTSB As Button)
        ' Reading Visible on a control returns False while any parent is hidden. A GetP entry
        ' therefore records whether the control is actually shown, not the value last set.
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty logicButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty logicButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ''' <summary>
    ''' Only ClickEvent is handled for Button; every other event ends in the message.
    ''' </summary>
    Private Sub supportEventsButton(ByRef dataEvents As DataRow, ByRef objTSB As Button)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, hand
                Else
                    RemoveHandler objTSB.Click, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub



    ' Successivamente alla verifica che l'oggetto sia un bottone, il sistema confronta i dati contenuti nella tabella con qullo che è l'oggetto
    ' e gli applica le proprietà.
    Private Sub logicTextBox(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objText As TextBox = CType(objectBox.ObjectRef, TextBox)

        ' Same category rule as logicToolStripButton.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicTextBox(prop, objText)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsTextBox(data, objText)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicTextBox(ByRef prop As DataRow, ByRef objTSB As TextBox)
        ' On top of the common entries, TextBox handles ReadOnly and the two selection entries.
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.ReadOnlyProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.ReadOnly ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.ReadOnly = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.SelectAllProperty
                ' This runs whatever Item(1) holds. Focus comes first. HideSelection is turned off
                ' so the selected text stays highlighted after focus moves elsewhere.
                objTSB.Focus()
                objTSB.HideSelection = False
                objTSB.SelectAll() ' questa in realtà non è una property get

            ' Accepted and does nothing, so it does not reach the unhandled-property message.
            Case Properties.ManProperties.DeselectAllProperty
                ' non è una property get

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty logicTextBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty logicTextBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ''' <summary>
    ''' Unlike most of the events methods, an Item(1) that is neither AddEvent nor RemEvent leaves
    ''' the handler untouched here.
    ''' </summary>
    Private Sub supportEventsTextBox(ByRef dataEvents As DataRow, ByRef objTSB As TextBox)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, hand
                ElseIf dataEvents.Item(1) = Events.AddRemHandler.RemEvent Then
                    RemoveHandler objTSB.Click, hand
                End If

            Case Events.ManEvents.DoubleClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.DoubleClick, hand
                ElseIf dataEvents.Item(1) = Events.AddRemHandler.RemEvent Then
                    RemoveHandler objTSB.DoubleClick, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsTextBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsTextBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub logicMaskedTextBox(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objText As MaskedTextBox = CType(objectBox.ObjectRef, MaskedTextBox)

        ' Same category rule as logicToolStripButton.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicMaskTextBox(prop, objText)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsMaskedTextBox(data, objText)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicMaskTextBox(ByRef prop As DataRow, ByRef objTSB As MaskedTextBox)
        ' Mirrors supportLogicTextBox entry for entry. Its message boxes carry the logicTextBox
        ' title.
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.ReadOnlyProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.ReadOnly ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.ReadOnly = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.SelectAllProperty
                objTSB.Focus()
                objTSB.HideSelection = False
                objTSB.SelectAll() ' questa in realtà non è una property get

            Case Properties.ManProperties.DeselectAllProperty
                ' non è una property get

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty logicTextBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty logicTextBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors supportEventsTextBox, including the explicit RemEvent check.
    ''' </summary>
    Private Sub supportEventsMaskedTextBox(ByRef dataEvents As DataRow, ByRef objTSB As MaskedTextBox)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, hand
                ElseIf dataEvents.Item(1) = Events.AddRemHandler.RemEvent Then
                    RemoveHandler objTSB.Click, hand
                End If

            Case Events.ManEvents.DoubleClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.DoubleClick, hand
                ElseIf dataEvents.Item(1) = Events.AddRemHandler.RemEvent Then
                    RemoveHandler objTSB.DoubleClick, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsMaskedTextBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsMaskedTextBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub logicComboBox(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objComboB As ComboBox = CType(objectBox.ObjectRef, ComboBox)

        ' Same category rule as logicToolStripButton.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicComboBox(prop, objComboB)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsComboBox(data, objComboB)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicComboBox(ByRef prop As DataRow, ByRef objTSB As ComboBox)
        ' There is no ReadOnly entry for ComboBox, so ReadOnlyProperty ends in the message.
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.ItemsClearProperty
                ' Clears only on SetP; GetP and any other value do nothing.
                If prop.Item(1) = Properties.GetSet.SetP Then
                    objTSB.Items.Clear()
                End If
                ' non è una propriety

            Case Properties.ManProperties.SelectedIndexProperty
                ' Setting -1 clears the selection, and an index outside the items throws
                ' ArgumentOutOfRangeException. An ItemsClear entry listed earlier in the same
                ' Properties leaves no items, after which only -1 is valid.
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.SelectedIndex ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.SelectedIndex = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.DroppedDownProperty
                ' True opens the drop-down list and False closes it.
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.DroppedDown ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.DroppedDown = prop.Item(3)(prop.Item(2))
                End If

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty logicComboBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty logicComboBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ''' <summary>
    ''' The delegate may be an EventHandler or a MouseEventHandler, and the variable not used stays
    ''' Nothing. Click needs an EventHandler and MouseDoubleClickEvent a MouseEventHandler; with the
    ''' other kind, Nothing is passed. Any other delegate type fails the MouseEventHandler cast.
    ''' </summary>
    Private Sub supportEventsComboBox(ByRef dataEvents As DataRow, ByRef objTSB As ComboBox)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim handNorm As EventHandler = Nothing
        Dim handMouse As MouseEventHandler = Nothing
        If TypeOf dataEvents.Item(2) Is EventHandler Then
            handNorm = CType(dataEvents.Item(2), EventHandler)
        Else
            handMouse = CType(dataEvents.Item(2), MouseEventHandler)
        End If

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, handNorm
                Else
                    RemoveHandler objTSB.Click, handNorm
                End If

            Case Events.ManEvents.MouseDoubleClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.MouseDoubleClick, handMouse
                Else
                    RemoveHandler objTSB.MouseDoubleClick, handMouse
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsComboBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsComboBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub logicDataGridView(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objComboB As DataGridView = CType(objectBox.ObjectRef, DataGridView)

        ' Same category rule as logicToolStripButton.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicDataGridView(prop, objComboB)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsDataGridView(data, objComboB)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicDataGridView(ByRef prop As DataRow, ByRef objTSB As DataGridView)
        ' DataGridView handles ReadOnly and RowsClear but has no Text entry.
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.ReadOnlyProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.ReadOnly ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.ReadOnly = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.RowsClearProperty
                ' Clears only on SetP. Rows.Clear throws InvalidOperationException while the grid
                ' is bound to a DataSource.
                If prop.Item(1) = Properties.GetSet.SetP Then
                    objTSB.Rows.Clear()
                End If
                ' Questa non è una properties

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty logicDataGridView", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty logicDataGridView", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ''' <summary>
    ''' Click and DoubleClick both need an EventHandler.
    ''' </summary>
    Private Sub supportEventsDataGridView(ByRef dataEvents As DataRow, ByRef objTSB As DataGridView)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, hand
                Else
                    RemoveHandler objTSB.Click, hand
                End If

            Case Events.ManEvents.DoubleClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.DoubleClick, hand
                Else
                    RemoveHandler objTSB.DoubleClick, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsDataGridView", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsDataGridView", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub logicDateTimePicker(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objText As DateTimePicker = CType(objectBox.ObjectRef, DateTimePicker)

        ' Same category rule as logicToolStripButton.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicDateTimePicker(prop, objText)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsDateTimePicker(data, objText)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicDateTimePicker(ByRef prop As DataRow, ByRef objTSB As DateTimePicker)
        ' DateTimePicker adds Value and has no ReadOnly entry.
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.ValueProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Value ' Prende lo stato della proprietà e copia nella tabella
                Else
                    ' A date outside MinDate to MaxDate throws ArgumentOutOfRangeException.
                    objTSB.Value = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty logicDateTimePicker", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty logicDateTimePicker", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub supportEventsDateTimePicker(ByRef dataEvents As DataRow, ByRef objTSB As DateTimePicker)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, hand
                Else
                    RemoveHandler objTSB.Click, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsDateTimePicker", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsDateTimePicker", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ' Successivamente alla verifica che l'oggetto sia un bottone, il sistema confronta i dati contenuti nella tabella con qullo che è l'oggetto
    ' e gli applica le proprietà.
    Private Sub logicCheckBox(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objCheck As CheckBox = CType(objectBox.ObjectRef, CheckBox)

        ' Same category rule as logicToolStripButton.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicCheckBox(prop, objCheck)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsCheckBox(data, objCheck)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicCheckBox(ByRef prop As DataRow, ByRef objTSB As CheckBox)
        ' CheckBox adds Checked on top of the common entries.
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.CheckedProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Checked ' Prende lo stato della proprietà e copia nella tabella
                Else
                    ' Setting Checked raises CheckedChanged for handlers attached by earlier
                    ' loads. Handlers listed in this state's own events are only attached after
                    ' all properties.
                    objTSB.Checked = prop.Item(3)(prop.Item(2))
                End If

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty logicCheckBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty logicCheckBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ''' <summary>
    ''' CheckedChanged takes an EventHandler, like Click.
    ''' </summary>
    Private Sub supportEventsCheckBox(ByRef dataEvents As DataRow, ByRef objTSB As CheckBox)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, hand
                Else
                    RemoveHandler objTSB.Click, hand
                End If

            Case Events.ManEvents.CheckedChanged
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.CheckedChanged, hand
                Else
                    RemoveHandler objTSB.CheckedChanged, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsCheckBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsCheckBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    ' Successivamente alla verifica che l'oggetto sia un bottone, il sistema confronta i dati contenuti nella tabella con qullo che è l'oggetto
    ' e gli applica le proprietà.
    Private Sub logicRadioButton(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objCheck As RadioButton = CType(objectBox.ObjectRef, RadioButton)

        ' Same category rule as logicToolStripButton.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicRadioButton(prop, objCheck)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsRadioButton(data, objCheck)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicRadioButton(ByRef prop As DataRow, ByRef objTSB As RadioButton)
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.CheckedProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Checked ' Prende lo stato della proprietà e copia nella tabella
                Else
                    ' With AutoCheck on, checking a RadioButton unchecks the other RadioButtons in
                    ' the same container, and their CheckedChanged handlers run as well.
                    objTSB.Checked = prop.Item(3)(prop.Item(2))
                End If

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty supportLogicRadioButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportLogicRadioButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub supportEventsRadioButton(ByRef dataEvents As DataRow, ByRef objTSB As RadioButton)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, hand
                Else
                    RemoveHandler objTSB.Click, hand
                End If

            Case Events.ManEvents.CheckedChanged
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.CheckedChanged, hand
                Else
                    RemoveHandler objTSB.CheckedChanged, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsRadioButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsRadioButton", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub logicNumericUpDown(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objNum As NumericUpDown = CType(objectBox.ObjectRef, NumericUpDown)

        ' Same category rule as logicToolStripButton.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicNumericUpDown(prop, objNum)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsNumericUpDown(data, objNum)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicNumericUpDown(ByRef prop As DataRow, ByRef objTSB As NumericUpDown)
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.ValueProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Value ' Prende lo stato della proprietà e copia nella tabella
                Else
                    ' The stored value is converted to Decimal. A value outside Minimum to Maximum
                    ' throws ArgumentOutOfRangeException.
                    objTSB.Value = prop.Item(3)(prop.Item(2))
                End If

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty logicNumericUpDown", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty logicNumericUpDown", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub supportEventsNumericUpDown(ByRef dataEvents As DataRow, ByRef objTSB As NumericUpDown)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, hand
                Else
                    RemoveHandler objTSB.Click, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsNumericUpDown", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsNumericUpDown", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub logicGroupBox(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objGroup As GroupBox = CType(objectBox.ObjectRef, GroupBox)

        ' Same category rule as logicToolStripButton.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicGroupBox(prop, objGroup)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsGroupBox(data, objGroup)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicGroupBox(ByRef prop As DataRow, ByRef objTSB As GroupBox)
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                ' Disabling a GroupBox also disables every control inside it, whatever their own
                ' rows set. While it stays disabled, a GetP on Enabled for those controls reads
                ' False.
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty supportLogicGroupBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportLogicGroupBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub supportEventsGroupBox(ByRef dataEvents As DataRow, ByRef objTSB As GroupBox)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, hand
                Else
                    RemoveHandler objTSB.Click, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsGroupBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsGroupBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub logicPictureBox(ByRef objectBox As ObjBox, ByRef state As Integer)
        ' Attraverso ad ObjectRef che è di tipo Object ho ottenuto il bottone da formattare
        Dim objPic As PictureBox = CType(objectBox.ObjectRef, PictureBox)

        ' Same category rule as logicToolStripButton.
        If Not publicCategory Is Nothing Then
            Dim cat As WorksCategory.Category = publicCategory.checkCategory(objectBox.Category)
            If Not cat Is Nothing Then
                Dim customProperty As Properties = cat(state)
                If customProperty Is Nothing Then ' Non ci sono proprietà speciali successivamente scartate
                    Exit Sub
                End If
                If objectBox.tagObject <> customProperty.tagObject Then
                    publicProperties = customProperty
                End If
            End If
        End If

        If Not publicProperties Is Nothing Then
            For Each prop As DataRow In publicProperties.properties()
                supportLogicPictureBox(prop, objPic)
            Next
        End If
        If Not publicEvents Is Nothing Then
            For Each data As DataRow In publicEvents.events()
                supportEventsPictureBox(data, objPic)
            Next
        End If
    End Sub

    ' Questa funzione è importante perché contiene la chiave di lettura delle proprietà. Se si capisce come è strutturata, quasi
    ' sicuramente si saprà applicare proprietà anche di oggetti non presenti nel progetto.
    Private Sub supportLogicPictureBox(ByRef prop As DataRow, ByRef objTSB As PictureBox)
        ' ImageProperty is handled only for PictureBox.
        Select Case prop.Item(0)    ' Property
            Case Properties.ManProperties.EnabledProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Enabled ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Enabled = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.VisibleProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Visible ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Visible = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.TextProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Text ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Text = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.BackColorProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.BackColor ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.BackColor = prop.Item(3)(prop.Item(2))
                End If

            Case Properties.ManProperties.ImageProperty
                If prop.Item(1) = Properties.GetSet.GetP Then
                    prop.Item(3)(prop.Item(2)) = objTSB.Image ' Prende lo stato della proprietà e copia nella tabella
                Else
                    objTSB.Image = prop.Item(3)(prop.Item(2))
                End If

            Case Else
                Dim str As String = "Property non gestita: "
                str &= CType(prop.Item(0), Properties.ManProperties).ToString
                MessageBox.Show(str, "WorksProperty supportLogicPictureBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportLogicPictureBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub supportEventsPictureBox(ByRef dataEvents As DataRow, ByRef objTSB As PictureBox)
        Dim maneve As Events.ManEvents = CType(dataEvents.Item(0), Events.ManEvents)
        Dim hand As EventHandler = CType(dataEvents.Item(2), EventHandler)

        Select Case maneve
            Case Events.ManEvents.ClickEvent
                If dataEvents.Item(1) = Events.AddRemHandler.AddEvent Then
                    AddHandler objTSB.Click, hand
                Else
                    RemoveHandler objTSB.Click, hand
                End If

            Case Else
                Dim str As String = "Evento non gestito: "
                str &= CType(maneve, Events.ManEvents).ToString
                MessageBox.Show(str, "WorksProperty supportEventsPictureBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MessageBox.Show(objTSB.ToString, "WorksProperty supportEventsPictureBox", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

End Class
