Imports System.IO

''' <summary>
''' Saves and loads the settings file and the history file through the main form's menu items and
''' buttons, checking both the file contents and the controls after loading. SaveDirectionSettings
''' and SaveDirectionHistory hold Windows-style paths; replacing the backslashes makes them resolve
''' under the test's working folder, where Ui.Start created the matching folders. Each test starts
''' from the shared connected form and clears the message texts with Ui.Answer before acting.
''' </summary>
<Collection("Program")>
Public Class FileTests
    <Fact>
    Public Sub SaveSettingsWritesSevenLinesThatLoadReadsBack()
        Ui.Answer()
        Dim lines As String() = Ui.Run(Function()
                                           Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                                           ' Values differ from the controls' defaults, so the
                                           ' load after resetting them proves they were read back.
                                           main.nudKp.Value = 1.25D
                                           main.nudKi.Value = 0.5D
                                           main.nudKd.Value = 0.1D
                                           main.nudSpeed.Value = 128
                                           main.nudCycleTime.Value = 10
                                           main.tsmiSaveSettings.PerformClick()
                                           ' These changes after the save must all be undone by
                                           ' the load, including the port and baud rate.
                                           main.nudKp.Value = 0
                                           main.nudSpeed.Value = 0
                                           main.comPortOut = "COM3"
                                           main.Baudrate = "9600"
                                           main.tsmiLoadSettings.PerformClick()
                                           Assert.Equal({1.25D, 0.5D, 0.1D, 128D, 10D}, {main.nudKp.Value, main.nudKi.Value, main.nudKd.Value, main.nudSpeed.Value, main.nudCycleTime.Value})
                                           Assert.Equal({"COM8", "115200"}, {main.comPortOut, main.Baudrate})
                                           ' Splitting on CR LF with None keeps a trailing empty
                                           ' entry, so expecting exactly seven entries means the
                                           ' file has no line break after the last value.
                                           Return File.ReadAllText(main.SaveDirectionSettings.Replace("\", "/")).Split({vbCrLf}, StringSplitOptions.None)
                                       End Function)
        Assert.Equal({"1.25", "0.5", "0.1", "128", "10", "COM8", "115200"}, lines)
        Assert.Equal({"Settings are saved"}, Ui.Messages())
    End Sub

    <Fact>
    Public Sub LoadSettingsWithAValueOutOfRangeShowsTheErrorAndKeepsEarlierFields()
        Ui.Answer()
        Ui.Run(Sub()
                   Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                   ' Speed 300 is the fourth line and the value the test name calls out of range.
                   ' The load stops there, so the three PID fields are already set while the COM
                   ' port on line six never is.
                   File.WriteAllText(main.SaveDirectionSettings.Replace("\", "/"), String.Join(vbCrLf, {"2", "3", "4", "300", "10", "COM4", "9600"}))
                   main.tsmiLoadSettings.PerformClick()
                   Assert.Equal({2D, 3D, 4D}, {main.nudKp.Value, main.nudKi.Value, main.nudKd.Value})
                   Assert.Equal("COM8", main.comPortOut)
               End Sub)
        ' A single error message is shown for the failed load.
        Assert.Equal({"An Error occurred while loading the settings." & vbCrLf & "Try again later."}, Ui.Messages())
    End Sub

    <Fact>
    Public Sub ChangedFilePathTakesSettingsAndHistory()
        Ui.Answer()
        ' These relative folders named C:/Robot/... sit under the working folder, where the
        ' changed paths resolve once their backslashes become slashes.
        Directory.CreateDirectory("C:/Robot/Values")
        Directory.CreateDirectory("C:/Robot/Settings")
        Ui.Run(Sub()
                   Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                   main.tsmiChangeHistoryFilePath.PerformClick()
                   Dim change As Besturing_linefollower.ChangeHistoryFilePath = Forms().ChangeHistoryFilePath
                   Dim before As String = main.SaveDirectionHistory
                   ' Saving with a folder but no drive chosen must leave the history path
                   ' unchanged and show the message checked below.
                   change.tbxMap.Text = "Robot"
                   change.btnSaveChanges.PerformClick()
                   Assert.Equal(before, main.SaveDirectionHistory)
                   ' Drive C:\ plus folder Robot gives C:\Robot, with Values\Values.txt and
                   ' Settings\Settings.txt under it.
                   change.cbxDrives.SelectedItem = "C:\"
                   change.btnSaveChanges.PerformClick()
                   Assert.Equal("C:\Robot", change.lblFileDirection.Text)
                   Assert.Equal("C:\Robot\Values\Values.txt", main.SaveDirectionHistory)
                   Assert.Equal("C:\Robot\Settings\Settings.txt", main.SaveDirectionSettings)
                   change.Close()
                   main.tsmiSaveSettings.PerformClick()
                   ' Two clicks are needed: the first only shows the remarks box, the second
                   ' writes the record.
                   main.btnSaveHistory.PerformClick()
                   main.btnSaveHistory.PerformClick()
               End Sub)
        ' Only the first message is checked, because the settings save adds its own confirmation.
        Assert.Equal("No drive is chosen.", Ui.Messages()(0))
        Assert.True(File.Exists("C:/Robot/Settings/Settings.txt"))
        Assert.True(File.Exists("C:/Robot/Values/Values.txt"))
    End Sub

    <Fact>
    Public Sub SaveHistoryAppendsARecordOnTheSecondClickAndLoadShowsIt()
        Ui.Answer()
        ' Each history record starts and ends with a line of 186 asterisks.
        Dim stars As String = New String("*"c, 186)
        Ui.Run(Sub()
                   Dim main As Besturing_linefollower.Linefollower = Ui.Connected()
                   Dim history As String = main.SaveDirectionHistory.Replace("\", "/")
                   ' The earlier content must survive, which shows that saving appends instead of
                   ' overwriting.
                   File.WriteAllText(history, "earlier run" & vbCrLf)
                   main.nudKp.Value = 1.25D
                   main.nudKi.Value = 0.5D
                   main.nudKd.Value = 0.1D
                   main.nudSpeed.Value = 128
                   main.nudCycleTime.Value = 10
                   ' These fields are set directly, as the speed form's Save would set them, so no
                   ' timed run is needed.
                   main.speed = 0.52
                   main.average = "No"
                   main.laps = 1
                   main.track = "4144"
                   main.time = "0:7:969"
                   ' The first click swaps the status group for the remarks box and writes nothing
                   ' yet.
                   main.btnSaveHistory.PerformClick()
                   Assert.True(main.gbxRemarks.Visible AndAlso main.tbxRemarks.Visible)
                   Assert.False(main.gbxStatus.Visible)
                   main.tbxRemarks.Text = "new tyres"
                   main.btnSaveHistory.PerformClick()
                   Assert.False(main.gbxRemarks.Visible)
                   Assert.True(main.gbxStatus.Visible)
                   ' The record is a star line, then one tab-separated line (Kp, Ki, Kd, measured
                   ' speed, average, laps, track, speed setting, cycle time, time, with double
                   ' tabs after some fields), then the remarks line and a closing star line.
                   Dim record As String = stars & vbCrLf &
                       "1.25" & vbTab & "0.5" & vbTab & "0.1" & vbTab & "0.52" & vbTab & vbTab & "No" & vbTab & vbTab & "1" & vbTab & "4144" & vbTab & vbTab &
                       "128" & vbTab & "10" & vbTab & vbTab & "0:7:969" & vbCrLf & "Remarks: new tyres" & vbCrLf & stars & vbCrLf
                   Assert.Equal("earlier run" & vbCrLf & record, File.ReadAllText(history))
                   main.btnLoadHistory.PerformClick()
                   ' The loaded text is the file content plus one more CR LF.
                   Assert.Equal("earlier run" & vbCrLf & record & vbCrLf, main.tbxHistory.Text)
               End Sub)
        Assert.Empty(Ui.Messages())
    End Sub
End Class
