Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>Every test class is in this collection: one after another, around one program and stand-in.</summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

Public Class ProgramFixture
    Implements IDisposable

    Public Sub New()
        Ui.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        StandIn.Robot.Kill()
    End Sub
End Class

''' <summary>
''' Runs test steps on one UI thread, where the program's default form instances live, in a fresh
''' working folder with the robot stand-in on COM8. Each MessageBox that opens there is answered with
''' the next queued answer, else No, and its text is kept.
''' </summary>
Module Ui
    Private ReadOnly started As New ManualResetEvent(False)
    Private invoker As Control
    Private pumpFailure As Exception
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private ReadOnly shown As New List(Of String)

    Public Function Forms() As Besturing_linefollower.My.MyProject.MyForms
        Return Besturing_linefollower.My.MyProject.Forms
    End Function

    Public Function Run(Of T)(work As Func(Of T)) As T
        Dim result As T
        Dim failure As ExceptionDispatchInfo = Nothing
        invoker.Invoke(New MethodInvoker(Sub()
                                             Try
                                                 result = work()
                                             Catch ex As Exception
                                                 failure = ExceptionDispatchInfo.Capture(ex)
                                             End Try
                                         End Sub))
        If failure IsNot Nothing Then failure.Throw()
        Return result
    End Function

    Public Sub Run(work As Action)
        Run(Function()
                work()
                Return True
            End Function)
    End Sub

    ''' <summary>Checks the condition on the UI thread until it holds, for 5 seconds at most.</summary>
    Public Function WaitUntil(condition As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 50
            If Run(condition) Then Return True
            Thread.Sleep(100)
        Next
        Return False
    End Function

    ''' <summary>Queues the answers to the next message boxes and forgets the texts of earlier ones.</summary>
    Public Sub Answer(ParamArray results As DialogResult())
        SyncLock answers
            answers.Clear()
            shown.Clear()
            Array.ForEach(results, AddressOf answers.Enqueue)
        End SyncLock
    End Sub

    Public Function Messages() As List(Of String)
        SyncLock answers
            Return New List(Of String)(shown)
        End SyncLock
    End Function

    ''' <summary>Raises the key event that a user's key press, or release, raises on the control.</summary>
    Public Sub Key(target As Control, keyData As Keys, Optional release As Boolean = False)
        GetType(Control).GetMethod(If(release, "OnKeyUp", "OnKeyDown"), BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(target, {New KeyEventArgs(keyData)})
    End Sub

    ''' <summary>The main form, shown, connected to the stand-in on COM8.</summary>
    Public Function Connected() As Besturing_linefollower.Linefollower
        Dim main As Besturing_linefollower.Linefollower = Forms().Linefollower
        main.Show()
        If Not main.BluethOut.IsOpen Then
            main.comPortOut = "COM8"
            main.Baudrate = "115200"
            main.tsmiConnect.PerformClick()
        End If
        Return main
    End Function

    Public Sub Start()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "linefollower-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "C:/Program Files/Linefollower/Values"))
        Directory.CreateDirectory(Path.Combine(folder, "C:/Program Files/Linefollower/Settings"))
        Environment.CurrentDirectory = folder
        StandIn.Start(folder)
        Dim uiThread As New Thread(AddressOf Pump) With {.IsBackground = True}
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        started.WaitOne()
        If pumpFailure IsNot Nothing Then Throw New InvalidOperationException("No UI thread", pumpFailure)
        ' The first show loads the settings, which may fail before any test queues its answers.
        invoker.Invoke(New MethodInvoker(Sub() Forms().Linefollower.Show()))
    End Sub

    Private Sub Pump()
        Try
            invoker = New Control()
            invoker.CreateControl()
            Dim closer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler closer.Tick, AddressOf AnswerMessageBoxes
            closer.Start()
        Catch ex As Exception
            pumpFailure = ex
        End Try
        started.Set()
        If pumpFailure Is Nothing Then Application.Run()
    End Sub

    Private Sub AnswerMessageBoxes(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm").ToList()
            SyncLock answers
                shown.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                box.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.No)
            End SyncLock
        Next
    End Sub
End Module

''' <summary>
''' The robot stand-in from stubs/, started once and linked as COM8 in the working folder; it keeps
''' the commands that it prints as received.
''' </summary>
Module StandIn
    Private ReadOnly received As New List(Of String)
    Public Robot As Process

    Public Sub Start(folder As String)
        Robot = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Robot.exe") & """ COM8") With {
            .WorkingDirectory = folder, .UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler Robot.OutputDataReceived, Sub(sender, e)
                                                 SyncLock received
                                                     If e.Data IsNot Nothing AndAlso e.Data.StartsWith("< ") Then received.Add(e.Data.Substring(2))
                                                 End SyncLock
                                             End Sub
        Robot.BeginOutputReadLine()
        For i As Integer = 1 To 100
            If File.Exists(Path.Combine(folder, "COM8")) Then Return
            Thread.Sleep(100)
        Next
    End Sub

    Public Sub Clear()
        SyncLock received
            received.Clear()
        End SyncLock
    End Sub

    ''' <summary>Waits, for 5 seconds at most, until count commands came in since Clear, and returns them.</summary>
    Public Function Commands(count As Integer) As List(Of String)
        For i As Integer = 1 To 50
            SyncLock received
                If received.Count >= count Then Return New List(Of String)(received)
            End SyncLock
            Thread.Sleep(100)
        Next
        SyncLock received
            Return New List(Of String)(received)
        End SyncLock
    End Function
End Module
