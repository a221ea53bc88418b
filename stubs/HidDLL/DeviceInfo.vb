' Stand-in for the outside HidDLL library (USB HID layer to the reader): DeviceInfo, one HID device
' found by ManagementHID.FindTheHid. Here every device is a simulated reader (HID.SimulatedReader).

''' <summary>
''' Indici di deviceCapabilities: lunghezza dei report in uscita e in ingresso (report id compreso).
''' </summary>
Public Enum HidDeviceCapabilites
    writeDataSize = 0
    readDataSize = 1
End Enum

Public Class DeviceInfo
    Public devicePathName As String
    Public deviceCapabilities(0 To 1) As Integer

    Public Sub New()
    End Sub
End Class
