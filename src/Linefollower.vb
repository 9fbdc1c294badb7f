' Main window for driving a line-following robot over a serial link, which the program treats as
' Bluetooth. Connect copies comPortOut and Baudrate into the shared BluethOut port and opens it.
' The send handlers then write text commands to it, and any failure leads to the same dialog,
' which calls connectionLost and can retry by re-clicking Connect. Check status sends a request;
' tmrCheckingStatus collects the reply in tbxStatus, parses it by line position, then hands over
' to tmrTimePast, which counts time since that reply. Settings are stored as a seven-line text
' file loaded at start-up, and run records are appended to a history file.
Imports System.IO.Ports

Public Class Linefollower

    'Bluetooth
    Public comPortOut As String = "COM8"
    ''' <summary>
    ''' Kept as text; configureSerial converts it to the Integer BaudRate property, so text that is
    ''' not a number throws there and lands in the connect error dialog.
    ''' </summary>
    Public Baudrate As String = "115200"
    ''' <summary>
    ''' The single port shared by every send handler and by the status timer; only tsmiConnect_Click
    ''' opens it.
    ''' </summary>
    Public BluethOut As New System.IO.Ports.SerialPort

    'Values
    Public SaveDirectionHistory As String = "C:\Program Files\Linefollower\Values\Values.txt"
    ''' <summary>
    ''' Written in full by tsmiSaveSettings_Click and split line by line by tsmiLoadSettings_Click,
    ''' so both must keep the same line order.
    ''' </summary>
    Public SaveDirectionSettings As String = "C:\Program Files\Linefollower\Settings\Settings.txt"
    ''' <summary>
    ''' speed, average, laps, time and track are public and are only read in this class, by
    ''' btnSaveHistory_Click, which writes them into each history record as they stand.
    ''' </summary>
    Public speed As Single = 0
    Public average As String = "No"
    Public laps As Integer = 1
    Public time As String = "00:00:000" ' Format: minutes:seconds:milliseconds
    Public track As String = "4144"


    'Connection
    Public Sub configureSerial()
        BluethOut.BaudRate = Baudrate
        BluethOut.DataBits = 8
        BluethOut.StopBits = StopBits.One
        BluethOut.Handshake = Handshake.None
        BluethOut.Parity = Parity.None
        BluethOut.ReadTimeout = 1000
        BluethOut.DtrEnable = True
        BluethOut.RtsEnable = True
        BluethOut.PortName = comPortOut
    End Sub
    ''' <summary>
    ''' Enables the command controls before the port is opened; if the open then fails,
    ''' connectionLost turns them off again. The Connect and Disconnect items are switched only
    ''' after Open succeeds.
    ''' </summary>
    Sub connection()
        Serial_monitor.tbxSerialMonitor.AppendText(vbCrLf + "Trying to open Bluetooth Serial" + vbCrLf)
        nudKp.Enabled = True
        nudKi.Enabled = True
        nudKd.Enabled = True
        nudSpeed.Enabled = True
        nudCycleTime.Enabled = True
        btnPID.Enabled = True
        btnSpeed.Enabled = True
        btnCycletime.Enabled = True
        btnEEPROM.Enabled = True
        btnStart.Enabled = True
        btnStop.Enabled = True
        btnCheckStatus.Enabled = True
        pbxNoBluetooth.Visible = False
        pbxBluetooth.Visible = True
        tsmiManualControlSystem.Enabled = True
        tsmiCalibrate.Enabled = True
    End Sub
    ''' <summary>
    ''' Common fallback for every failed serial operation: it puts the whole window back into the
    ''' disconnected state and re-enables Connect.
    ''' </summary>
    Sub connectionLost()
        Serial_monitor.tbxSerialMonitor.AppendText(vbCrLf + "Closing Bluetooth Serial" + vbCrLf)
        ' A failed send leaves the port open, and an open port cannot be configured to reconnect.
        BluethOut.Close()
        nudKp.Enabled = False
        nudKi.Enabled = False
        nudKd.Enabled = False
        nudSpeed.Enabled = False
        nudCycleTime.Enabled = False
        btnPID.Enabled = False
        btnSpeed.Enabled = False
        btnCycletime.Enabled = False
        btnEEPROM.Enabled = False
        btnStart.Enabled = False
        btnStop.Enabled = False
        btnCheckStatus.Enabled = False
        pbxNoBluetooth.Visible = True
        pbxBluetooth.Visible = False
        Serial_monitor.tbxSerialMonitor.AppendText(vbCrLf + "Bluetooth Serial closed" + vbCrLf)
        tsmiConnect.Enabled = True
        tsmiDisconnect.Enabled = False
        tsmiManualControlSystem.Enabled = False
        tsmiCalibrate.Enabled = False
    End Sub
    ''' <summary>
    ''' connection runs before the Try, so the controls are briefly enabled even when Open fails.
    ''' </summary>
    Private Sub tsmiConnect_Click(sender As Object, e As EventArgs) Handles tsmiConnect.Click
        connection()
        Try
            configureSerial()
            BluethOut.Open()
            Serial_monitor.tbxSerialMonitor.AppendText("Bluetooth Serial Opened" + vbCrLf)
            'connection done
            tsmiConnect.Enabled = False
            tsmiDisconnect.Enabled = True
        Catch ex As Exception
            Dim answer As DialogResult
            answer = MessageBox.Show("Connection lost." + vbCrLf + "Ceck if bluetooth device is on." + vbCrLf + "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                connectionLost()
            Else
                ' connectionLost must come first: it re-enables tsmiConnect, and PerformClick on a
                ' disabled ToolStripItem does nothing. The retry re-enters this handler from
                ' inside the Catch, so each failed retry nests one more dialog until the user
                ' answers No.
                connectionLost()
                tsmiConnect.PerformClick()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Closes the port itself and then again through connectionLost, which also resets the
    ''' controls.
    ''' </summary>
    Private Sub tsmiDisconnect_Click(sender As Object, e As EventArgs) Handles tsmiDisconnect.Click
        Try
            BluethOut.Close()
            connectionLost()
        Catch ex As Exception
            Dim answer As DialogResult
            answer = MessageBox.Show("Already disconnected." + vbCrLf + vbCrLf + "Reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                connectionLost()
            Else
                connectionLost()
                tsmiConnect.PerformClick()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Brings the form's default instance forward if it is already shown, rather than calling Show
    ''' again.
    ''' </summary>
    Private Sub tsmiManualControlSystem_Click(sender As Object, e As EventArgs) Handles tsmiManualControlSystem.Click
        If Manual_Control_System.Visible = True Then
            Manual_Control_System.Focus()
        Else
            Manual_Control_System.Show()
        End If
    End Sub
    ''' <summary>
    ''' The port must be closed before the settings form opens, so that new values apply on the next
    ''' configureSerial. Answering No leaves both the connection and the form unchanged.
    ''' </summary>
    Private Sub tsmiChange_Click(sender As Object, e As EventArgs) Handles tsmiChange.Click
        If BluethOut.IsOpen Then
            Dim answer As DialogResult
            answer = MessageBox.Show("Bluetooth needs to be disconnected first." + vbCrLf + "Do you want to proceed?", "Disconnecting", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If answer = DialogResult.Yes Then
                ' Disconnect is enabled while the port is open, so this click runs synchronously
                ' and the port is closed before the settings form appears.
                tsmiDisconnect.PerformClick()
                Bluetooth_Settings.Show()
            End If
        Else
            Bluetooth_Settings.Show()
        End If

    End Sub
    Private Sub tsmiShow_Click(sender As Object, e As EventArgs) Handles tsmiShow.Click
        Dim answer As DialogResult
        answer = MessageBox.Show("The COM port is: " + comPortOut + vbCrLf + "The baudrate is: " + Baudrate + vbCrLf + vbCrLf + "Do you want to change these?", "Settings Bluetooth", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If answer = DialogResult.Yes Then
            ' Goes through tsmiChange so the disconnect prompt still applies when the port is
            ' open.
            tsmiChange.PerformClick()
        End If
    End Sub

    'Save Settings
    Private Sub tsmiSaveSettings_Click(sender As Object, e As EventArgs) Handles tsmiSaveSettings.Click
        Try
            ' Seven CRLF-separated values in a fixed order, with no trailing newline; the decimals
            ' use current-culture formatting, which the load handler parses back with the same
            ' culture. Example: Kp 1.5, Ki 0, Kd 0.2, speed 150, cycle time 10 gives "1.5", "0",
            ' "0.2", "150", "10", then the port name and the baud rate on separate lines.
            Dim Setting As String = nudKp.Value & vbCrLf & nudKi.Value & vbCrLf & nudKd.Value & vbCrLf & nudSpeed.Value & vbCrLf & nudCycleTime.Value & vbCrLf & comPortOut & vbCrLf & Baudrate
            ' False overwrites the file, so only the latest settings are kept.
            My.Computer.FileSystem.WriteAllText(SaveDirectionSettings, Setting, False)
            MessageBox.Show("Settings are saved", "Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("An Error occurred while saving the settings." & vbCrLf & "Try again later.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Also runs at form load, so a missing settings file shows this error dialog at start-up.
    ''' </summary>
    Private Sub tsmiLoadSettings_Click(sender As Object, e As EventArgs) Handles tsmiLoadSettings.Click
        Try
            Dim ValuesOut As String() = Split(My.Computer.FileSystem.ReadAllText(SaveDirectionSettings), vbCrLf)
            ' Values are applied one by one, so a file with fewer than seven lines, or a value
            ' outside a control's Minimum and Maximum, throws partway through and leaves the
            ' earlier fields already changed.
            nudKp.Value = ValuesOut(0)
            nudKi.Value = ValuesOut(1)
            nudKd.Value = ValuesOut(2)
            nudSpeed.Value = ValuesOut(3)
            nudCycleTime.Value = ValuesOut(4)
            ' Does not touch an open port; configureSerial picks it up on the next connect.
            comPortOut = ValuesOut(5)
            Baudrate = ValuesOut(6)
        Catch ex As Exception
            MessageBox.Show("An Error occurred while loading the settings." & vbCrLf & "Try again later.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    'More
    Private Sub tsmiChangeHistoryFilePath_Click(sender As Object, e As EventArgs) Handles tsmiChangeHistoryFilePath.Click
        If ChangeHistoryFilePath.Visible = True Then
            ChangeHistoryFilePath.Focus()
        Else
            ChangeHistoryFilePath.Show()
        End If


    End Sub
    ''' <summary>
    ''' Two-step calibration: Cancel at the first prompt sends nothing, and Cancel at the second
    ''' leaves only the white command sent.
    ''' </summary>
    Private Sub tsmiCalibrate_Click(sender As Object, e As EventArgs) Handles tsmiCalibrate.Click
        Try
            Dim answer As DialogResult
            answer = MessageBox.Show("Place the sensors on a white background.", "Calibrating White", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
            If answer = DialogResult.OK Then
                ' WriteLine adds the port's NewLine, "\n" by default, after the vbCrLf already in
                ' the text, so every command in this class ends in CR LF LF.
                BluethOut.WriteLine("Calibrate white" + vbCrLf)
                answer = MessageBox.Show("White calibrated." + vbCrLf + "Place the sensors on a black background.", "Calibrating black", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                If answer = DialogResult.OK Then
                    BluethOut.WriteLine("Calibrate black" + vbCrLf)
                    MessageBox.Show("Black calibrated.", "Calibrated", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            Dim answer As DialogResult
            answer = MessageBox.Show("Connection lost." + vbCrLf + "Ceck if bluetooth device is on." + vbCrLf + "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                connectionLost()
            Else
                connectionLost()
                tsmiConnect.PerformClick()
            End If
        End Try


    End Sub
    ''' <summary>
    ''' The log text box on this form receives connection messages even while the form is hidden.
    ''' </summary>
    Private Sub tsmiSerialMonitor_Click(sender As Object, e As EventArgs) Handles tsmiSerialMonitor.Click
        If Serial_monitor.Visible = True Then
            Serial_monitor.Focus()
        Else
            Serial_monitor.Show()
        End If


    End Sub

    'History
    Private Sub btnLoadHistory_Click(sender As Object, e As EventArgs) Handles btnLoadHistory.Click
        Try
            ' Replaces the box's contents with the whole file rather than appending to it.
            tbxHistory.Text = My.Computer.FileSystem.ReadAllText(SaveDirectionHistory)
            tbxHistory.AppendText(vbCrLf)
            tbxHistory.ScrollToCaret()
        Catch ex As Exception
            MessageBox.Show("An Error occurred while loading the history values." & vbCrLf & "Try again later.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Works in two clicks: the first shows the remarks box in place of the status group; the
    ''' second writes the record, clears the remarks and restores the status group.
    ''' </summary>
    Private Sub btnSaveHistory_Click(sender As Object, e As EventArgs) Handles btnSaveHistory.Click
        Try

            If gbxRemarks.Visible = False Then
                gbxRemarks.Visible = True
                tbxRemarks.Visible = True
                gbxStatus.Visible = False
            Else
                Dim Kp As String = nudKp.Value.ToString()
                Dim Ki As String = nudKi.Value.ToString()
                Dim Kd As String = nudKd.Value.ToString()
                Dim speedText As String = speed.ToString()
                Dim setSpeed As String = nudSpeed.Value.ToString()
                Dim Cycletime As String = nudCycleTime.Value.ToString()
                Dim remarks As String = tbxRemarks.Text
                Dim indicator As String = "******************************************************************************************************************************************************************************************"
                ' One record is a separator line, a tab-separated row (Kp, Ki, Kd, speed, average,
                ' laps, track, set speed, cycle time, time), a "Remarks:" line and a closing
                ' separator. Some fields are split by two tabs. With the defaults the row holds 0,
                ' No, 1, 4144 and 00:00:000 in their positions.
                Dim record As String = indicator + vbCrLf + Kp + vbTab + Ki + vbTab + Kd + vbTab + speedText + vbTab + vbTab + average + vbTab + vbTab & laps & vbTab & track & vbTab + vbTab + setSpeed + vbTab + Cycletime + vbTab + vbTab + time & vbCrLf & "Remarks: " & remarks & vbCrLf & indicator & vbCrLf
                ' True appends, so earlier records stay in the file.
                My.Computer.FileSystem.WriteAllText(SaveDirectionHistory, record, True)
                tbxRemarks.Clear()
                gbxRemarks.Visible = False
                tbxRemarks.Visible = False
                gbxStatus.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show("An Error occurred while saving the history values." & vbCrLf & "Try again later.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    'Send buttons
    Private Sub btnPID_Click(sender As Object, e As EventArgs) Handles btnPID.Click
        Try
            ' The Decimal values become text in the current culture; the replacements below turn a
            ' decimal comma into a dot. For example, 1,25 becomes "PID 1.25 0 0.5" for Kp 1.25, Ki
            ' 0 and Kd 0.5.
            Dim Kp As String = nudKp.Value
            Dim Ki As String = nudKi.Value
            Dim Kd As String = nudKd.Value
            Kp = Kp.Replace(",", ".")
            Ki = Ki.Replace(",", ".")
            Kd = Kd.Replace(",", ".")
            BluethOut.WriteLine("PID " & Kp & " " & Ki & " " & Kd & vbCrLf)
        Catch ex As Exception
            Dim answer As DialogResult
            answer = MessageBox.Show("Connection lost." + vbCrLf + "Ceck if bluetooth device is on." + vbCrLf + "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                connectionLost()
            Else
                connectionLost()
                tsmiConnect.PerformClick()
            End If
        End Try

    End Sub
    Private Sub btnSpeed_Click(sender As Object, e As EventArgs) Handles btnSpeed.Click
        Try
            BluethOut.WriteLine("set speed " & nudSpeed.Value & vbCrLf)
        Catch ex As Exception
            Dim answer As DialogResult
            answer = MessageBox.Show("Connection lost." + vbCrLf + "Ceck if bluetooth device is on." + vbCrLf + "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                connectionLost()
            Else
                connectionLost()
                tsmiConnect.PerformClick()
            End If
        End Try
    End Sub
    Private Sub btnCycletime_Click(sender As Object, e As EventArgs) Handles btnCycletime.Click
        Try
            BluethOut.WriteLine("set cycleTime " & nudCycleTime.Value & vbCrLf)
        Catch ex As Exception
            Dim answer As DialogResult
            answer = MessageBox.Show("Connection lost." + vbCrLf + "Ceck if bluetooth device is on." + vbCrLf + "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                connectionLost()
            Else
                connectionLost()
                tsmiConnect.PerformClick()
            End If
        End Try
    End Sub
    Private Sub btnEEPROM_Click(sender As Object, e As EventArgs) Handles btnEEPROM.Click
        Try
            BluethOut.WriteLine("WriteToEEPROM" & vbCrLf)
        Catch ex As Exception
            Dim answer As DialogResult
            answer = MessageBox.Show("Connection lost." + vbCrLf + "Ceck if bluetooth device is on." + vbCrLf + "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                connectionLost()
            Else
                connectionLost()
                tsmiConnect.PerformClick()
            End If
        End Try
    End Sub
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        Try
            BluethOut.WriteLine("start" & vbCrLf)
            ' The indicator is set as soon as the write succeeds; a later status reply can
            ' overwrite it from its running flag.
            pbxRunning.BackColor = Color.Lime
        Catch ex As Exception
            Dim answer As DialogResult
            answer = MessageBox.Show("Connection lost." + vbCrLf + "Ceck if bluetooth device is on." + vbCrLf + "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                connectionLost()
            Else
                connectionLost()
                tsmiConnect.PerformClick()
            End If
        End Try
    End Sub
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        Try
            BluethOut.WriteLine("stop" & vbCrLf)
            pbxRunning.BackColor = Color.Red
        Catch ex As Exception
            Dim answer As DialogResult
            answer = MessageBox.Show("Connection lost." + vbCrLf + "Ceck if bluetooth device is on." + vbCrLf + "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                connectionLost()
            Else
                connectionLost()
                tsmiConnect.PerformClick()
            End If
        End Try
    End Sub

    'Check Status
    Private Sub tsmiSpeedCheck_Click(sender As Object, e As EventArgs) Handles tsmiSpeedCheck.Click
        If Measure_speed.Visible = True Then
            Measure_speed.Focus()
        Else
            Measure_speed.Show()
        End If
    End Sub
    Private Sub btnCheckStatus_Click(sender As Object, e As EventArgs) Handles btnCheckStatus.Click
        Try
            ' Discards whatever is already buffered so the text parsed by the timer belongs to
            ' this request. Under Mono, ReadExisting on an empty buffer waits ReadTimeout and throws.
            If BluethOut.BytesToRead > 0 Then BluethOut.ReadExisting()
            timesTicked = 0
            BluethOut.WriteLine("Status" & vbCrLf)
            tmrCheckingStatus.Start()
        Catch ex As Exception
            Dim answer As DialogResult
            answer = MessageBox.Show("Connection lost." + vbCrLf + "Ceck if bluetooth device is on." + vbCrLf + "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.No Then
                connectionLost()
            Else
                connectionLost()
                tsmiConnect.PerformClick()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' timesTicked counts ticks since the last Check status; the two time fields hold the elapsed
    ''' time shown by tmrTimePast and are reset when a reply is parsed.
    ''' </summary>
    Private timesTicked As Integer
    Private timePastSec As Integer = 0
    Private timePastMin As Integer = 0
    Private Sub tmrCheckingStatus_Tick(sender As Object, e As EventArgs) Handles tmrCheckingStatus.Tick

        Try
            timesTicked += 1
            If BluethOut.BytesToRead > 0 Then tbxStatus.AppendText(BluethOut.ReadExisting)
            ' The first tick of each check only collects the reply. Parsing happens on the second
            ' tick and every later one, since timesTicked is only reset by Check status.
            If Me.timesTicked > 1 Then
                Dim str() As String
                str = Split(tbxStatus.Text, vbCrLf)
                ' tmrTimePast stops on every parse, but only a reply with numeric cycle times
                ' restarts it.
                tmrTimePast.Stop()
                lblTimePast.Text = "Time since last status check: 00:00"
                timePastSec = 0
                timePastMin = 0
                If IsNumeric(str(2)) Then
                    ' Scales a 0 to 255 value to a percentage: 128 / 255 * 100 = 50.196..., which
                    ' rounds to 50.2.
                    Dim PWM As Double = str(2) / 255 * 100
                    PWM = Math.Round(PWM, 2, MidpointRounding.AwayFromZero)
                    lblProPWM.Text = "PWM: " & PWM.ToString & "%"
                End If

                Dim Efficiency As Double
                If IsNumeric(str(4)) And IsNumeric(str(5)) Then
                    ' Calculated over set cycle time: a set value of 10 with a calculated value of
                    ' 8 gives 80%. The division is floating point, so a set value of 0 does not
                    ' throw.
                    Efficiency = str(5) / str(4) * 100
                    Efficiency = Math.Round(Efficiency, 2, MidpointRounding.AwayFromZero)
                    lblEfficiency.Text = "Efficiency: " & Efficiency.ToString & "%"
                    ' The timer keeps polling until both cycle times parse as numbers; because
                    ' tbxStatus is cleared after each parse, later ticks parse only newly arrived
                    ' text.
                    tmrCheckingStatus.Stop()
                    tmrTimePast.Start()
                    lblCalcCycle.Text = "Calc: " & str(5)
                    lblSetCycle.Text = "Set: " & str(4)
                End If

                Me.Text = str(3)
                tbxStatus.Clear()
                ' Compares text with a number by converting the text, so a non-numeric flag throws
                ' and is handled by the Catch.
                If str(1) = 0 Then
                    pbxRunning.BackColor = Color.Red
                ElseIf str(1) = 1 Then
                    pbxRunning.BackColor = Color.Lime
                End If
            End If
        Catch
            ' Removing the suffix before adding it keeps repeated failures from stacking " Not
            ' updated!" on the label.
            lblEfficiency.Text = lblEfficiency.Text.Replace(" Not updated!", "") + " Not updated!"
            tmrCheckingStatus.Stop()
            ' The next check parses only its own reply.
            tbxStatus.Clear()
        End Try

    End Sub
    ''' <summary>
    ''' Each tick counts as one second, rolling over to a minute at 60; minutes are not capped, so
    ''' 100 or more shows three digits. For example, 65 ticks gives "01:05".
    ''' </summary>
    Private Sub tmrTimePast_Tick(sender As Object, e As EventArgs) Handles tmrTimePast.Tick
        Dim sec As String
        Dim min As String

        timePastSec += 1
        If timePastSec = 60 Then
            timePastSec = 0
            timePastMin += 1
        End If
        If timePastSec < 10 Then
            sec = "0" + timePastSec.ToString
        Else
            sec = timePastSec.ToString
        End If
        If timePastMin < 10 Then
            min = "0" + timePastMin.ToString
        Else
            min = timePastMin.ToString
        End If
        lblTimePast.Text = "Time since last status check: " & min & ":" & sec
    End Sub

    Private Sub Linefollower_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the saved PID values and port settings before the user can connect.
        tsmiLoadSettings.PerformClick()
        ' Lets the form see key presses before the focused control does, which the shortcuts below
        ' depend on.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Ctrl+B connect, Ctrl+D disconnect, Ctrl+S save settings, Ctrl+C calibrate, Alt+S serial
    ''' monitor, Ctrl+V speed check. e.Handled is never set, so the focused control still receives
    ''' the key as well; for example, Ctrl+C in a text box both copies and starts calibration.
    ''' </summary>
    Private Sub Linefollower_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control = True And e.KeyCode = Keys.B Then
            ' The Enabled check follows the menu state, so the shortcut does nothing when the menu
            ' item is unavailable.
            If tsmiConnect.Enabled = True Then
                tsmiConnect.PerformClick()
            End If
        ElseIf e.Control = True And e.KeyCode = Keys.D Then
            If tsmiDisconnect.Enabled = True Then
                tsmiDisconnect.PerformClick()
            End If
        ElseIf e.Control = True And e.KeyCode = Keys.S Then
            tsmiSaveSettings.PerformClick()
        ElseIf e.Control = True And e.KeyCode = Keys.C Then
            If tsmiCalibrate.Enabled = True Then
                tsmiCalibrate.PerformClick()
            End If
        ElseIf e.Alt = True And e.KeyCode = Keys.S Then
            tsmiSerialMonitor.PerformClick()
        ElseIf e.Control = True And e.KeyCode = Keys.V Then
            tsmiSpeedCheck.PerformClick()

        End If
    End Sub


End Class
