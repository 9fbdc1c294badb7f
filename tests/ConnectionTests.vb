Imports System.IO

<Collection("Program")>
Public Class ConnectionTests
    <Fact>
    Public Sub ConnectOpensPortAndDisconnectClosesIt()
        Ui.Answer()
        ' Connected returns the form from the UI thread; its controls are then read inside a
        ' second Run so they are touched only on that thread.
        Dim main As Besturing_linefollower.Linefollower = Ui.Run(Function() Ui.Connected())
        Ui.Run(Sub()
                   Assert.True(main.BluethOut.IsOpen)
                   Assert.Equal("COM8", main.BluethOut.PortName)
                   Assert.Equal(115200, main.BluethOut.BaudRate)
                   Assert.True(main.btnPID.Enabled AndAlso main.pbxBluetooth.Visible AndAlso main.tsmiDisconnect.Enabled)
                   Assert.False(main.tsmiConnect.Enabled OrElse main.pbxNoBluetooth.Visible)
                   ' Disconnecting must reverse every state checked above: the port closes, the
                   ' connected-only controls are disabled, and the connect item and the
                   ' no-Bluetooth picture come back.
                   main.tsmiDisconnect.PerformClick()
                   Assert.False(main.BluethOut.IsOpen)
                   Assert.False(main.btnPID.Enabled OrElse main.pbxBluetooth.Visible OrElse main.tsmiDisconnect.Enabled)
                   Assert.True(main.tsmiConnect.Enabled AndAlso main.pbxNoBluetooth.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectToPortWithNothingBehindAsksToReconnectAndNoLeavesControlsOff()
        ' The single No answers the reconnect question, so the program makes no second attempt on
        ' COM99.
        Ui.Answer(DialogResult.No)
        Ui.Run(Sub()
                   Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                   main.tsmiDisconnect.PerformClick()
                   ' Nothing is linked under COM99 in the working folder, unlike COM8, so the
                   ' connect fails.
                   main.comPortOut = "COM99"
                   main.tsmiConnect.PerformClick()
                   Assert.False(main.BluethOut.IsOpen)
                   Assert.False(main.btnPID.Enabled OrElse main.btnStart.Enabled OrElse main.tsmiCalibrate.Enabled)
                   Assert.True(main.tsmiConnect.Enabled)
               End Sub)
        ' The text is compared exactly, line breaks included.
        Assert.Equal({"Connection lost." & vbCrLf & "Ceck if bluetooth device is on." & vbCrLf & "Try to reconnect?"}, Ui.Messages())
    End Sub

    <Fact>
    Public Sub SendOverADroppedLinkReconnectsOnYes()
        ' Yes answers the reconnect question raised when the first send fails.
        Ui.Answer(DialogResult.Yes)
        Dim main As Besturing_linefollower.Linefollower = Ui.Run(Function() Ui.Connected())
        StandIn.Robot.Kill()
        StandIn.Robot.WaitForExit()
        ' The old link is deleted first because StandIn.Start returns as soon as a file named COM8
        ' exists; otherwise it would not wait for the new link.
        File.Delete("COM8")
        StandIn.Start(Environment.CurrentDirectory)
        StandIn.Clear()
        Ui.Run(Sub()
                   main.btnEEPROM.PerformClick()
                   Assert.True(main.BluethOut.IsOpen AndAlso main.tsmiDisconnect.Enabled AndAlso main.btnEEPROM.Enabled)
                   main.btnEEPROM.PerformClick()
               End Sub)
        ' Only the reconnect question may have been shown.
        Assert.Single(Ui.Messages())
        Assert.Equal({"WriteToEEPROM"}, StandIn.Commands(1))
    End Sub

    <Fact>
    Public Sub BluetoothSettingsShowAndChange()
        ' No answers the question that Show asks, so only the Change item opens the settings form.
        Ui.Answer(DialogResult.No)
        Ui.Run(Sub()
                   Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                   main.tsmiDisconnect.PerformClick()
                   main.tsmiShow.PerformClick()
                   main.tsmiChange.PerformClick()
                   Dim settings As Besturing_linefollower.Bluetooth_Settings = Forms().Bluetooth_Settings
                   Assert.True(settings.Visible)
                   ' Only the number is typed; the form prefixes COM, as the comPortOut assertion
                   ' shows.
                   settings.tbxComPort.Text = "5"
                   settings.tbxBaudrate.Text = "9600"
                   settings.btnSet.PerformClick()
                   Assert.Equal("COM5", main.comPortOut)
                   Assert.Equal("9600", main.Baudrate)
                   Assert.False(settings.Visible)
               End Sub)
        Assert.Equal({"The COM port is: COM8" & vbCrLf & "The baudrate is: 115200" & vbCrLf & vbCrLf & "Do you want to change these?"}, Ui.Messages())
    End Sub

    <Fact>
    Public Sub BluetoothSettingsWithBadComPortIgnoreStoresOnlyBaudrate()
        ' OK closes the warning about the non-numeric COM port, and Ignore answers the follow-up,
        ' after which only the baud rate is stored.
        Ui.Answer(DialogResult.OK, DialogResult.Ignore)
        Ui.Run(Sub()
                   Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                   main.tsmiDisconnect.PerformClick()
                   main.tsmiChange.PerformClick()
                   Forms().Bluetooth_Settings.tbxComPort.Text = "x"
                   Forms().Bluetooth_Settings.tbxBaudrate.Text = "9600"
                   Forms().Bluetooth_Settings.btnSet.PerformClick()
                   Assert.Equal("COM8", main.comPortOut)
                   Assert.Equal("9600", main.Baudrate)
               End Sub)
        Assert.Equal({"COM port has to be numerical." & vbCrLf & "Only enter the number do not type COM.", "Only the Baudrate will change."}, Ui.Messages())
    End Sub

    <Fact>
    Public Sub ShortcutsReachTheirMenuItemsFollowingConnectionState()
        Ui.Answer()
        Ui.Run(Sub()
                   Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                   main.tsmiDisconnect.PerformClick()
                   ' Ctrl+D while already disconnected leaves the port closed; Ctrl+B then
                   ' connects and Ctrl+D disconnects again.
                   Ui.Key(main, Keys.Control Or Keys.D)
                   Assert.False(main.BluethOut.IsOpen)
                   Ui.Key(main, Keys.Control Or Keys.B)
                   Assert.True(main.BluethOut.IsOpen)
                   Ui.Key(main, Keys.Control Or Keys.D)
                   Assert.False(main.BluethOut.IsOpen)
                   ' Replacing backslashes turns the Windows-style path into a relative one under
                   ' the working folder, where Ui.Start created the matching folders; deleting
                   ' first makes the File.Exists check prove that Ctrl+S wrote the file.
                   File.Delete(main.SaveDirectionSettings.Replace("\", "/"))
                   Ui.Key(main, Keys.Control Or Keys.S)
                   Assert.True(File.Exists(main.SaveDirectionSettings.Replace("\", "/")))
                   Ui.Key(main, Keys.Alt Or Keys.S)
                   Assert.True(Forms().Serial_monitor.Visible)
                   Ui.Key(main, Keys.Control Or Keys.V)
                   Assert.True(Forms().Measure_speed.Visible)
                   ' Both forms are closed so later tests do not find them open.
                   Forms().Serial_monitor.Close()
                   Forms().Measure_speed.Close()
               End Sub)
        ' The save confirmation is the only message box these shortcuts raise.
        Assert.Equal({"Settings are saved"}, Ui.Messages())
    End Sub
End Class
