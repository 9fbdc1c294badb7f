Imports System.Drawing
Imports System.Globalization
Imports System.Threading

<Collection("Program")>
Public Class RobotCommandTests
    <Fact>
    Public Sub SendButtonsSendValuesWithDotDecimalsUnderACommaCulture()
        Ui.Answer()
        StandIn.Clear()
        Ui.Run(Sub()
                   Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                   Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
                   Thread.CurrentThread.CurrentCulture = New CultureInfo("nl-BE")
                   Try
                       main.nudKp.Value = 1.25D
                       main.nudKi.Value = 0.5D
                       main.nudKd.Value = 0.1D
                       main.nudSpeed.Value = 128
                       main.nudCycleTime.Value = 10
                       main.btnPID.PerformClick()
                       main.btnSpeed.PerformClick()
                       main.btnCycletime.PerformClick()
                       main.btnEEPROM.PerformClick()
                   Finally
                       ' The culture is restored in Finally because later steps share this UI
                       ' thread.
                       Thread.CurrentThread.CurrentCulture = culture
                   End Try
               End Sub)
        Assert.Equal({"PID 1.25 0.5 0.1", "set speed 128", "set cycleTime 10", "WriteToEEPROM"}, StandIn.Commands(4))
    End Sub

    <Fact>
    Public Sub StartAndStopSwitchTheRunningIndicator()
        Ui.Answer()
        StandIn.Clear()
        Dim colors As Color() = Ui.Run(Function()
                                           Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                                           ' Start must turn the running indicator lime, and Stop
                                           ' must turn it red.
                                           main.btnStart.PerformClick()
                                           Dim running As Color = main.pbxRunning.BackColor
                                           main.btnStop.PerformClick()
                                           Return {running, main.pbxRunning.BackColor}
                                       End Function)
        Assert.Equal({Color.Lime, Color.Red}, colors)
        Assert.Equal({"start", "stop"}, StandIn.Commands(2))
    End Sub

    <Fact>
    Public Sub CalibrateSendsWhiteThenBlackAndCancelStopsTheSequence()
        ' Calibration passes through three message boxes and sends Calibrate white and Calibrate
        ' black between them; all three are answered OK here.
        Ui.Answer(DialogResult.OK, DialogResult.OK, DialogResult.OK)
        StandIn.Clear()
        Ui.Run(Sub() Ui.Connected().tsmiCalibrate.PerformClick())
        Assert.Equal({"Calibrate white", "Calibrate black"}, StandIn.Commands(2))
        Assert.Equal(3, Ui.Messages().Count)

        ' Cancel at the second box ends the sequence after Calibrate white, so only two boxes
        ' appear, and the stop command comes from the btnStop click.
        Ui.Answer(DialogResult.OK, DialogResult.Cancel)
        StandIn.Clear()
        Ui.Run(Sub()
                   Ui.Connected().tsmiCalibrate.PerformClick()
                   Ui.Connected().btnStop.PerformClick()
               End Sub)
        Assert.Equal({"Calibrate white", "stop"}, StandIn.Commands(2))
        Assert.Equal(2, Ui.Messages().Count)
    End Sub

    <Fact>
    Public Sub CheckStatusShowsTheRobotsReply()
        Ui.Answer()
        StandIn.Clear()
        Dim main As Besturing_linefollower.Linefollower = Ui.Run(Function()
                                                                    Forms().Serial_monitor.Close()
                                                                    Dim connected As Besturing_linefollower.Linefollower = Ui.Connected()
                                                                    connected.nudSpeed.Value = 128
                                                                    connected.nudCycleTime.Value = 10
                                                                    connected.btnSpeed.PerformClick()
                                                                    connected.btnCycletime.PerformClick()
                                                                    connected.btnStart.PerformClick()
                                                                    ' The indicator and the time label are reset, so the
                                                                    ' assertions below prove the Status reply set them.
                                                                    connected.pbxRunning.BackColor = Color.Red
                                                                    connected.lblTimePast.Text = ""
                                                                    connected.btnCheckStatus.PerformClick()
                                                                    Return connected
                                                                End Function)
        ' The reply is handled asynchronously; the form title takes the name line of the Status
        ' reply.
        Assert.True(Ui.WaitUntil(Function() main.Text = "Linefollower stand-in"))
        Ui.Run(Sub()
                   ' The reply reports speed 128 because the robot is running, and 128 / 255 =
                   ' 0.50196 is shown as 50.2%.
                   Assert.Equal("PWM: 50.2%", main.lblProPWM.Text)
                   Assert.Equal("Set: 10", main.lblSetCycle.Text)
                   Dim calc As Integer = Integer.Parse(main.lblCalcCycle.Text.Substring("Calc: ".Length))
                   Assert.InRange(calc, 10, 100)
                   ' Efficiency is calc / set * 100 rounded to two decimals; for example a calc of
                   ' 11 gives 110%.
                   Assert.Equal("Efficiency: " & Math.Round(calc / 10 * 100, 2) & "%", main.lblEfficiency.Text)
                   Assert.Equal(Color.Lime, main.pbxRunning.BackColor)
                   Assert.Equal("Time since last status check: 00:00", main.lblTimePast.Text)
                   Assert.True(main.tmrTimePast.Enabled)
                   Assert.False(main.tmrCheckingStatus.Enabled)
                   main.btnStop.PerformClick()
               End Sub)
        ' Status sits between start and stop, in the order the buttons were clicked.
        Assert.Equal({"set speed 128", "set cycleTime 10", "start", "Status", "stop"}, StandIn.Commands(5))

        ' The robot holds its reply back for the pause: after the first tick of a later check it is still
        ' parsed, and checks that get no reply mark the label once.
        For Each pause As Integer In {800, 1500, 1500, 0}
            Process.Start("kill", "-STOP " & StandIn.Robot.Id).WaitForExit()
            Ui.Run(Sub() main.btnCheckStatus.PerformClick())
            ' With 800 ms or no pause the reply arrives in time; with 1500 ms the check gives up
            ' first and marks the label.
            Thread.Sleep(pause)
            Process.Start("kill", "-CONT " & StandIn.Robot.Id).WaitForExit()
            ' The checking timer stops either when the reply is parsed or when the check gives up.
            Assert.True(Ui.WaitUntil(Function() Not main.tmrCheckingStatus.Enabled))
            ' The extra wait lets a late reply reach the label before it is read.
            Thread.Sleep(300)
            ' The second 1500 ms pause must still end in a single mark, not a doubled one.
            Assert.EndsWith(If(pause = 1500, "% Not updated!", "%"), Ui.Run(Function() main.lblEfficiency.Text))
        Next
    End Sub

    <Fact>
    Public Sub ManualControlKeysSendCommandsOnPressAndRelease()
        Ui.Answer()
        StandIn.Clear()
        Ui.Run(Sub()
                   Ui.Connected().tsmiManualControlSystem.PerformClick()
                   Dim manual As Besturing_linefollower.Manual_Control_System = Forms().Manual_Control_System
                   ' Pressing Z shows its picture and sends Forward.
                   Ui.Key(manual, Keys.Z)
                   Assert.True(manual.pbxZ.Visible)
                   ' S while Z is held adds no command to the expected list.
                   Ui.Key(manual, Keys.S)
                   Ui.Key(manual, Keys.B)
                   ' Releasing B with Z still held returns to Forward, and releasing Z then sends
                   ' Roll.
                   Ui.Key(manual, Keys.B, release:=True)
                   Ui.Key(manual, Keys.Z, release:=True)
                   Assert.False(manual.pbxZ.Visible)
                   ' B without a boost, or released after Z, leaves the robot rolling.
                   Ui.Key(manual, Keys.B)
                   Ui.Key(manual, Keys.B, release:=True)
                   Ui.Key(manual, Keys.Z)
                   Ui.Key(manual, Keys.B)
                   ' Here Z is released before B, so Roll is sent and the later B release sends
                   ' nothing.
                   Ui.Key(manual, Keys.Z, release:=True)
                   Ui.Key(manual, Keys.B, release:=True)
                   ' S sends Back then Stop on release, Q sends Left then LeftNormal, D sends
                   ' Right then RightNormal, and Space sends Stop with nothing on release.
                   For Each pressed As Keys In {Keys.S, Keys.Q, Keys.D, Keys.Space}
                       Ui.Key(manual, pressed)
                       Ui.Key(manual, pressed, release:=True)
                   Next
                   manual.Close()
               End Sub)
        ' All fourteen commands are listed in the order the key events raise them.
        Assert.Equal({"ManBest Forward", "ManBest Boost", "ManBest Forward", "ManBest Roll", "ManBest Forward", "ManBest Boost", "ManBest Roll", "ManBest Back", "ManBest Stop",
                      "ManBest Left", "ManBest LeftNormal", "ManBest Right", "ManBest RightNormal", "ManBest Stop"}, StandIn.Commands(14))
    End Sub
End Class
