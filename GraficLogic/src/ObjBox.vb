''' <summary>
''' Wraps an object with an integer category and a tag object, all exposed read-only. The
''' single-argument constructor sets category 0 and leaves the tag Nothing, and the category-only
''' constructor leaves the wrapped object Nothing. cloneObject builds a new box around a different
''' object while keeping the source box's category and tag.
''' </summary>
Friend Class ObjBox
    Private obj As Object
    Private tagOb As Object
    Private ct As Integer

    Public Sub New(ByRef ob As Object, ByRef category As Integer, ByRef tagObj As Object)
        obj = ob
        ct = category
        tagOb = tagObj
    End Sub
    Public Sub New(ByRef category As Integer, ByRef tagObj As Object)
        obj = Nothing
        ct = category
        tagOb = tagObj
    End Sub
    Public Sub New(ByRef ob As Object)
        obj = ob
        ct = 0
    End Sub
    Public Shared Function cloneObject(ByRef objBox As ObjBox, ByRef ob As Object) As Object
        Return New ObjBox(ob, objBox.ct, objBox.tagOb)
    End Function
    Public ReadOnly Property ObjectRef() As Object
        Get
            Return obj
        End Get
    End Property
    Public ReadOnly Property Category() As Integer
        Get
            Return ct
        End Get
    End Property
    Public ReadOnly Property tagObject() As Object
        Get
            Return tagOb
        End Get
    End Property
End Class
