' Runs test code on one thread that keeps a Windows Forms message loop, as the program's own UI thread does.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Ui
    Private _host As Control

    Friend ReadOnly Property MainForm As LightingControl.DeviceConfigForm
        Get
            Return Global.My.MyProject.Forms.MainForm
        End Get
    End Property

    Friend Sub Run(ByVal action As Action)
        If _host Is Nothing Then
            Dim ready As New Threading.ManualResetEvent(False)
            Dim loopThread As New Threading.Thread(Sub()
                                                       _host = New Control()
                                                       _host.CreateControl()
                                                       ready.Set()
                                                       Application.Run()
                                                   End Sub)
            loopThread.SetApartmentState(Threading.ApartmentState.STA)
            loopThread.IsBackground = True
            loopThread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        _host.Invoke(New MethodInvoker(Sub()
                                           Try
                                               action()
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                       End Sub))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Answers the next modal dialog with the given result.</summary>
    Friend Sub Answer(ByVal result As DialogResult)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each openForm As Form In Application.OpenForms
                                       If openForm.Modal Then
                                           timer.Stop()
                                           openForm.DialogResult = result
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Raises a control's event (for example "Enter") as the user's action does, through its On... method.</summary>
    Friend Sub Raise(ByVal target As Control, ByVal eventName As String, Optional ByVal e As EventArgs = Nothing)
        target.GetType().GetMethod("On" & eventName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Shows the main window once, as the program's start does.</summary>
    Friend Sub Start()
        Run(Sub()
                If Not MainForm.Visible Then MainForm.Show()
            End Sub)
    End Sub
End Module

Friend Module Stubs
    Friend ReadOnly Root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))

    ''' <summary>Starts a stand-in from stubs/ under Mono; its output collects in the returned log.</summary>
    Friend Function Launch(ByVal project As String, ByVal arguments As String, ByVal log As Text.StringBuilder) As Diagnostics.Process
        Dim info As New Diagnostics.ProcessStartInfo("mono", """" & IO.Path.Combine(Root, "stubs", project, "bin", "Debug", "net48", project & ".exe") & """ " & arguments)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.EnvironmentVariables.Remove("MONO_CONFIG")
        Dim stub As Diagnostics.Process = Diagnostics.Process.Start(info)
        AddHandler stub.OutputDataReceived, Sub(s, e)
                                                SyncLock log
                                                    log.AppendLine(e.Data)
                                                End SyncLock
                                            End Sub
        stub.BeginOutputReadLine()
        Return stub
    End Function

    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(20)
        While Not condition() AndAlso DateTime.Now < deadline
            Threading.Thread.Sleep(50)
        End While
        Assert.True(condition())
    End Sub
End Module

Friend Module Bus
    Private ReadOnly Log As New Text.StringBuilder()
    Private _adapter As Diagnostics.Process

    ''' <summary>Starts the adapter stand-in with its bus as new and lets the program find it, as its start does.</summary>
    Friend Sub Fresh()
        If _adapter IsNot Nothing AndAlso Not _adapter.HasExited Then
            _adapter.Kill()
            _adapter.WaitForExit()
        End If
        SyncLock Log
            Log.Clear()
        End SyncLock
        _adapter = Stubs.Launch("AdapterStub", "--link /dev/ttyUSB0 --log - --seed 1", Log)
        Stubs.WaitFor(Function() Frames().Contains("control devices"))
        Ui.Start()
        Ui.Run(Sub() Device.DeviceIO.FindDevicePort())
    End Sub

    ''' <summary>Stops or resumes the adapter stand-in: stopped, its port opens but gives no answer.</summary>
    Friend Sub Pause(ByVal paused As Boolean)
        Diagnostics.Process.Start("kill", If(paused, "-STOP ", "-CONT ") & _adapter.Id).WaitForExit()
    End Sub

    Friend Function Frames() As String
        SyncLock Log
            Return Log.ToString()
        End SyncLock
    End Function

    ''' <summary>The next byte of every logged frame that begins with prefix (for example "c1 16b 81 "), in order, space-separated.</summary>
    Friend Function Sent(ByVal prefix As String) As String
        Return String.Join(" ", From m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Frames(), prefix & "(\w\w) ") Select m.Groups(1).Value)
    End Function
End Module
