''' <summary>
''' Times a run over a track of known length and turns the elapsed time into a speed in metres per
''' second. The length comes from one of two fixed tracks or a numeric entry, and any of these
''' enables Start. Start records startTime and runs tmrTime, whose Tick refreshes min, sec and hun,
''' which the calculations read. With cbxAverage checked, each Lap press logs a split and its speed,
''' and the tenth lap stops timing and computes the average. Calculate must run before Save, which
''' copies the result to the Linefollower form.
''' </summary>
Public Class Measure_speed
    Dim trackLength As Integer
    Dim timeMin As Integer = 0
    Dim timeSec As Integer = 0
    Dim timeHun As Integer = 0
    Dim startTime As DateTime = New DateTime
    Dim min As Integer
    Dim sec As Integer
    ''' <summary>
    ''' Holds milliseconds (0 to 999) from the last tick, not hundredths.
    ''' </summary>
    Dim hun As Integer
    Dim minstr As String
    Dim secstr As String
    Dim hunstr As String
    ''' <summary>
    ''' Clock reading at the previous lap press; after the last lap it is the total time that
    ''' btnCalculate reports.
    ''' </summary>
    Dim minprev As Integer
    Dim secprev As Integer
    Dim hunprev As Integer
    Dim NumberofLaps As Integer = 0
    ''' <summary>
    ''' The same reading as total milliseconds, subtracted from the current reading to get one lap's
    ''' duration.
    ''' </summary>
    Dim Timeprev As Integer
    ''' <summary>
    ''' Running sum of lap speeds, set afresh by the first lap and divided by the lap count only in
    ''' btnCalculate.
    ''' </summary>
    Dim averageSpeed As Single
    Dim avtime As String
    Dim speed As Single
    Private Sub rbtTrackOne_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTrackOne.CheckedChanged
        txbInput.Text = ""
        txbInput.Enabled = False
        ' Lengths are in millimetres, so dividing by a time in milliseconds gives metres per
        ' second.
        trackLength = 4144
        btnStartStop.Enabled = True
        lblLengthofTrack.Text = "Length of track: " & trackLength & " mm"
    End Sub

    Private Sub rbtTrackTwo_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTrackTwo.CheckedChanged
        txbInput.Text = ""
        txbInput.Enabled = False
        trackLength = 4018
        btnStartStop.Enabled = True
        lblLengthofTrack.Text = "Length of track: " & trackLength & " mm"
    End Sub

    Private Sub rbtInput_CheckedChanged(sender As Object, e As EventArgs) Handles rbtInput.CheckedChanged
        ' Start stays disabled until the text box holds a number.
        txbInput.Enabled = True
        btnStartStop.Enabled = False
    End Sub

    Private Sub txbInput_TextChanged(sender As Object, e As EventArgs) Handles txbInput.TextChanged
        If txbInput.Text = "" Then
            lblLengthofTrack.Text = "Length of track: "
            btnStartStop.Enabled = False
        ElseIf IsNumeric(txbInput.Text) Then
            ' The text is converted implicitly to Integer, so a decimal entry is rounded.
            trackLength = txbInput.Text
            lblLengthofTrack.Text = "Length of track: " & trackLength & " mm"
            btnStartStop.Enabled = True
        Else
            ' Clearing the box raises TextChanged again and takes the empty branch, which disables
            ' Start.
            txbInput.Text = ""
        End If
    End Sub

    Private Sub tmrTime_Tick(sender As Object, e As EventArgs) Handles tmrTime.Tick
        timeHun += 1

        If timeHun = 100 Then
            timeSec += 1
            timeHun = 0
        End If

        If timeSec = 60 Then
            timeMin += 1
            timeSec = 0
        End If

        ' Elapsed time is read from the system clock against startTime, so the display does not
        ' depend on how often the timer fires. Minutes is only the minutes component, so whole
        ' hours are dropped.
        Dim RunTime As TimeSpan = DateTime.Now.Subtract(startTime)
        min = RunTime.Minutes
        sec = RunTime.Seconds
        hun = RunTime.Milliseconds

        If min < 10 Then
            minstr = "0" & min
        Else
            minstr = min
        End If
        If sec < 10 Then
            secstr = "0" & sec
        Else
            secstr = sec
        End If
        ' Milliseconds are padded to three digits, for example 7 becomes "007" and 45 becomes
        ' "045".
        If hun < 10 Then
            hunstr = "00" & hun
        ElseIf hun < 100 Then
            hunstr = "0" & hun
        Else
            hunstr = hun
        End If
        lblTimeMin.Text = "Time: " & minstr & ":" & secstr & ":" & hunstr
    End Sub

    Private Sub btnStartStop_Click(sender As Object, e As EventArgs) Handles btnStartStop.Click
        ' The button's caption serves as the running/stopped state.
        If cbxAverage.Checked = True Then
            If btnStartStop.Text = "Start" Then
                timeMin = 0
                timeSec = 0
                timeHun = 0
                startTime = DateTime.Now
                tmrTime.Start()
                btnStartStop.Text = "Stop"
                btnLap.Enabled = True
                btnCalculate.Enabled = True
                ' A new run clears the lap count and the log, and writes the log's column header.
                NumberofLaps = 0
                btnSave.Enabled = False
                lblSpeed.Text = "Speed: 0.0 m/s"
                tbxAverage.Clear()
                tbxAverage.AppendText("Lap:" & vbTab & "Time:" & vbTab & vbTab & "Speed lap:" & vbNewLine)
            ElseIf btnStartStop.Text = "Stop" Then
                ' Stopping freezes min, sec and hun at the last tick; Calculate and Save read
                ' those values.
                tmrTime.Stop()
                btnStartStop.Text = "Start"
                btnLap.Enabled = False
            End If
        Else
            If btnStartStop.Text = "Start" Then
                timeMin = 0
                timeSec = 0
                timeHun = 0
                startTime = DateTime.Now
                tmrTime.Start()
                btnStartStop.Text = "Stop"
                btnCalculate.Enabled = True
                btnSave.Enabled = False
                lblSpeed.Text = "Speed: 0.0 m/s"
            ElseIf btnStartStop.Text = "Stop" Then
                tmrTime.Stop()
                btnStartStop.Text = "Start"
            End If
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' This branch uses speed and avtime from btnCalculate, which is the only handler that
        ' enables Save.
        If cbxAverage.Checked = True Then
            My.Forms.Linefollower.lblMperS.Text = speed & " m/s"
            btnSave.Enabled = False
            btnCalculate.Enabled = False
            My.Forms.Linefollower.speed = speed
            My.Forms.Linefollower.average = "Yes"
            My.Forms.Linefollower.laps = NumberofLaps
            My.Forms.Linefollower.track = trackLength.ToString()
            My.Forms.Linefollower.time = avtime
        Else
            ' The speed is recomputed from the time frozen at the last tick.
            Dim time As Integer = calculateTime()
            Dim speed As Single = CalculateSpeed(time)
            My.Forms.Linefollower.lblMperS.Text = speed & " m/s"
            btnSave.Enabled = False
            btnCalculate.Enabled = False
            My.Forms.Linefollower.speed = speed
            My.Forms.Linefollower.average = "No"
            My.Forms.Linefollower.laps = 1
            My.Forms.Linefollower.track = trackLength.ToString()
            ' Parts are not padded here, for example "1:5:30".
            My.Forms.Linefollower.time = min & ":" & sec & ":" & hun
        End If
    End Sub

    Public Function calculateTime()
        ' Example: 1:05 and 250 ms gives 65 × 1000 + 250 = 65250 ms.
        Dim mintosecond As Integer = ((min * 60) + sec) * 1000
        Return mintosecond + hun
    End Function

    Public Function CalculateSpeed(timeInMs)
        Dim speed As Single = 0
        ' Example: 4144 mm over 8000 ms gives 0.518, rounded to 0.52 m/s. The division is
        ' floating-point, so a time of zero gives an infinite result rather than an error.
        speed = trackLength / timeInMs
        speed = Math.Round(speed, 2, MidpointRounding.AwayFromZero)
        Return speed
    End Function

    Private Sub btnLap_Click(sender As Object, e As EventArgs) Handles btnLap.Click
        NumberofLaps += 1
        Dim speedlap As Single
        ' A lap pressed after Stop is the last one accepted.
        If btnStartStop.Text = "Start" Then
            btnLap.Enabled = False
        End If
        If NumberofLaps = 1 Then
            ' The first lap is timed from Start, so no previous reading is subtracted.
            Dim Time As Integer = ((min * 60) + sec) * 1000 + hun
            speedlap = CalculateSpeed(Time)
            averageSpeed = speedlap
            tbxAverage.AppendText(NumberofLaps & vbTab & min & ":" & sec & ":" & hun & vbTab & vbTab & speedlap & vbNewLine)
        ElseIf NumberofLaps = 10 Then
            Dim Time As Integer = (((min * 60) + sec) * 1000 + hun) - Timeprev
            speedlap = CalculateSpeed(Time)
            Dim deltamin As Integer
            Dim deltasec As Integer
            Dim deltahun As Integer
            deltamin = min - minprev
            deltasec = sec - secprev
            ' hun holds milliseconds, so a negative difference borrows 1000 ms and one second.
            ' Example: previous 0:05:900, now 0:09:100 gives 3 s and 200 ms. Seconds borrow a
            ' minute the same way: previous 0:59:000, now 1:01:000 gives 2 s.
            If hun >= hunprev Then
                deltahun = hun - hunprev
            Else
                deltahun = 1000 - hunprev + hun
                deltasec = deltasec - 1
            End If
            If deltasec < 0 Then
                deltasec = deltasec + 60
                deltamin = deltamin - 1
            End If
            averageSpeed += speedlap
            tbxAverage.AppendText(NumberofLaps & vbTab & deltamin & ":" & deltasec & ":" & deltahun & vbTab & vbTab & speedlap & vbNewLine)
            ' On the tenth lap timing ends. PerformClick then takes the Stop branch of
            ' btnStartStop, because the caption still reads "Stop", and that branch restores the
            ' caption to "Start".
            tmrTime.Stop()
            tbxAverage.Enabled = False
            btnLap.Enabled = False
            btnStartStop.PerformClick()

        Else
            Dim Time As Integer = (((min * 60) + sec) * 1000 + hun) - Timeprev
            speedlap = CalculateSpeed(Time)
            Dim deltamin As Integer
            Dim deltasec As Integer
            Dim deltahun As Integer
            deltamin = min - minprev
            deltasec = sec - secprev
            If hun >= hunprev Then
                deltahun = hun - hunprev
            Else
                deltahun = 1000 - hunprev + hun
                deltasec = deltasec - 1
            End If
            If deltasec < 0 Then
                deltasec = deltasec + 60
                deltamin = deltamin - 1
            End If
            averageSpeed += speedlap
            tbxAverage.AppendText(NumberofLaps & vbTab & deltamin & ":" & deltasec & ":" & deltahun & vbTab & vbTab & speedlap & vbNewLine)
        End If
        ' The current reading is stored only after the split is logged, so the next lap's
        ' difference starts from this press.
        Timeprev = ((min * 60) + sec) * 1000 + hun
        minprev = min
        secprev = sec
        hunprev = hun
        ' This runs after the readings are stored, so btnCalculate sees the full run time in
        ' minprev, secprev and hunprev.
        If NumberofLaps = 10 Then
            btnCalculate.PerformClick()
        End If
    End Sub

    Private Sub cbxAverage_CheckedChanged(sender As Object, e As EventArgs) Handles cbxAverage.CheckedChanged
        If cbxAverage.Checked = True Then
            tbxAverage.Enabled = True
        Else
            tbxAverage.Enabled = False
        End If
    End Sub

    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
        If cbxAverage.Checked = True Then
            ' The last lap press's reading is taken as the total time.
            avtime = calcAvtime(NumberofLaps, minprev, secprev, hunprev)
            ' This is the mean of the lap speeds, not the total distance over the total time.
            ' Example: laps at 0.50 and 0.54 give 0.52 m/s.
            speed = averageSpeed / NumberofLaps
            speed = Math.Round(speed, 2, MidpointRounding.AwayFromZero)
            tbxAverage.AppendText("Total time: " & minprev & ":" & secprev & ":" & hunprev & vbNewLine & "Laps: " & NumberofLaps & vbNewLine & "Average lap time: " & avtime & vbNewLine & "Average speed: " & speed & " m/s" & vbNewLine)
            lblSpeed.Text = "Speed: " & speed & " m/s"
            btnSave.Enabled = True
        Else
            Dim time As Integer = calculateTime()
            Dim speed As Single = CalculateSpeed(time)
            lblSpeed.Text = "Speed: " & speed & " m/s"
            btnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Spreads the total time evenly over the laps and formats the result as
    ''' minutes:seconds:milliseconds. Example: 1:02 and 500 ms over 5 laps is 62.5 / 5 = 12.5 s,
    ''' returned as "0:12:500".
    ''' </summary>
    Public Function calcAvtime(numberofLaps, minprev, secprev, hunprev)
        Dim time As Single
        Dim min2 As Single
        Dim sec2 As Single
        Dim hun2 As Single

        min2 = minprev * 60
        sec2 = secprev
        hun2 = hunprev / 1000

        time = min2 + sec2 + hun2

        time = time / numberofLaps
        time = Math.Round(time, 3, MidpointRounding.AwayFromZero)

        ' Int floors, so this gives the whole minutes in the per-lap time.
        min2 = Int(Int(time) / 60)
        '1 second from remaining time
        sec2 = Int(time - (min2 * 60))
        'rest of time in ms
        hun2 = Math.Round((time - Int(time)) * 1000)
        Return min2 & ":" & sec2 & ":" & hun2
    End Function
End Class
