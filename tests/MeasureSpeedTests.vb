Imports System.Reflection
Imports System.Threading

''' <summary>
''' Drives the speed measurement form: one timed run on a preset track, validation of a typed track
''' length, and a ten-lap average. Each case also checks that Save copies the results into the main
''' form's fields. Times are read from labels in minutes:seconds:milliseconds form and turned into
''' milliseconds by a helper. The lap test moves the form's private startTime by reflection, so laps
''' that cross a minute can be produced without waiting.
''' </summary>
<Collection("Program")>
Public Class MeasureSpeedTests
    ''' <summary>
    ''' The form is opened from the connected main form's menu, and the shared default instance is
    ''' returned.
    ''' </summary>
    Private Shared Function Opened() As Besturing_linefollower.Measure_speed
        Ui.Connected().tsmiSpeedCheck.PerformClick()
        Return Forms().Measure_speed
    End Function

    ''' <summary>
    ''' Parses "m:s:ms"; for example "0:7:969" gives (0*60+7)*1000+969 = 7969.
    ''' </summary>
    Private Shared Function Milliseconds(shown As String) As Integer
        Dim parts As String() = shown.Split(":"c)
        Return (CInt(parts(0)) * 60 + CInt(parts(1))) * 1000 + CInt(parts(2))
    End Function

    <Fact>
    Public Sub TrackOneTimedRunGivesSpeedAndSaveCarriesItToTheMainForm()
        Ui.Answer()
        Ui.Run(Sub()
                   Dim measure As Besturing_linefollower.Measure_speed = Opened()
                   measure.cbxAverage.Checked = False
                   ' Track one is 4144 mm, as the speed and track assertions below show.
                   measure.rbtTrackOne.PerformClick()
                   measure.btnStartStop.PerformClick()
               End Sub)
        ' Sleeping outside Run keeps the UI thread free to pump, so the form's timer keeps
        ' running.
        Thread.Sleep(400)
        Ui.Run(Sub()
                   Dim measure As Besturing_linefollower.Measure_speed = Forms().Measure_speed
                   measure.btnStartStop.PerformClick()
                   measure.btnCalculate.PerformClick()
                   Dim ms As Integer = Milliseconds(measure.lblTimeMin.Text.Substring("Time: ".Length))
                   ' The lower bound sits just under the 400 ms sleep, and the upper bound allows
                   ' for slow scheduling.
                   Assert.InRange(ms, 300, 2000)
                   ' Millimetres divided by milliseconds gives metres per second; for example 4144
                   ' / 400 = 10.36, rounded to two decimals away from zero.
                   Dim expected As Double = Math.Round(4144 / ms, 2, MidpointRounding.AwayFromZero)
                   Assert.Equal(expected, Double.Parse(measure.lblSpeed.Text.Split(" "c)(1)), 3)
                   measure.btnSave.PerformClick()
                   Dim main As Besturing_linefollower.Linefollower = Forms().Linefollower
                   Assert.Equal(expected, main.speed, 3)
                   ' The main form's label shows speed in default string form followed by " m/s".
                   Assert.Equal(main.speed & " m/s", main.lblMperS.Text)
                   Assert.Equal({"No", "1", "4144"}, {main.average, CStr(main.laps), main.track})
                   ' The saved time may be formatted differently, so it is compared in
                   ' milliseconds.
                   Assert.Equal(ms, Milliseconds(main.time))
                   measure.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub NonNumericTrackLengthIsClearedAndLeavesStartDisabled()
        Ui.Answer()
        Ui.Run(Sub()
                   Dim measure As Besturing_linefollower.Measure_speed = Opened()
                   measure.rbtInput.PerformClick()
                   ' The form clears non-numeric input at once, and Start stays disabled until a
                   ' valid length is entered.
                   measure.txbInput.Text = "12a"
                   Assert.Equal("", measure.txbInput.Text)
                   Assert.False(measure.btnStartStop.Enabled)
                   measure.txbInput.Text = "5000"
                   Assert.True(measure.btnStartStop.Enabled)
                   Assert.Equal("Length of track: 5000 mm", measure.lblLengthofTrack.Text)
                   measure.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TenthLapStopsTheRunAndSaveMarksTheAverage()
        Ui.Answer()
        Ui.Run(Sub()
                   Dim measure As Besturing_linefollower.Measure_speed = Opened()
                   measure.rbtTrackOne.PerformClick()
                   measure.cbxAverage.Checked = True
                   measure.btnStartStop.PerformClick()
               End Sub)
        ' The run is set back to 0:30, 1:10, 1:30 and 2:10 before laps 1, 2, 9 and 10, so laps 2 and 10 cross a minute.
        Dim started As FieldInfo = GetType(Besturing_linefollower.Measure_speed).GetField("startTime", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Lap number mapped to how many seconds before now startTime is set. Laps 3 to 8 take only
        ' the 60 ms sleep each.
        Dim clockAt As New Dictionary(Of Integer, Integer) From {{1, 30}, {2, 70}, {9, 90}, {10, 130}}
        For lap As Integer = 1 To 10
            If clockAt.ContainsKey(lap) Then
                Dim begun As DateTime = DateTime.Now.AddSeconds(-clockAt(lap))
                Ui.Run(Sub() started.SetValue(Forms().Measure_speed, begun))
            End If
            Thread.Sleep(60)
            ' The tenth click ends the run by itself, as the assertions after the loop check.
            Ui.Run(Sub() Forms().Measure_speed.btnLap.PerformClick())
        Next
        Ui.Run(Sub()
                   Dim measure As Besturing_linefollower.Measure_speed = Forms().Measure_speed
                   Assert.Equal("Start", measure.btnStartStop.Text)
                   Assert.False(measure.btnLap.Enabled OrElse measure.tmrTime.Enabled)
                   Dim rows As String() = measure.tbxAverage.Lines
                   ' The header has a double tab, so each lap row splits into lap, time, an empty
                   ' cell and the lap speed.
                   Assert.Equal("Lap:" & vbTab & "Time:" & vbTab & vbTab & "Speed lap:", rows(0))
                   Dim lapSpeeds As Single = 0
                   For lap As Integer = 1 To 10
                       Dim cells As String() = rows(lap).Split(vbTab(0))
                       Assert.Equal(CStr(lap), cells(0))
                       ' A lap crossing a minute must not come out negative.
                       Assert.DoesNotContain("-", cells(1))
                       If lap = 2 Or lap = 10 Then Assert.InRange(Milliseconds(cells(1)), 39000, 41000)
                       lapSpeeds += Single.Parse(cells(3))
                   Next
                   ' Rows 11 to 14 hold the summary: total time, lap count, average lap time and
                   ' average speed.
                   Dim total As Integer = Milliseconds(rows(11).Substring("Total time: ".Length))
                   Assert.Equal(Milliseconds(measure.lblTimeMin.Text.Substring("Time: ".Length)), total)
                   Assert.Equal("Laps: 10", rows(12))
                   Dim average As String = rows(13).Substring("Average lap time: ".Length)
                   ' One millisecond of slack allows for how the average lap time is rounded
                   ' compared with integer division by ten.
                   Assert.InRange(Milliseconds(average), total \ 10 - 1, total \ 10 + 1)
                   Dim speed As Double = Double.Parse(rows(14).Split(" "c)(2))
                   ' The average speed is the mean of the ten lap speeds, rounded to two decimals.
                   Assert.Equal(Math.Round(lapSpeeds / 10, 2, MidpointRounding.AwayFromZero), speed, 3)
                   measure.btnSave.PerformClick()
                   Dim main As Besturing_linefollower.Linefollower = Forms().Linefollower
                   ' With averaging on, Save stores Yes and the average lap time as the main
                   ' form's time.
                   Assert.Equal({"Yes", "10", "4144", average}, {main.average, CStr(main.laps), main.track, main.time})
                   Assert.Equal(speed, main.speed, 3)
                   ' Averaging is switched off before the form closes.
                   measure.cbxAverage.Checked = False
                   measure.Close()
               End Sub)
    End Sub
End Class
