''' <summary>
''' Tests drive the serial monitor the way a user would, by typing into its command box and pressing
''' Send or Enter, then check the monitor's text, the main form's port state and the commands that
''' StandIn recorded. Both tests call Ui.Answer and StandIn.Clear, then open the monitor from the
''' menu of the form returned by Ui.Connected. The Collection attribute places the class in the
''' xUnit collection "Program", so it never runs in parallel with StartTests.
''' </summary>
<Collection("Program")>
Public Class SerialMonitorTests
    ''' <summary>
    ''' Setting the text and clicking btnSend sends each command through the same click handler a
    ''' user triggers.
    ''' </summary>
    Private Shared Sub Send(monitor As Besturing_linefollower.Serial_monitor, command As String)
        monitor.tbxSendCommand.Text = command
        monitor.btnSend.PerformClick()
    End Sub

    <Fact>
    Public Sub LocalCommandsAnswerInTheMonitorAndOtherTextGoesToTheRobot()
        Ui.Answer()
        StandIn.Clear()
        ' The opened monitor is returned from Ui.Run so that the later checks can reach it.
        Dim monitor As Besturing_linefollower.Serial_monitor = Ui.Run(Function()
                                                                         Ui.Connected().tsmiSerialMonitor.PerformClick()
                                                                         Dim opened As Besturing_linefollower.Serial_monitor = Forms().Serial_monitor
                                                                         Assert.Equal("Serial monitor COM8", opened.Text)
                                                                         Send(opened, "help")
                                                                         Assert.Contains("Possible commands for debugging the Serial monitor:", opened.tbxSerialMonitor.Text)
                                                                         Send(opened, "commands")
                                                                         Assert.Contains("Possible commands for the linefollower:", opened.tbxSerialMonitor.Text)
                                                                         Send(opened, "clear")
                                                                         Assert.Equal("", opened.tbxSerialMonitor.Text)
                                                                         Send(opened, "check")
                                                                         Assert.Equal("Bluethooth Serial communication is open" & vbCrLf & "Baudrate is: 115200" & vbCrLf &
                                                                                      "Serial monitor is activated." & vbCrLf, opened.tbxSerialMonitor.Text)
                                                                         ' getEEPROM goes through the Enter key rather than
                                                                         ' the button, and the box must be empty afterwards.
                                                                         opened.tbxSendCommand.Text = "getEEPROM"
                                                                         Ui.Key(opened.tbxSendCommand, Keys.Enter)
                                                                         Assert.Equal("", opened.tbxSendCommand.Text)
                                                                         Return opened
                                                                     End Function)
        ' Only getEEPROM is expected here, so help, commands, clear and check must stay inside the
        ' monitor and never reach the robot.
        Assert.Equal({"getEEPROM"}, StandIn.Commands(1))
        ' The reply arrives later, so the test polls for the "EEPROM: PID " text instead of
        ' checking at once.
        Assert.True(Ui.WaitUntil(Function() monitor.tbxSerialMonitor.Text.Contains("EEPROM: PID ")))
        ' Order matters: stopSerial turns off tmrCheckData and close shuts the port, so
        ' startSerial then fails with the no-connection message and the timer stays off.
        Ui.Run(Sub()
                   Send(monitor, "stopSerial")
                   Assert.False(monitor.tmrCheckData.Enabled)
                   Send(monitor, "close")
                   Assert.False(Forms().Linefollower.BluethOut.IsOpen)
                   Send(monitor, "startSerial")
                   Assert.False(monitor.tmrCheckData.Enabled)
                   Assert.EndsWith("Can not start Serial monitor for there is no connection via bluetooth." & vbCrLf, monitor.tbxSerialMonitor.Text)
                   ' Changing the rate to 9600 first shows that "default baudrate" actually resets
                   ' it to 115200.
                   Forms().Linefollower.Baudrate = "9600"
                   Send(monitor, "default baudrate")
                   Assert.Equal("115200", Forms().Linefollower.Baudrate)
                   Send(monitor, "open")
                   Assert.True(Forms().Linefollower.BluethOut.IsOpen)
               End Sub)
    End Sub

    <Fact>
    Public Sub FullshutdownStopsTheRobotAndClosesTheProgram()
        Ui.Answer()
        StandIn.Clear()
        Ui.Run(Sub()
                   Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                   main.tsmiSerialMonitor.PerformClick()
                   ' A single fullshutdown must both close the port and dispose the main form.
                   Send(Forms().Serial_monitor, "fullshutdown")
                   Assert.False(main.BluethOut.IsOpen)
                   Assert.True(main.IsDisposed)
                   Forms().Serial_monitor.Close()
                   Ui.Connected()
               End Sub)
        ' Only the "stop" command is recorded for the robot.
        Assert.Equal({"stop"}, StandIn.Commands(1))
    End Sub
End Class
