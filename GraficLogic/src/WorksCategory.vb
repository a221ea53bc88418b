''' <summary>
''' Keeps categories as rows of a DataTable whose "Category" column holds an ObjBox with the
''' category id, plus one column per state named by the state number as text. NewCategory builds a
''' detached row wrapped in a Category, which callers fill through addProperty or addAllProperty
''' before passing it to addCategory. addCategory then inserts it, or merges it into the row with
''' the same id. Wrappers from checkCategory and categories share the table's live rows, so writes
''' through them change the table directly. addState must run before a property is set for that
''' state, because the column must already exist.
''' </summary>
Public Class WorksCategory
    Private categoryTable As New DataTable
    Private Shared nameCol As String = "Category"

    Public Sub New()
        categoryTable.Columns.Add(nameCol, GetType(System.Object))
    End Sub

    ''' <summary>
    ''' The column name is the decimal text of state, so state 5 becomes column "5". Adding the same
    ''' state twice makes the column collection throw DuplicateNameException.
    ''' </summary>
    Public Sub addState(ByRef state As Integer)
        Dim numCol As String = System.Convert.ToString(state)
        categoryTable.Columns.Add(numCol, GetType(System.Object))
    End Sub

    Public Function NewCategory(ByVal id As Integer) As WorksCategory.Category
        Return New WorksCategory.Category(id, nameCol,
                                          categoryTable.NewRow, True)
    End Function

    ''' <summary>
    ''' The new row starts with the source's state cells and gets its own ObjBox. For example,
    ''' copying category 3 as id 7 keeps 3's properties under id 7.
    ''' </summary>
    Public Function NewCategory(ByVal id As Integer, ByRef category As WorksCategory.Category) As WorksCategory.Category
        Return New WorksCategory.Category(id, nameCol,
                                          categoryTable.NewRow, category, True)
    End Function

    Public Sub addCategory(ByRef category As WorksCategory.Category)
        ' For a known id, only non-null cells overwrite, so a state left DBNull keeps its old
        ' value. Otherwise the wrapper's own row joins the table.
        Dim index As Integer = searchCategory(category.IdCategory)
        If index >= 0 Then
            For i = 0 To category.row.ItemArray.Length - 1
                If Not IsDBNull(category.row(i)) Then
                    categoryTable.Rows(index)(i) = category.row(i)
                End If
            Next
        Else
            categoryTable.Rows.Add(category.row)
        End If
    End Sub

    Public Function checkCategory(ByRef idCategory As Integer) As WorksCategory.Category
        Dim obj As ObjBox
        For Each row As DataRow In categoryTable.Rows
            ' Rows whose name cell is DBNull are skipped, and Nothing is returned when no id
            ' matches.
            If Not IsDBNull(row(nameCol)) Then
                obj = row(nameCol)
                If obj.Category = idCategory Then
                    Return New WorksCategory.Category(nameCol, row)
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the zero-based row index, or -1. Every row's name cell is cast to ObjBox.
    ''' </summary>
    Private Function searchCategory(ByVal idCategory As Integer) As Integer
        For i = 0 To categoryTable.Rows.Count - 1
            Dim tmp As DataRow = categoryTable.Rows(i)
            Dim obj As ObjBox = tmp(nameCol)
            If obj.Category = idCategory Then
                Return i
            End If
        Next
        Return -1
    End Function


    Public Sub printAllCategory()
        For Each row As DataRow In categoryTable.Rows
            Dim obj As ObjBox = row(nameCol)
            Console.Write($"|{obj.Category}|")
            ' The loop starts at 1 because column 0 is the name column. A state cell that was
            ' never set is printed empty.
            For i = 1 To categoryTable.Columns.Count - 1
                If IsDBNull(row(i)) Then
                    Console.Write("||")
                Else
                    Dim v As Properties = row(i)
                    Console.Write($"|{v.tagObject}|")
                End If
            Next
            Console.WriteLine()
        Next
        Console.WriteLine()
        Console.WriteLine()
    End Sub


    ReadOnly Property categories() As WorksCategory.Category()
        Get
            ' Each call builds new wrappers, but they all point at the table's own rows.
            Dim listCat As New List(Of WorksCategory.Category)
            For Each row As DataRow In categoryTable.Rows
                listCat.Add(New WorksCategory.Category(nameCol, row))
            Next
            Return listCat.ToArray
        End Get
    End Property


    Public Class Category

        Private idCat As Integer
        Private cat As DataRow

        Protected Friend Sub New()

        End Sub

        Protected Friend Sub New(ByVal idCategory As Integer,
                                 ByRef colN As String,
                                 ByRef row As DataRow,
                                 ByVal newUp As Boolean)
            idCat = idCategory
            cat = row
            If newUp Then
                row(colN) = New ObjBox(idCategory, Nothing)
            End If
        End Sub

        Protected Friend Sub New(ByVal idCategory As Integer,
                                 ByRef colN As String,
                                 ByRef row As DataRow,
                                 ByRef category As WorksCategory.Category,
                                 ByVal newUp As Boolean)
            idCat = idCategory
            cat = row
            Dim i As Integer = 0
            Dim l As Integer = category.row.ItemArray.Count
            With category.row
                While i < l
                    ' On a fresh row no cell is an ObjBox yet, so the source's name cell is copied
                    ' too. It is only replaced below when newUp is True.
                    If Not TypeOf cat(i) Is ObjBox Then
                        cat(i) = .Item(i)
                    End If
                    i = i + 1
                End While
            End With
            If newUp Then
                row(colN) = New ObjBox(idCategory, Nothing)
            End If
        End Sub

        Protected Friend Sub New(ByRef colN As String, ByRef row As DataRow)
            cat = row
            ' The name cell must hold an ObjBox; the cast fails on DBNull.
            idCat = CType(row(colN), ObjBox).Category
        End Sub

        Public Sub addProperty(ByRef state As Integer, ByRef ob As Properties)
            Dim numCol As String = System.Convert.ToString(state)
            ' If addState never created this column, the DataRow indexer throws.
            cat(numCol) = ob
        End Sub

        Public Sub addAllProperty(ByRef ob As Properties)
            Dim i As Integer = 0
            Dim l As Integer = cat.ItemArray.Count
            While i < l
                ' The ObjBox cell is skipped so the id survives, and every other cell gets the
                ' same Properties instance.
                If Not TypeOf cat(i) Is ObjBox Then
                    cat(i) = ob
                End If
                i = i + 1
            End While
        End Sub

        Protected Friend ReadOnly Property row() As DataRow
            Get
                Return cat
            End Get
        End Property

        Protected Friend ReadOnly Property IdCategory() As Integer
            Get
                Return idCat
            End Get
        End Property

        Default Public ReadOnly Property properties(state As Integer) As Properties
            Get
                ' A missing column or a DBNull cell that fails to convert raises an exception
                ' here, and both give Nothing.
                Try
                    Return cat(state.ToString)
                Catch ex As Exception
                    Return Nothing
                End Try
            End Get
        End Property

    End Class
End Class
