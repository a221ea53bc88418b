' Holds a table of control property operations, each made of a ManProperties value, a get or set
' direction, a byte position and an object array of values, plus an optional tag object given at
' construction. Rows are unique per property and direction: addProperty, addSetProperty and
' addRange all skip a pair that is already present, so the first entry wins. properties exposes
' the live rows for callers to read.
Imports System.Windows.Forms
Public Class Properties
    Public Enum PosProperty
        PropertyName
        PropertyGetSet
        PropertyPosValue
        PropertyValuesArray
    End Enum
    Public Enum ManProperties
        EnabledProperty
        CheckedProperty
        TextProperty
        ValueProperty
        ReadOnlyProperty
        BackColorProperty
        ImageProperty
        ItemsClearProperty
        RowsClearProperty
        SelectedIndexProperty
        VisibleProperty
        SelectAllProperty
        DeselectAllProperty
        DroppedDownProperty
    End Enum
    Public Enum GetSet
        GetP
        SetP
    End Enum
    Private listProperties As DataTable
    Private tagObj As Object
    Public Sub New()

        initData()
        tagObj = Nothing
    End Sub
    Public Sub New(ByRef obj As Object)

        initData()
        tagObj = obj
    End Sub
    Private Sub initData()
        'the arr has this columns setted in this way:
        ' col0: int the property
        ' col1: int get Metheod or set Methode (or start event or end event ecc) 
        ' col2: byte position (used by a combobox)
        ' col3: value to write array of propertie can save these
        listProperties = New DataTable

        listProperties.Columns.Add("Prop", System.Type.GetType("GraficLogic.Properties+ManProperties"))
        listProperties.Columns.Add("GetSet", System.Type.GetType("GraficLogic.Properties+GetSet"))
        listProperties.Columns.Add("Val", System.Type.GetType("System.Byte"))
        listProperties.Columns.Add("Obj", System.Type.GetType("System.Object[]"))
    End Sub
    Public Sub addProperty(ByRef prop As ManProperties, ByRef setget As GetSet, ByRef pos As Byte, ByRef array As Object())
        ' Filters on the enum integers, so TextProperty with SetP becomes Prop = 2 and GetSet = 1.
        ' A match means the call does nothing.
        Dim sel As String = String.Format("Prop = {0} and GetSet = {1}", CInt(prop), CInt(setget))
        Dim rowsP() As DataRow = listProperties.Select(sel)
        If rowsP.Length = 0 Then
            Dim rw As DataRow = listProperties.NewRow
            rw(0) = prop
            rw(1) = setget
            rw(2) = pos
            rw(3) = array
            listProperties.Rows.Add(rw)
        End If
    End Sub
    ''' <summary>
    ''' Merges every row of each given Properties into this one, in array order. For any pair,
    ''' either the row already here or the earliest matching input row is kept.
    ''' </summary>
    Public Sub addRange(ByRef properties() As Properties)
        'aggiunge properties alla active collection

        For Each prop As Properties In properties
            For Each row As DataRow In prop.properties
                Dim sel As String = String.Format("Prop = {0} and GetSet = {1}", CInt(row(0)), CInt(row(1)))
                Dim rowsP() As DataRow = listProperties.Select(sel)
                If rowsP.Length = 0 Then
                    Dim rw As DataRow = listProperties.NewRow
                    ' Copies all four column values through ItemArray, since a row that belongs to
                    ' one table cannot be added to another directly.
                    rw.ItemArray = row.ItemArray
                    listProperties.Rows.Add(rw)
                End If
            Next
        Next
    End Sub
    Public Sub addSetProperty(ByRef prop As ManProperties, ByRef value As Object)
        'aggiunge una proprietà di set
        Dim sel As String = String.Format("Prop = {0} and GetSet = {1}", CInt(prop), CInt(GetSet.SetP))
        Dim rowsP() As DataRow = listProperties.Select(sel)
        If rowsP.Length = 0 Then
            Dim rw As DataRow = listProperties.NewRow
            rw(0) = prop '    property value
            rw(1) = GetSet.SetP 'setp value
            ' Set entries carry position 0 and wrap the single value in a one-element array, the
            ' same layout that addProperty takes as its array argument.
            rw(2) = 0 'pos value
            rw(3) = New Object() {value} ' obj value
            listProperties.Rows.Add(rw)
        End If
    End Sub
    Public Function properties() As DataRowCollection
        Return listProperties.Rows
    End Function
    Public ReadOnly Property tagObject As Object
        Get
            Return tagObj
        End Get
    End Property
End Class
