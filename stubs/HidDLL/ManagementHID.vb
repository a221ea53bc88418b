' Stand-in for the outside HidDLL library (USB HID layer to the reader): ManagementHID, which finds
' the readers, opens them and moves 65-byte reports. There is no USB here: the devices are simulated
' readers (HID.SimulatedReader), see that file for how a card is presented or taken away.
Imports HidDLL.HID

Public Class ManagementHID

    Public Enum MessageConnection
        okReadWrite = 0
        okRead
        okWrite
        okClose
        faultOpen
        faultRead
        faultWrite
        faultClose
    End Enum

    ''' <summary>
    ''' Stato della connessione: 0 aperta, 1 chiusa, 2 in errore.
    ''' </summary>
    Public Enum ConnectionState
        opened = 0
        closed = 1
        connectionError = 2
    End Enum

    Public Event myDeviceAttached(ByRef hid As List(Of DeviceInfo))
    Public Event myDeviceRemoved(ByRef hid As List(Of DeviceInfo))

    ''' <summary>
    ''' Dispositivo scelto: impostato come _rfidManaged e letto come rfidManaged.
    ''' </summary>
    Protected _rfidManaged As DeviceInfo
    Private lastException As Exception
    Private state As ConnectionState = ConnectionState.closed
    Private opened As SimulatedReader
    Private vendorId As String
    Private productId As String
    Private known As New List(Of String)
    Private WithEvents watch As Timer

    ''' <summary>
    ''' handle è la finestra che riceve gli avvisi di collegamento: con una finestra i lettori
    ''' vengono controllati ogni secondo e gli eventi myDeviceAttached / myDeviceRemoved alzati.
    ''' </summary>
    Public Sub New(ByVal vendorId As String, ByVal productId As String, ByVal handle As IntPtr)
        Me.vendorId = vendorId
        Me.productId = productId
        For Each d As DeviceInfo In FindTheHid()
            known.Add(d.devicePathName)
        Next
        If handle <> IntPtr.Zero Then
            watch = New Timer()
            watch.Interval = 1000
            watch.Start()
        End If
    End Sub

    Public Function FindTheHid() As List(Of DeviceInfo)
        Dim list As New List(Of DeviceInfo)
        For Each r As SimulatedReader In SimulatedReader.pluggedReaders(vendorId, productId)
            Dim d As New DeviceInfo()
            d.devicePathName = r.path
            d.deviceCapabilities(HidDeviceCapabilites.writeDataSize) = SimulatedReader.reportLength
            d.deviceCapabilities(HidDeviceCapabilites.readDataSize) = SimulatedReader.reportLength
            list.Add(d)
        Next
        Return list
    End Function

    Private Sub watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles watch.Tick
        Dim now As List(Of DeviceInfo) = FindTheHid()
        Dim added As New List(Of DeviceInfo)
        Dim removed As New List(Of DeviceInfo)
        For Each d As DeviceInfo In now
            If Not known.Contains(d.devicePathName) Then added.Add(d)
        Next
        For Each p As String In known
            If Not now.Exists(Function(d) d.devicePathName = p) Then
                Dim d As New DeviceInfo()
                d.devicePathName = p
                removed.Add(d)
            End If
        Next
        known = now.ConvertAll(Function(d) d.devicePathName)
        If added.Count > 0 Then RaiseEvent myDeviceAttached(added)
        If removed.Count > 0 Then RaiseEvent myDeviceRemoved(removed)
    End Sub

    Public Function openConnection() As MessageConnection
        lastException = Nothing
        If _rfidManaged Is Nothing Then
            lastException = New InvalidOperationException("Nessun dispositivo selezionato")
            state = ConnectionState.connectionError
            Return MessageConnection.faultOpen
        End If
        opened = SimulatedReader.open(_rfidManaged.devicePathName)
        If opened Is Nothing Then
            lastException = New IO.IOException("Dispositivo non collegato: " & _rfidManaged.devicePathName)
            state = ConnectionState.connectionError
            Return MessageConnection.faultOpen
        End If
        state = ConnectionState.opened
        Return MessageConnection.okReadWrite
    End Function

    Public Function closeConnection() As MessageConnection
        lastException = Nothing
        If state <> ConnectionState.opened Then
            state = ConnectionState.closed
            Return MessageConnection.faultClose
        End If
        opened = Nothing
        state = ConnectionState.closed
        Return MessageConnection.okClose
    End Function

    Public Function getConnectionState() As ConnectionState
        Return state
    End Function

    ''' <summary>
    ''' Scrive un report (report id nel byte 0) verso il dispositivo aperto.
    ''' </summary>
    Public Function writeData(ByVal data() As Byte) As MessageConnection
        If state <> ConnectionState.opened OrElse Not opened.plugged Then
            lastException = New IO.IOException("Scrittura non riuscita: connessione non aperta")
            Return MessageConnection.faultWrite
        End If
        opened.receiveReport(data)
        Return MessageConnection.okWrite
    End Function

    ''' <summary>
    ''' Copia nel buffer del chiamante il primo report in attesa; faultRead se non ce n'è.
    ''' </summary>
    Public Function readData(ByVal data() As Byte) As MessageConnection
        If state <> ConnectionState.opened Then
            lastException = New IO.IOException("Lettura non riuscita: connessione non aperta")
            Return MessageConnection.faultRead
        End If
        Dim report() As Byte = opened.sendReport()
        If report Is Nothing Then Return MessageConnection.faultRead
        Array.Copy(report, data, Math.Min(report.Length, data.Length))
        Return MessageConnection.okRead
    End Function

    Public ReadOnly Property _exception As Exception
        Get
            Return lastException
        End Get
    End Property

    Public ReadOnly Property rfidManaged As DeviceInfo
        Get
            Return _rfidManaged
        End Get
    End Property

End Class
