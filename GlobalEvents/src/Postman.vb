Imports System.Threading

''' <summary>
''' Queues envelopes and raises PutIntoMailbox for each on a worker thread named "ThreadEvents", so
''' handlers do not run on the UI thread.
''' </summary>
Public Class Postman

    Private thread As System.Threading.Thread

    Private messages As New List(Of Envelope)

    Public Event PutIntoMailbox(ByRef message As Envelope)

    Public Sub loadEnvelope(ByRef message As Envelope)
        SyncLock Me
            Me.messages.Add(message)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Permette di schedulare l'invio degli eventi attraverso un nuovo Thread
    ''' </summary>
    <System.Security.Permissions.HostProtection(System.Security.Permissions.SecurityAction.LinkDemand, synchronization:=True)> _
    Public Sub deliveryLetters()
        ' Locking Me makes a new delivery wait until a running goEvent has finished its whole
        ' batch.
        SyncLock Me
            If thread IsNot Nothing Then
                Try
                    thread.Abort()
                Catch ex As Exception

                End Try
                Me.thread = Nothing
            End If

            Dim TH As New ThreadStart(AddressOf Me.goEvent)
            thread = New Thread(TH)
            thread.Name = "ThreadEvents"
            thread.Start()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Lancia gli eventi presenti nell'elenco dei messaggi
    ''' </summary>
    <System.Security.Permissions.HostProtection(System.Security.Permissions.SecurityAction.LinkDemand, synchronization:=True)> _
    Private Sub goEvent()
        SyncLock Me
            ' The batch is a copy: envelopes loaded meanwhile (from any thread) wait for the next
            ' delivery instead of breaking this loop.
            Dim batch As Envelope() = Me.messages.ToArray()
            For Each mes As Envelope In batch
                RaiseEvent PutIntoMailbox(mes)
            Next
            ' The batch is removed only after every event is raised, so a throwing handler leaves
            ' it queued.
            Me.messages.RemoveRange(0, batch.Length)
            Try
                thread.Abort()
            Catch ex As Exception

            End Try
        End SyncLock
    End Sub

End Class
