' Robot stand-in: a plain replacement for the line-following robot at the other end of the Bluetooth
' serial link, not the robot's firmware. It opens a pseudo-terminal, links its slave under the port
' name it is given (default COM8) in the working folder, keeps state from the commands it receives a
' line at a time and answers Status, getEEPROM, debug, reset, zero and unknown commands. Every line it
' receives is printed. Run: mono Robot.exe [portname]
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

Module Robot
    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const Name As String = "Linefollower stand-in"

    <DllImport("libc", SetLastError:=True)>
    Private Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")>
    Private Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function symlink(target As String, linkPath As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function read(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function write(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function

    Private master As Integer
    ' Working values, and the set that WriteToEEPROM stores.
    Private kp, ki, kd As Decimal
    Private speed As Integer
    Private cycleTime As Integer = 10
    Private stored As String = "PID 0 0 0, speed 0, cycleTime 10"
    Private running As Integer
    Private calcCycleTime As Integer
    Private calibrated As String = "none"
    Private drive As String = "Stop"

    Sub Main(args As String())
        Dim portName As String = If(args.Length > 0, args(0), "COM8")
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.Error.WriteLine("No pseudo-terminal: errno " & Marshal.GetLastWin32Error())
            Environment.Exit(1)
        End If
        Dim slavePath As String = Marshal.PtrToStringAnsi(ptsname(master))
        ' Holding the slave open keeps the master readable between the program's connects.
        open(slavePath, O_RDWR Or O_NOCTTY)
        File.Delete(portName)
        If symlink(slavePath, portName) <> 0 Then
            Console.Error.WriteLine("Cannot link " & portName & ": errno " & Marshal.GetLastWin32Error())
            Environment.Exit(1)
        End If
        Console.WriteLine("Robot stand-in on " & portName & " (" & slavePath & ")")
        Dim loopThread As New Thread(AddressOf ControlLoop) With {.IsBackground = True}
        loopThread.Start()

        Dim buffer(255) As Byte
        Dim line As New StringBuilder
        Do
            Dim count As Integer = read(master, buffer, New IntPtr(buffer.Length)).ToInt32()
            If count <= 0 Then
                Thread.Sleep(100)
                Continue Do
            End If
            For i As Integer = 0 To count - 1
                Dim c As Char = ChrW(buffer(i))
                If c = vbCr OrElse c = vbLf Then
                    ' The program ends each command with CR LF and then LF: empty lines are skipped.
                    If line.Length > 0 Then Answer(line.ToString())
                    line.Clear()
                Else
                    line.Append(c)
                End If
            Next
        Loop
    End Sub

    ''' <summary>
    ''' The robot's control loop: it waits one set cycle time a pass and measures how long the pass
    ''' really took, which Status reports as the calculated cycle time.
    ''' </summary>
    Private Sub ControlLoop()
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do
            Thread.Sleep(Math.Max(cycleTime, 1))
            calcCycleTime = CInt(clock.ElapsedMilliseconds)
            clock.Restart()
        Loop
    End Sub

    Private Sub Answer(command As String)
        Console.WriteLine("< " & command)
        Dim words As String() = command.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim number As Integer
        If words(0) = "PID" AndAlso words.Length = 4 AndAlso ParsePid(words) Then
        ElseIf command.StartsWith("set speed ") AndAlso Integer.TryParse(words(2), number) Then
            speed = number
        ElseIf command.StartsWith("set cycleTime ") AndAlso Integer.TryParse(words(2), number) Then
            cycleTime = number
        ElseIf command = "WriteToEEPROM" Then
            stored = Values()
        ElseIf command = "getEEPROM" Then
            Reply("EEPROM: " & stored)
        ElseIf command = "start" OrElse command = "stop" Then
            running = If(command = "start", 1, 0)
        ElseIf command = "Calibrate white" OrElse command = "Calibrate black" Then
            calibrated = If(calibrated = "none", words(1), calibrated & " and " & words(1))
        ElseIf words(0) = "ManBest" AndAlso words.Length = 2 AndAlso
                {"Forward", "Back", "Left", "Right", "Roll", "Stop", "Boost", "LeftNormal", "RightNormal"}.Contains(words(1)) Then
            drive = words(1)
        ElseIf command = "Status" Then
            Reply("Status" & vbCrLf & running & vbCrLf & If(running = 1, speed, 0) & vbCrLf & Name & vbCrLf & cycleTime & vbCrLf & calcCycleTime)
        ElseIf command = "debug" Then
            Reply("debug: " & Values() & ", running " & running & ", calibrated " & calibrated & ", drive " & drive)
        ElseIf command = "reset" Then
            kp = 0 : ki = 0 : kd = 0 : speed = 0 : running = 0
            Reply("reset: stopped, " & Values())
        ElseIf command = "zero" Then
            drive = "Stop"
            Reply("zero: drive set to Stop")
        Else
            Reply("Unknown command: " & command)
        End If
    End Sub

    Private Function ParsePid(words As String()) As Boolean
        Dim values(2) As Decimal
        For i As Integer = 0 To 2
            If Not Decimal.TryParse(words(i + 1), NumberStyles.Float, CultureInfo.InvariantCulture, values(i)) Then Return False
        Next
        kp = values(0)
        ki = values(1)
        kd = values(2)
        Return True
    End Function

    Private Function Values() As String
        Return String.Format(CultureInfo.InvariantCulture, "PID {0} {1} {2}, speed {3}, cycleTime {4}", kp, ki, kd, speed, cycleTime)
    End Function

    Private Sub Reply(text As String)
        Console.WriteLine("> " & text.Replace(vbCrLf, " | "))
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text & vbCrLf)
        write(master, bytes, New IntPtr(bytes.Length))
    End Sub
End Module
