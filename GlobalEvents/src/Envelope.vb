''' <summary>
''' Carries one message, its descriptor (cmd) and body, along with filters that a receiver can test
''' against itself. isForMe checks the receiver. isMessageForMe checks the descriptor. wasSentBy
''' checks an optional list of sender names, which is set after construction through
''' loadObjectNames.
''' </summary>
Public Class Envelope

    Private obDest As Object
    Private body As Object
    Private typeob As Type
    Private cmd As Object
    Private objectMitt As String()

    Sub New(ByRef obDest As Object, ByVal typeOb As Type, ByVal DataDescriptionMessage As Object, ByRef body As Object)
        Me.obDest = obDest
        Me.typeob = typeOb
        Me.objectMitt = Nothing
        Me.cmd = DataDescriptionMessage
        Me.body = body
    End Sub

    Sub loadObjectNames(ByRef names As String())
        Me.objectMitt = names
    End Sub

    ''' <summary>
    ''' A set destination object takes precedence, and then the type is never consulted. A
    ''' destination whose runtime type is exactly Object matches every receiver, and so does Object
    ''' as the type. Other types must match exactly, so a Button subclass fails against ButtonType.
    ''' With neither set, the result is False.
    ''' </summary>
    Function isForMe(ByRef ob As Object) As Boolean
        If Me.obDest IsNot Nothing Then
            If obDest.GetType.Equals(ObjectsTypes.ObjectType) Then
                Return True
            Else
                Return Me.obDest.Equals(ob)
            End If

        ElseIf Me.typeob IsNot Nothing Then
            If Me.typeob.Equals(ObjectsTypes.ObjectType) Then
                Return True
            Else
                Return Me.typeob.Equals(ob.GetType)
            End If

        End If
        Return False
    End Function

    Function isMessageForMe(ByVal DataDescriptionMessage As Object) As Boolean
        Return Me.cmd.Equals(DataDescriptionMessage)
    End Function

    ''' <summary>
    ''' With no names loaded, every sender passes. With an empty array, none does. Matching is
    ''' case-sensitive.
    ''' </summary>
    Function wasSentBy(ByRef name As String) As Boolean
        If Me.objectMitt IsNot Nothing Then
            For Each str As String In objectMitt
                If str.Equals(name) Then
                    Return True
                End If
            Next
            Return False
        End If
        Return True
    End Function

    Function GetObjectType() As Type
        Return Me.typeob
    End Function

    Public ReadOnly Property DataDescriptionMessage As Object
        Get
            Return Me.cmd
        End Get
    End Property

    Public ReadOnly Property BodyMessage As Object
        Get
            Return Me.body
        End Get
    End Property

End Class
