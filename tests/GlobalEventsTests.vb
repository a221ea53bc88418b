Imports System.Threading
Imports Xunit
Imports GlobalEvents

Public Class GlobalEventsTests
    Private received As New List(Of Envelope)
    Private threads As New List(Of String)
    ''' <summary>
    ''' Two envelopes are expected in the first batch, so the countdown starts at 2 and is later
    ''' reset to 1 for the third.
    ''' </summary>
    Private arrived As New CountdownEvent(2)

    ''' <summary>
    ''' Runs on the postman's worker thread, so both lists are filled under a lock and the countdown
    ''' is signalled only afterwards.
    ''' </summary>
    Private Sub PutIntoMailbox(ByRef message As Envelope)
        SyncLock received
            received.Add(message)
            threads.Add(Thread.CurrentThread.Name)
        End SyncLock
        arrived.Signal()
    End Sub

    <Fact>
    Public Sub PostmanDeliversQueuedEnvelopesOnItsThread()
        Dim postman As New Postman
        AddHandler postman.PutIntoMailbox, AddressOf PutIntoMailbox
        Dim first As New Envelope(Nothing, Nothing, "DataBaseChanged", Nothing)
        Dim second As New Envelope(Nothing, GetType(Form), "ClassList", 5)
        postman.loadEnvelope(first)
        postman.loadEnvelope(second)
        ' Queued envelopes reach the handler only after deliveryLetters starts the worker.
        postman.deliveryLetters()
        Assert.True(arrived.Wait(5000))
        SyncLock postman ' the batch ends and is cleared while the worker holds this lock
        End SyncLock
        Assert.Equal(New Envelope() {first, second}, received.ToArray)
        ' Both envelopes arrive in queue order on the worker thread named "ThreadEvents".
        Assert.Equal(New String() {"ThreadEvents", "ThreadEvents"}, threads.ToArray)

        ' a delivered batch is not sent again
        arrived.Reset(1)
        Dim third As New Envelope(Nothing, Nothing, "StoreDevices", Nothing)
        postman.loadEnvelope(third)
        postman.deliveryLetters()
        Assert.True(arrived.Wait(5000))
        ' A count of three shows that the first batch was not delivered again along with the third
        ' envelope.
        Assert.Equal(3, received.Count)
        Assert.Same(third, received(2))
    End Sub

    <Fact>
    Public Sub EnvelopeAddressAndSenderRules()
        Dim button As New Button, other As New Button
        ' A target object matches by reference only. A type given alone, or
        ' ObjectsTypes.ObjectType, is checked against the control, and with neither set nothing
        ' matches.
        Assert.True(New Envelope(button, Nothing, 1, Nothing).isForMe(button))
        Assert.False(New Envelope(button, Nothing, 1, Nothing).isForMe(other))
        Assert.True(New Envelope(New Object, GetType(Label), 1, Nothing).isForMe(other)) ' a plain Object target fits all
        Assert.True(New Envelope(Nothing, GetType(Button), 1, Nothing).isForMe(other))
        Assert.False(New Envelope(Nothing, GetType(ButtonBase), 1, Nothing).isForMe(other)) ' exact type only
        Assert.True(New Envelope(Nothing, ObjectsTypes.ObjectType, 1, Nothing).isForMe(other))
        Assert.False(New Envelope(Nothing, Nothing, 1, Nothing).isForMe(other))

        Dim env As New Envelope(Nothing, Nothing, "ClassList", "body")
        Assert.True(env.isMessageForMe("ClassList"))
        Assert.False(env.isMessageForMe("StoreServices"))
        ' With no sender names loaded, any name passes. Once names are loaded they compare
        ' case-sensitively, and an empty list lets no sender pass.
        Assert.True(env.wasSentBy("anyone"))
        env.loadObjectNames(New String() {"TabReader", "TabDataCard"})
        Assert.True(env.wasSentBy("TabDataCard"))
        Assert.False(env.wasSentBy("tabdatacard"))
        env.loadObjectNames(New String() {})
        Assert.False(env.wasSentBy("TabReader"))
    End Sub
End Class
