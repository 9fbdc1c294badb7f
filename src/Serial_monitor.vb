Public Class Serial_monitor
    Dim defaultBaudrate As Integer = 115200
    Dim receivedData As String

    Private Sub Serial_monitor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Serial monitor " & Linefollower.comPortOut 'Set text in title

        ' The timer ticks every 500 ms from load on, even with the port closed. A failed read then
        ' disconnects and stops the timer in ReceivedSerialData.
        tmrCheckData.Enabled = True 'Start serial monitor
        tbxSerialMonitor.AppendText(vbCrLf & "Configuring serial ports" & vbCrLf) 'Shows the basic info
        tbxSerialMonitor.AppendText("BaudRate: " & Linefollower.Baudrate & vbCrLf)
        ' These lines print fixed text; they do not read the settings of the port.
        tbxSerialMonitor.AppendText("DataBits: " & "8" & vbCrLf)
        tbxSerialMonitor.AppendText("StopBits: " & "1" & vbCrLf)
        tbxSerialMonitor.AppendText("Handshake: " & "None" & vbCrLf)
        tbxSerialMonitor.AppendText("Parity: " & "None" & vbCrLf & vbCrLf)
    End Sub

    Private Sub tbxSendCommand_Keydown(sender As Object, e As KeyEventArgs) Handles tbxSendCommand.KeyDown
        'Add a return keydown event to send the commands without clicking the button
        If (e.KeyCode.Equals(Keys.Enter)) Then btnSend.PerformClick() ' When pressing Enter simulate a button click
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        Dim Echo As String = "****************************************************************************************************************" 'A line for betweenlines

        Try 'Try this and catch an exeption if there is one
            ' Commands must match the whole text exactly and with the same case. Anything else,
            ' including extra spaces, goes to the linefollower.
            If tbxSendCommand.Text = "clear" Then 'Eas the Serial Monitor
                tbxSerialMonitor.Clear()
            ElseIf tbxSendCommand.Text = "check" Then 'Check bluetooth connection
                If Linefollower.BluethOut.IsOpen = True Then
                    tbxSerialMonitor.AppendText("Bluethooth Serial communication is open" & vbCrLf)
                    tbxSerialMonitor.AppendText("Baudrate is: " & Linefollower.Baudrate & vbCrLf)
                    If tmrCheckData.Enabled = True Then
                        tbxSerialMonitor.AppendText("Serial monitor is activated." & vbCrLf)
                    Else
                        tbxSerialMonitor.AppendText("Serial monitor is deactivated" & vbCrLf)
                    End If
                Else
                    tbxSerialMonitor.AppendText("Bluethooth Serial communication is closed" & vbCrLf)
                    tbxSerialMonitor.AppendText("Baudrate is: " & Linefollower.Baudrate & vbCrLf)
                    tbxSerialMonitor.AppendText("Serial monitor is deactivated" & vbCrLf)
                End If
            ElseIf tbxSendCommand.Text = "startSerial" Then 'Start the receiveserialmonitor
                If Linefollower.BluethOut.IsOpen = True Then
                    tmrCheckData.Start()
                    tbxSerialMonitor.AppendText("Serial monitor has started." & vbCrLf)
                Else
                    tbxSerialMonitor.AppendText("Can not start Serial monitor for there is no connection via bluetooth." & vbCrLf)
                End If
            ElseIf tbxSendCommand.Text = "stopSerial" Then 'Stop the receiveserialmonitor
                tmrCheckData.Stop()
                tbxSerialMonitor.AppendText("Serial monitor has stopped." & vbCrLf)
            ElseIf tbxSendCommand.Text = "open" Then 'Connect the bluetooth connection
                ' Open and close reuse the main window's menu items so both follow the same
                ' connect and disconnect steps.
                Linefollower.tsmiConnect.PerformClick()
            ElseIf tbxSendCommand.Text = "close" Then 'Disconnect the bluetooth connectin
                Linefollower.tsmiDisconnect.PerformClick()
            ElseIf tbxSendCommand.Text = "default baudrate" Then 'Set baudrate to default value
                ' Only the stored value changes here; nothing is written to the port.
                Linefollower.Baudrate = defaultBaudrate
                tbxSerialMonitor.AppendText("Baudrate set to default" & vbCrLf)
            ElseIf tbxSendCommand.Text = "shutdown" Then 'Close the program and disconnect
                ' The timer stops before the port closes so no tick reads from a closed port.
                tmrCheckData.Stop()
                Linefollower.BluethOut.Close()
                Linefollower.Close()
            ElseIf tbxSendCommand.Text = "fullshutdown" Then 'Full shutdown linefollower will stop, close progam and disconnect
                ' "stop" must be written while the port is still open. WriteLine adds the port's
                ' NewLine after the CrLf already appended.
                Linefollower.BluethOut.WriteLine("stop" & vbCrLf)
                tmrCheckData.Stop()
                Linefollower.BluethOut.Close()
                Linefollower.Close()
            ElseIf tbxSendCommand.Text = "help" Then 'Help lists the availeble commands to debug the serial monitor
                tbxSerialMonitor.AppendText(Echo & vbCrLf)
                tbxSerialMonitor.AppendText("Possible commands for debugging the Serial monitor:" & vbCrLf)
                ' Chr(9) tabs line up the columns; longer command names use fewer tabs.
                tbxSerialMonitor.AppendText("clear" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Erase everything from the Serial monitor." & vbCrLf)
                tbxSerialMonitor.AppendText("check" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Checking for bluetooth connection." & vbCrLf)
                tbxSerialMonitor.AppendText("startSerial" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Start checking for incomming Serial data." & vbCrLf)
                tbxSerialMonitor.AppendText("stopSerial" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Stop checking for incomming Serial data." & vbCrLf)
                tbxSerialMonitor.AppendText("open" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Opening bluetooth Serial." & vbCrLf)
                tbxSerialMonitor.AppendText("close" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Closing bluetooth Serial." & vbCrLf)
                tbxSerialMonitor.AppendText("default" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Setting the baudrate to default " & defaultBaudrate & "." & vbCrLf)
                tbxSerialMonitor.AppendText("getEEPROM" + Chr(9) + "-->" + Chr(9) + "Show the values in EEPROM of the linefollower." & vbCrLf)
                tbxSerialMonitor.AppendText("shutdown" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Close the program." & vbCrLf)
                tbxSerialMonitor.AppendText("fullshutdown" + Chr(9) + "-->" + Chr(9) + "Close the program and stop the linefollower." & vbCrLf)
                tbxSerialMonitor.AppendText("commands" + Chr(9) + "-->" + Chr(9) + "Show possible commands for controlling the linefollower." & vbCrLf)
                tbxSerialMonitor.AppendText(Echo & vbCrLf)
            ElseIf tbxSendCommand.Text = "commands" Then 'Shows the possible commands for controlling the linefollower
                tbxSerialMonitor.AppendText(Echo & vbCrLf)
                tbxSerialMonitor.AppendText("Possible commands for the linefollower:" & vbCrLf)
                tbxSerialMonitor.AppendText("start" + Chr(9) + Chr(9) + Chr(9) + "-->" + Chr(9) + "Start driving." & vbCrLf)
                tbxSerialMonitor.AppendText("stop" + Chr(9) + Chr(9) + Chr(9) + "-->" + Chr(9) + "Stop drinving." & vbCrLf)
                tbxSerialMonitor.AppendText("set <arg> <value>" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Set the value of the speed or cycletime." & vbCrLf)
                tbxSerialMonitor.AppendText("debug" + Chr(9) + Chr(9) + Chr(9) + "-->" + Chr(9) + "Show values that can be used to find an error." & vbCrLf)
                tbxSerialMonitor.AppendText("reset" + Chr(9) + Chr(9) + Chr(9) + "-->" + Chr(9) + "Resetting the values." & vbCrLf)
                tbxSerialMonitor.AppendText("ManBest <arg>" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Manual drive controll." & vbCrLf)
                tbxSerialMonitor.AppendText("PID <value> <value> <value>" + Chr(9) + "-->" + Chr(9) + "Send PID values Kp Ki Kd." & vbCrLf)
                tbxSerialMonitor.AppendText("WriteToEEPROM" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Write all values to EEPROM memmory." & vbCrLf)
                tbxSerialMonitor.AppendText("Calibrate <arg>" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Calibrate sensors to white or black" & vbCrLf)
                tbxSerialMonitor.AppendText("getEEPROM" + Chr(9) + Chr(9) + "-->" + Chr(9) + "Show the values in EEPROM of linefollower." & vbCrLf)
                tbxSerialMonitor.AppendText("Status" + Chr(9) + Chr(9) + Chr(9) + "-->" + Chr(9) + "Show status of the linefollower." & vbCrLf)
                tbxSerialMonitor.AppendText("zero" + Chr(9) + Chr(9) + Chr(9) + "-->" + Chr(9) + "Reset the linefollower to zero when driven of line" & vbCrLf)
                tbxSerialMonitor.AppendText(Echo & vbCrLf)
            Else 'If the command is not a possible command written above than it will send the command to the linefollower
                ' Any text that is not a local command is passed on unchanged to the linefollower.
                Linefollower.BluethOut.WriteLine(tbxSendCommand.Text & vbCrLf) 'Send the message
            End If
            ' This runs only on success, so a failed command stays in the box to be sent again.
            tbxSendCommand.Clear() 'Clear the textbox
            tbxSerialMonitor.ScrollToCaret() 'Scroll down to show the last information

        Catch ex As Exception 'Check if there is a connection and if not present the user with an option to reconnect
            Dim Result As DialogResult = MessageBox.Show("Connection lost." & vbCrLf & "Ceck if bluetooth device is on." & vbCrLf & "Try to reconnect?", "ERROR", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If Result = DialogResult.No Then
                Linefollower.connectionLost()
                Exit Try
            Else
                Linefollower.connectionLost()
                Linefollower.tsmiConnect.PerformClick()
            End If
        End Try
    End Sub

    Private Sub tmrCheckData_Tick(sender As Object, e As EventArgs) Handles tmrCheckData.Tick
        ' The field keeps only the latest chunk read, not the whole history.
        receivedData = ReceivedSerialData() ' Save the receiveddata
        tbxSerialMonitor.AppendText(receivedData)     'appends the data to the text already in the textbox
        tbxSerialMonitor.ScrollToCaret() 'Scroll down to show the last information
    End Sub

    ''' <summary>
    ''' ReadExisting returns whatever bytes are waiting. With none waiting it gives an empty string,
    ''' which appends nothing.
    ''' </summary>
    Public Function ReceivedSerialData() As String
        Try
            ' Under Mono, ReadExisting on an empty buffer waits ReadTimeout and throws, so skip it.
            If Linefollower.BluethOut.BytesToRead = 0 Then Return ""
            Dim ReceiveData As String = Linefollower.BluethOut.ReadExisting() 'Read the incoming data
            If ReceiveData Is Nothing Then 'if the answer is nothing the return the answer nothing
                Return "nothing" & vbCrLf
            Else 'if there is an answer then return this information to the object in side the program
                Return ReceiveData
            End If
        Catch ex As Exception 'if there is an exeption then disconnect and stop the serial monitor
            ' The timer stops here so the next tick does not read from the broken port again; the
            ' caller shows the returned message.
            Linefollower.tsmiDisconnect.PerformClick() 'Disconnect the bluetooth
            tmrCheckData.Stop() 'Stop the timer
            Return "ERROR: Connection lost. Forced shutdown!" & vbCrLf & "Serial monitor Stopped." & vbCrLf 'Give a return to the incomming data
        End Try
    End Function

End Class
