Imports GraficLogic

Public Class ListSearch
    Inherits ListBox

    Public Enum ComandFlags
        StartSearch
        StopSearch
    End Enum


    Public Enum ListMode
        First
        Node
        Last
        OnlyOne
    End Enum

    '[ Variabile di stato interno]
    Private Enum InternalState
        ''' <summary>
        ''' Keep Standby first and Search before the selected states, because setSearch compares
        ''' these values numerically.
        ''' </summary>
        Standby
        Search
        TextSelected
        ParentTextSelected
    End Enum
    'Events
    Public Event TextSelected(ByRef keyValue() As ColumnValue)
    Public Event TextChanging(ByRef keyValue() As ColumnValue)
    Private WithEvents txt As TextBoxBase
    'Variabili
    Private state As InternalState
    Private parentData() As ColumnValue
    Private WithEvents listChild As ListSearch
    Private columnWork As String
    Private numCharsStartSearch As UInt16

    Public Sub New(ByRef obj As TextBoxBase, ByRef colWork As String)
        txt = obj
        ' Code that holds only the text box can reach its list through Tag. Any earlier Tag value
        ' is replaced.
        txt.Tag = Me
        '
        columnWork = colWork
        numCharsStartSearch = 0
        '
        Me.Location = New Point(0, 0)
        Dim frm As Form = txt.FindForm
        Dim element As Control = txt
        ' Adds up the offsets of each container until the form is reached, because the list is
        ' placed on the form itself. The text box must already sit inside a form, or the walk
        ' never meets it.
        Do
            Me.Location = New Point(element.Location.X + Me.Location.X, element.Location.Y + Me.Location.Y)
            element = element.Parent
        Loop Until element Is frm
        '
        Me.Location = New Point(Me.Location.X, Me.Location.Y + txt.Height + 1)
        Me.Font = txt.Font
        Me.Size = txt.Size
        Me.Visible = False
        Me.Name = "ListSearch"
        Me.FormattingEnabled = True
        ' The list is added to the form, not to the text box's container, so it can overlap
        ' sibling containers.
        frm.Controls.Add(Me)
        frm.ResumeLayout(False)
        frm.PerformLayout()
        '
        state = InternalState.Standby
    End Sub

    ''' <summary>
    ''' The list passed here is the next one in the chain and receives this list's selection and
    ''' change notices.
    ''' </summary>
    Public Sub New(ByRef obj As TextBoxBase, ByRef listsearch As ListSearch, ByVal colWork As String)
        txt = obj
        txt.Tag = Me
        listChild = listsearch
        columnWork = colWork
        numCharsStartSearch = 0
        '
        Me.Location = New Point(0, 0)
        Dim frm As Form = txt.FindForm
        Dim element As Control = txt
        Do
            Me.Location = New Point(element.Location.X + Me.Location.X, element.Location.Y + Me.Location.Y)
            element = element.Parent
        Loop Until element Is frm
        '
        Me.Location = New Point(Me.Location.X, Me.Location.Y + txt.Height + 1)
        Me.Font = txt.Font
        Me.Size = txt.Size
        Me.Visible = False
        Me.Name = "ListSearch"
        Me.FormattingEnabled = True
        frm.Controls.Add(Me)
        frm.ResumeLayout(False)
        frm.PerformLayout()
        state = InternalState.Standby
    End Sub

    ''' <summary>
    ''' Handlers are attached only while a search is active. unloadSearch must remove exactly the
    ''' same set.
    ''' </summary>
    Private Sub loadSearch()
        AddHandler Me.Click, AddressOf ListSearch_Click
        AddHandler Me.KeyDown, AddressOf ListBox_KeyDown
        AddHandler txt.KeyDown, AddressOf txt_KeyDown
        AddHandler txt.GotFocus, AddressOf txt_GotFocus
        AddHandler txt.LostFocus, AddressOf txt_LostFocus
        AddHandler txt.TextChanged, AddressOf txt_TextChanged
    End Sub

    Private Sub unloadSearch()
        RemoveHandler Me.Click, AddressOf ListSearch_Click
        RemoveHandler Me.KeyDown, AddressOf ListBox_KeyDown
        RemoveHandler txt.KeyDown, AddressOf txt_KeyDown
        RemoveHandler txt.GotFocus, AddressOf txt_GotFocus
        RemoveHandler txt.LostFocus, AddressOf txt_LostFocus
        RemoveHandler txt.TextChanged, AddressOf txt_TextChanged
    End Sub

    Private Function getAllDataSelected(ByVal change As Boolean) As ColumnValue()
        If parentData Is Nothing Then
            Dim ret(0) As ColumnValue
            ret(0) = New ColumnValue(columnWork, txt.Text)
            ret(0).change = change
            Return ret
        End If

        ' The upper bound is parentData.Length, so the array has one extra slot: with 2 parent
        ' values the array holds 3, and this list's own value goes at index 2.
        Dim ret2(parentData.Length) As ColumnValue
        For i As Int16 = 0 To parentData.Length - 1
            ret2(i) = parentData(i)
        Next
        ret2(parentData.Length) = New ColumnValue(columnWork, txt.Text)
        ret2(parentData.Length).change = change
        Return ret2
    End Function

    Private Sub selectedText(ByVal selOneItem As Boolean)
        Me.Visible = False
        If selOneItem Then
            If Not SelectedItem Is Nothing Then
                ' The TextChanged handler is detached while the text is set so that
                ' txt_TextChanged does not run: it would reopen the list, reset the state to
                ' Search and send the child a change notice instead of a selection.
                RemoveHandler txt.TextChanged, AddressOf txt_TextChanged
                txt.Text = SelectedItem.ToString
                AddHandler txt.TextChanged, AddressOf txt_TextChanged
            Else
                Exit Sub
            End If
        Else
            ' Enter in the text box takes the first item, not the highlighted one.
            If Items.Count > 0 Then
                RemoveHandler txt.TextChanged, AddressOf txt_TextChanged
                txt.Text = Items(0).ToString
                AddHandler txt.TextChanged, AddressOf txt_TextChanged
            Else
                Exit Sub
            End If
        End If
        '
        '
        If (listChild Is Nothing) Then
            Try
                state = InternalState.TextSelected
                RaiseEvent TextSelected(getAllDataSelected(False))
            Catch ex As Exception
            End Try
            Exit Sub
        End If
        state = InternalState.TextSelected
        listChild.ParentSelected(getAllDataSelected(False))
    End Sub

    Private Sub setSizeList()
        If Items.Count >= 4 Then
            ' Height is capped at four rows: with a 20-pixel box and 10 items the list is 80
            ' pixels tall. With no items it is 0.
            Me.Size = New Size(txt.Size.Width, txt.Height * 4)
        Else
            Me.Size = New Size(txt.Size.Width, txt.Height * Items.Count)
        End If
    End Sub

    '
    'Funzioni pubbliche
    '
    Public Sub setSearch(ByVal comandFlag As ComandFlags)
        ' StartSearch works only from Standby, so the handlers are never attached twice. Any other
        ' command in that state is ignored.
        If state = InternalState.Standby Then
            Select Case comandFlag
                Case ComandFlags.StartSearch
                    parentData = Nothing
                    Items.Clear()
                    loadSearch()
                    state = InternalState.Search
            End Select
        ElseIf (CType(state, Int32) >= CType(InternalState.Search, Int32)) Then
            Select Case comandFlag
                Case ComandFlags.StopSearch
                    parentData = Nothing
                    unloadSearch()
                    Me.Visible = False
                    Me.SendToBack()
                    txt.Focus()
                    state = InternalState.Standby
            End Select
        End If
    End Sub

    Public Sub loadSubSearchData(ByRef columnData() As System.Data.DataRow)
        Dim val As String
        Items.Clear()
        If (columnData Is Nothing) Then Exit Sub
        If (columnData.Length = 0) Then Exit Sub
        ' Only the first row's table is checked for the column. When this returns early the child
        ' list is neither cleared nor reloaded.
        If (Not columnData(0).Table.Columns.Contains(columnWork)) Then Exit Sub
        'Riempe solamente gli elementi
        For Each dataRow As System.Data.DataRow In columnData
            ' CStr does not accept a DBNull cell, so the column must hold a value in every row.
            val = CStr(dataRow(columnWork))
            ' Keeps only distinct values, in the order they are first met.
            If Not Items.Contains(val) Then Items.Add(val)
        Next
        setSizeList()
        ' The child gets the same rows and picks out its own column from them.
        If (Not listChild Is Nothing) Then listChild.loadSubSearchData(columnData)
    End Sub

    Public Sub loadSubSearchData(ByRef datatable As DataTable)
        Dim val As String
        Items.Clear()
        If (datatable Is Nothing) Then Exit Sub
        If (datatable.Rows.Count = 0) Then Exit Sub
        If (Not datatable.Columns.Contains(columnWork)) Then Exit Sub
        'Riempe solamente gli elementi
        For Each dataRow As System.Data.DataRow In datatable.Rows
            val = CStr(dataRow(columnWork))
            If Not Items.Contains(val) Then Items.Add(val)
        Next
        setSizeList()
        If (Not listChild Is Nothing) Then listChild.loadSubSearchData(datatable)
    End Sub

    '
    'Funzioni private
    '
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If state = InternalState.Standby Then Exit Sub
        If e.KeyCode = Keys.Down Then
            If Items.Count > 0 Then
                Me.Visible = True
                Me.Focus()
                Me.BringToFront()
                Me.SelectedIndex = 0
            End If
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            selectedText(False)
        End If
    End Sub

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If state = InternalState.Standby Then Exit Sub
        ' The list shows once the text is longer than the threshold: with 2, it appears at the
        ' third character. With 0, any non-empty text shows it.
        If txt.Text.Length > numCharsStartSearch Then
            If Not Me.Visible Then
                Me.Visible = True
                Me.BringToFront()
            End If
        ElseIf txt.Text.Length <= numCharsStartSearch Then
            Me.Visible = False
            Me.SendToBack()
        End If
        'Sposta Selezione figlio
        If (listChild Is Nothing) Then
            ' Going back to Search means a later parent notice is forwarded as received, without
            ' this list's value.
            state = InternalState.Search
            RaiseEvent TextChanging(getAllDataSelected(True))
            Exit Sub
        End If
        state = InternalState.Search
        listChild.ParentChanging(getAllDataSelected(True))
    End Sub

    Private Sub ListBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If state = InternalState.Standby Then Exit Sub
        If e.KeyCode = Keys.Up Then
            ' Up on the first item sends focus back to the text box.
            If Me.SelectedIndex = 0 Then
                txt.Focus()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            txt.Focus()
            selectedText(True)
        End If
    End Sub

    Private Sub ListSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If state = InternalState.Standby Then Exit Sub
        If Me.Visible Then
            txt.Focus()
            selectedText(True)
        End If
    End Sub

    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If state = InternalState.Standby Then Exit Sub
        ' Moving focus to the list with the Down key also fires LostFocus. The items are kept in
        ' that case so the list stays usable. Under Mono the list counts as focused only after
        ' this event, so the check runs once it has been handled.
        txt.BeginInvoke(New MethodInvoker(AddressOf clearUnlessFocused))
    End Sub

    Private Sub clearUnlessFocused()
        If Not Me.Focused Then
            Me.Items.Clear()
            Me.Visible = False
        End If
    End Sub

    Private Sub txt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If state = InternalState.Standby Then Exit Sub
        If Me.Items.Count > 0 Then
            Me.Visible = True
            Me.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Once this list has a selection, its own value is added to the parent's values before they
    ''' are passed on. Otherwise the parent's values go on unchanged.
    ''' </summary>
    Protected Sub ParentSelected(ByVal keyValue() As ColumnValue)
        parentData = keyValue
        If state = InternalState.TextSelected Then
            If listChild Is Nothing Then
                Try
                    RaiseEvent TextSelected(getAllDataSelected(False))
                Catch ex As Exception
                End Try
            Else
                listChild.ParentSelected(getAllDataSelected(False))
            End If
        Else
            If listChild Is Nothing Then
                Try
                    RaiseEvent TextSelected(keyValue)
                Catch ex As Exception
                End Try
            Else
                listChild.ParentSelected(keyValue)
            End If
        End If
    End Sub

    Protected Sub ParentChanging(ByVal keyValue() As ColumnValue)
        parentData = keyValue
        If state = InternalState.TextSelected Then
            If listChild Is Nothing Then
                Try
                    RaiseEvent TextChanging(getAllDataSelected(False))
                Catch ex As Exception
                End Try
            Else
                listChild.ParentChanging(getAllDataSelected(False))
            End If
        Else
            ' With no selection here, the stored parent values are cleared, so a later selection
            ' reports only this list's value.
            If listChild Is Nothing Then
                Try
                    parentData = Nothing
                    RaiseEvent TextChanging(keyValue)
                Catch ex As Exception
                End Try
            Else
                parentData = Nothing
                listChild.ParentChanging(keyValue)
            End If
        End If
    End Sub

    '
    'Proprieta' pubbliche
    '
    Public Property numCharsForStartSearch() As UInt16
        Set(ByVal value As UInt16)
            numCharsStartSearch = value
        End Set
        Get
            Return numCharsStartSearch
        End Get
    End Property

