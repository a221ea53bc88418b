''' <summary>
''' Keeps a group of text boxes enabled only while a check box is checked. The constructor stores
''' both and syncs them once, and the CheckedChanged handler syncs them again on every toggle. A
''' null array or null entries are skipped.
''' </summary>
Public Class GroupTextCheck
    Private textBox() As TextBox
    WithEvents check As CheckBox
    Public Sub New(ByRef checkBox As CheckBox, ByRef textBox() As TextBox)
        Me.textBox = textBox
        Me.check = checkBox

        ' Sync now because CheckedChanged does not fire for the check box's initial state.
        setCheck()
    End Sub

    Private Sub setCheck()
        If textBox IsNot Nothing Then
            For Each t As TextBox In textBox
                If t IsNot Nothing Then
                    t.Enabled = check.Checked
                End If
            Next
        End If
    End Sub

    Public Property Checked() As Boolean
        Get
            Return check.Checked
        End Get
        Set(ByVal value As Boolean)
            ' A changed value also raises CheckedChanged, so setCheck runs too; the loop below
            ' still covers an unchanged value.
            check.Checked = value
            If textBox IsNot Nothing Then
                For Each t As TextBox In textBox
                    If t IsNot Nothing Then
                        t.Enabled = value
                    End If
                Next
            End If
        End Set
    End Property

    Private Sub check_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check.CheckedChanged
        setCheck()
    End Sub
    Public ReadOnly Property CheckBox() As CheckBox
        Get
            Return check
        End Get
    End Property
End Class
