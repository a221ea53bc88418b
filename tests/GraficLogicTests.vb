Imports Xunit
Imports GraficLogic

Public Class GraficLogicTests
    ''' <summary>
    ''' Counts calls of Changed, to show whether a state left the handler attached.
    ''' </summary>
    Private changes As Integer

    Private Sub Changed(sender As Object, e As EventArgs)
        changes += 1
    End Sub

    Private Shared Function SetProps(prop As Properties.ManProperties, value As Object) As Properties
        Dim p As New Properties
        p.addSetProperty(prop, value)
        Return p
    End Function

    <Fact>
    Public Sub StateSetsControlProperties()
        Dim logic As New WorksProperty
        logic.addState(0) : logic.addState(1) : logic.addState(2)
        Dim box As New TextBox
        Dim p As Properties = SetProps(Properties.ManProperties.TextProperty, "ciao")
        p.addSetProperty(Properties.ManProperties.ReadOnlyProperty, True)
        logic.addDataLogic(0, box)
        ' updateDataLogic fills the cell of the control added last, so each addDataLogic is
        ' followed by the updates for its states; the next test repeats this pattern per control.
        logic.updateDataLogic(1, p)
        ' Loading state 1 for group 0 applies its properties to the group's controls, Text and
        ' ReadOnly here.
        logic.loadDataLogic(0, 1)
        Assert.Equal("ciao", box.Text)
        Assert.True(box.ReadOnly)
        ' a state with no cell for the control leaves it as it is
        logic.loadDataLogic(0, 2)
        Assert.Equal("ciao", box.Text)
    End Sub

    <Fact>
    Public Sub GetStateCopiesBackAndSetStateWritesFromStore()
        ' the form pattern: one store slot per control, state 5 reads the controls, state 6 writes them
        Dim store(1) As Object
        Dim logic As New WorksProperty
        logic.addState(0) : logic.addState(5) : logic.addState(6)
        Dim check As New CheckBox, text As New TextBox
        Dim getP As New Properties, setP As New Properties
        ' GetP copies the control's Checked into store(0) and SetP writes store(0) back to it.
        ' Both refer to the same array, so the test sees the values.
        getP.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.GetP, 0, store)
        setP.addProperty(Properties.ManProperties.CheckedProperty, Properties.GetSet.SetP, 0, store)
        logic.addDataLogic(0, check, 0, True)
        logic.updateDataLogic(5, getP)
        logic.updateDataLogic(6, setP)
        ' New objects are built for the text box because the previous ones are already attached to
        ' the check box.
        getP = New Properties : setP = New Properties
        getP.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, 1, store)
        setP.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.SetP, 1, store)
        logic.addDataLogic(0, text, 0, True)
        logic.updateDataLogic(5, getP)
        logic.updateDataLogic(6, setP)

        check.Checked = True : text.Text = "msg"
        logic.loadDataLogic(0, 5)
        Assert.Equal(New Object() {True, "msg"}, store)
        store(0) = False : store(1) = "new"
        logic.loadDataLogic(0, 6)
        Assert.False(check.Checked)
        Assert.Equal("new", text.Text)
    End Sub

    <Fact>
    Public Sub StateAttachesAndDetachesHandlers()
        Dim logic As New WorksProperty
        logic.addState(0) : logic.addState(1) : logic.addState(2)
        Dim check As New CheckBox
        Dim add As New Events, remove As New Events
        add.addEvent(Events.ManEvents.CheckedChanged, Events.AddRemHandler.AddEvent, AddressOf Changed)
        remove.addEvent(Events.ManEvents.CheckedChanged, Events.AddRemHandler.RemEvent, AddressOf Changed)
        logic.addDataLogic(0, check)
        logic.updateDataLogic(1, SetProps(Properties.ManProperties.EnabledProperty, True), add)
        logic.updateDataLogic(2, SetProps(Properties.ManProperties.EnabledProperty, False), remove)
        ' State 1 attaches Changed and enables the box, and state 2 detaches it and disables the
        ' box, so the second toggle leaves the count at 1.
        logic.loadDataLogic(0, 1)
        check.Checked = True
        Assert.Equal(1, changes)
        logic.loadDataLogic(0, 2)
        check.Checked = False
        Assert.Equal(1, changes)
        Assert.False(check.Enabled)
    End Sub

    <Fact>
    Public Sub FirstEntryWinsInPropertiesAndEvents()
        Dim p As Properties = SetProps(Properties.ManProperties.TextProperty, "a")
        p.addSetProperty(Properties.ManProperties.TextProperty, "b")
        p.addProperty(Properties.ManProperties.TextProperty, Properties.GetSet.GetP, 0, New Object(0) {})
        ' Only the first entry per property and direction is kept: the second Text set is dropped
        ' but the Text get still counts, giving 2. Index 3 of an entry holds the values, whose
        ' first is "a".
        Assert.Equal(2, p.properties.Count)
        Assert.Equal("a", p.properties(0)(3)(0))
        Dim merged As New Properties
        merged.addRange(New Properties() {p, SetProps(Properties.ManProperties.TextProperty, "c")})
        ' addRange follows the same rule, so the Text set carrying "c" is dropped.
        Assert.Equal(2, merged.properties.Count)

        Dim ev As New Events
        Assert.True(ev.checkEvent(Events.ManEvents.ClickEvent))
        ev.addEvent(Events.ManEvents.ClickEvent, Events.AddRemHandler.RemEvent, AddressOf Changed)
        ev.addEvent(Events.ManEvents.ClickEvent, Events.AddRemHandler.RemEvent, AddressOf Changed)
        ev.addEvent(Events.ManEvents.ClickEvent, Events.AddRemHandler.AddEvent, AddressOf Changed)
        ' The second RemEvent for Click is dropped and the AddEvent kept, so three calls give two
        ' entries, and checkEvent no longer reports the event free.
        Assert.Equal(2, ev.events.Count)
        Assert.False(ev.checkEvent(Events.ManEvents.ClickEvent))
    End Sub

    <Fact>
    Public Sub SameLogicCopiesARowAndRangeStatesNormalise()
        Dim logic As New WorksProperty
        logic.addRangeState(New String() {"0", "01", "002"})
        ' State names are read as numbers, so "01" and "002" become 1 and 2, and a later "2" is a
        ' duplicate.
        Assert.Throws(Of DuplicateNameException)(Sub() logic.addRangeState(New String() {"2"}))
        Dim save As New Button, upload As New Button
        logic.addDataLogic(0, save)
        logic.updateDataLogic(2, SetProps(Properties.ManProperties.TextProperty, "ok"))
        ' sameDataLogic gives upload a copy of save's cells, so loading state 2 sets its text too.
        logic.sameDataLogic(0, save, upload)
        logic.loadDataLogic(0, 2)
        Assert.Equal("ok", upload.Text)
        Assert.Equal(2, logic.getListObjects(0).Length)
        ' The sample instance only supplies the type; with no Label in group 0 the result is
        ' Nothing, not an empty array.
        Assert.Equal(New Object() {save, upload}, logic.getListObjectByType(0, New Button))
        Assert.Null(logic.getListObjectByType(0, New Label))
    End Sub

    <Fact>
    Public Sub DefaultStripMenuEnablesByState()
        Dim logic As New WorksProperty
        Dim states As String() = {"0", "1", "2", "3", "4", "5"}
        logic.addRangeState(states)
        Dim items As Object() = {New ToolStripButton, New ToolStripButton, New ToolStripButton, New ToolStripButton, New ToolStripButton}
        logic.addDefaultStripMenu(states, items)
        ' Row s-1 is the expected Enabled pattern of the five items after state s; state "0" is
        ' registered but never loaded in the loop.
        Dim expected As Boolean()() = {
            New Boolean() {True, False, False, False, False},
            New Boolean() {False, False, False, True, True},
            New Boolean() {False, False, False, True, True},
            New Boolean() {False, False, False, False, False},
            New Boolean() {False, True, True, False, True}}
        For s As Integer = 1 To 5
            logic.loadDataLogic("0", s.ToString)
            For i As Integer = 0 To 4
                Assert.Equal(expected(s - 1)(i), CType(items(i), ToolStripButton).Enabled)
            Next
        Next
    End Sub
End Class