End Class
'[****]
'[IDENTIFICATIVO>ListSearch]
'[****]
'[IN ENTRAMBI I COSTRUTTORI "COLWORK" DEVE CORRISPONDERE AL NOME DI UNA DEI COLONNA DEL PARENT]
'[****]
'[FUNZIONE: New()>
'PARAMETRI:	{ByRef obj As TextBoxBase}	- [TextBoxBase da associare al ListSearch]
'			{ByRef colWork As String}	- [Colonna di lavoro del ListSearch]
'RITORNO:	(Nessuno)
'FUNZIONE: New()>
'PARAMETRI:	{ByRef obj As TextBoxBase}	- [TextBoxBase da associare al ListSearch]
'			{ByRef listsearch As ListSearch} = [LisSearch da agganciare al figlio]
'			{ByVal colWork As String}	- [Colonna di lavoro del ListSearch]
'RITORNO:	(Nessuno)
'[****]
'[FUNZIONE: setSearch()>
'PARAMETRI:	{ByVal comandFlag As ComandFlags}	- [Flag di comando da inviare al ListSearch]
'RITORNO:	(Nessuno)
'[****]
'[FUNZIONE: selectedText()>
'PARAMETRI:	{ByVal selOneItem As Boolean} - [Stabilisce lo stato del SelectedState]	
'			{False: Riporta il primo elemento nel TextBoxBase}
'			{True: Riporta l'elemento selezionato nel TextBoxBase}
'RITORNO:	(Nessuno)
'[****]
'[FUNZIONE: getAllDataSelected()>
'PARAMETRI:	{ByVal change As Boolean} - [Stabilisce lo stato di risposta dell'evento]	
'			{False: TextSelected}
'			{True: TextChanging}
'RITORNO:	ColumnValue()
'[****]
'[FUNZIONE: loadSubSearchData()>
'PARAMETRI:	{ByRef columnData() System.Data.DataRow(Dataview.RowFilter)} - [DataView del database su cui interrogare il valore da inserire]
'			{ByRef datatable System.Data.DataTable{Datatable.Select)} - [DataTable del database su cui interrogare il valore da inserire]
'RITORNO:	(Nessuno)
'[****]
'[FUNZIONE: ParentSelected()>
'PARAMETRI:	{ByVal keyValue() As ColumnValue} - [Valori contenenti la chiave da pescare]
'RITORNO:	(Nessuno)
'[****]
'[FUNZIONE: ParentChanging()>
'PARAMETRI:	{ByVal keyValue() As ColumnValue} - [Valori contenenti la chiave da pescare]
'RITORNO:	(Nessuno)
'[****]
'[Proprietà: numCharsForStartSearch()>
'PARAMETRI:	{Get: UInt16} - [Numero di caratteri inseriti nella TextBoxBase associata al frm]
'			{Set: UInt16} - [Numero di caratteri da inserire nella TextBoxBase associata al frm]
'[****]
