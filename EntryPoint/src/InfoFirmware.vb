' Form that shows the connected device's firmware and setup release details. Each time it becomes
' visible, it asks the device for its firmware release over the shared connection, writes that
' text into the setup table, and then reads the individual release fields back into labels. The
' library release is shown once, on load. While the form is shown, a FormClosing handler turns
' window closing into hiding, so the same instance can be shown again.
Imports H680Protocol

Public Class InfoFirmware

    Private Sub addEventHandler()
        AddHandler Me.FormClosing, AddressOf Me.MessageText_FormClosing
    End Sub

    Private Sub removeEventHandler()
        RemoveHandler Me.FormClosing, AddressOf Me.MessageText_FormClosing
    End Sub

    Private Sub loadInfoFirmware()
        ' The device is only queried over an open connection; otherwise the user gets the
        ' connection-not-valid message and the labels keep their old text.
        If ShareData.h680P.getConnectionState = H680Communication.ConnectionMessageState.connectionOpened Then
            Dim firmware As HidDataProtocol.MainCommand = HidDataProtocol.MainCommand.releaseFirmware
            Dim pack As H680Communication.H680Packet = H680Communication.getPacketCommand(firmware)
            ShareData.h680P.sendPacket(pack)
            ' The same packet object that was sent is passed in here, and getReleaseFirmware below
            ' reads from that object.
            ShareData.h680P.receivePacket(pack)
            Dim ris As HidDataProtocol.RemoteResultStatus
            Dim strRelease(0) As Char
            Dim rel As H680Communication.H680Packet.ReleaseFirmware = pack.getReleaseFirmware(ris, strRelease)
            ' Built from strRelease as the array stands after getReleaseFirmware has been given
            ' it.
            Dim release As New String(strRelease)
            Dim mssg As MessageSetup
            ' The release text is written first, so all the reads that follow run after the table
            ' has been loaded with it.
            mssg = ShareData.rfidSetup.writeSetup(New MessageSetup(H680Protocol.SetupCommand.Release.loadTableInfoDevice, release))

            mssg = ShareData.rfidSetup.readSetup(New MessageSetup(H680Protocol.SetupCommand.Release.releaseDeviceFirmwareMajor))
            firmMajor.Text = mssg.dataValueStringAsciiTable
            mssg = ShareData.rfidSetup.readSetup(New MessageSetup(H680Protocol.SetupCommand.Release.releaseDeviceFirmwareMinor))
            firmMinor.Text = mssg.dataValueStringAsciiTable
            mssg = ShareData.rfidSetup.readSetup(New MessageSetup(H680Protocol.SetupCommand.Release.releaseDeviceSetupMajor))
            setupMajor.Text = mssg.dataValueStringAsciiTable
            mssg = ShareData.rfidSetup.readSetup(New MessageSetup(H680Protocol.SetupCommand.Release.releaseDeviceSetupMinor))
            setupMinor.Text = mssg.dataValueStringAsciiTable
            mssg = ShareData.rfidSetup.readSetup(New MessageSetup(H680Protocol.SetupCommand.Release.releaseDeviceBeta))
            beta.Text = mssg.dataValueStringAsciiTable
            mssg = ShareData.rfidSetup.readSetup(New MessageSetup(H680Protocol.SetupCommand.Release.tableInfoDeviceDebug))
            debug.Text = mssg.dataValueStringAsciiTable
            mssg = ShareData.rfidSetup.readSetup(New MessageSetup(H680Protocol.SetupCommand.Release.releaseDeviceTxTFirmware))
            ' Unlike the fields above, this one uses dataValueString rather than
            ' dataValueStringAsciiTable.
            releaseTxt.Text = mssg.dataValueString
        Else
            MessBoxReader.connectionNotValid()
        End If
    End Sub

    ''' <summary>
    ''' Runs on first load only, and it reads the library release without checking the connection.
    ''' </summary>
    Private Sub ManagRdif_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mssg As MessageSetup
        mssg = ShareData.rfidSetup.readSetup(New MessageSetup(H680Protocol.SetupCommand.Release.releaseDll))
        releaseDll.Text = mssg.dataValueString
    End Sub

    ''' <summary>
    ''' Reloads the device data every time the form is shown, then attaches the closing handler.
    ''' </summary>
    Private Sub InfoFirmware_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            loadInfoFirmware()
            addEventHandler()
        End If
    End Sub

    ''' <summary>
    ''' Detaches itself, cancels the close and hides the form, so the instance survives for the next
    ''' show.
    ''' </summary>
    Private Sub MessageText_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        removeEventHandler()
        e.Cancel = True
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Same hide path as closing the window, but it also reports Cancel as the dialog result.
    ''' </summary>
    Private Sub managRfidUserListClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles managCardRFidClose.Click
        removeEventHandler()
        Me.Visible = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
