''' <summary>
''' Runs the update check against a stub update server started as a separate process on port 18765,
''' whose console output is collected for polling. Results are read from the debug form's second
''' rich text box. Each test that launches the server waits for its startup line first and kills it
''' in Finally.
''' </summary>
Public Class UpdateTests
    ''' <summary>
    ''' Read fresh on each call, so every assertion sees all lines logged so far.
    ''' </summary>
    Private Shared Function DebugLog() As String
        Return Global.My.MyProject.Forms.DebugForm.RichTextBoxDebug2.Text
    End Function

    <Fact>
    Public Sub CheckForUpdateLogsTheServedVersionsAndYesDownloadsTheUpdater()
        Dim serverLog As New Text.StringBuilder()
        Dim server As Diagnostics.Process = Stubs.Launch("UpdateServer", "18765", serverLog)
        Try
            ' Polling for the banner keeps the check from hitting the port before the server
            ' listens.
            Stubs.WaitFor(Function() serverLog.ToString().Contains("Update server on"))
            Ui.Start()
            Ui.Run(Sub()
                       My.MySettings.Default("UpdateUrl") = "http://127.0.0.1:18765/update.json"
                       Ui.Answer(DialogResult.Yes)
                       App.Updating.UpdateChecker.CheckForUpdate()
                       Assert.Contains("Current Fize version: 1.0.0", DebugLog())
                       Assert.Contains("New Updater Fize Version: 1.2.3", DebugLog())
                       Assert.Contains("Request User", DebugLog())
                   End Sub)
            ' The updater download is confirmed from the server's own log, a 200 for /updater.bat,
            ' rather than from the app's state.
            Stubs.WaitFor(Function() serverLog.ToString().Contains("/updater.bat 200"))
        Finally
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub AnInfoFileThatTakesHalfASecondToArriveIsStillRead()
        Dim serverLog As New Text.StringBuilder()
        Dim server As Diagnostics.Process = Stubs.Launch("UpdateServer", "18765", serverLog)
        Dim slow As New Net.HttpListener()
        Try
            Stubs.WaitFor(Function() serverLog.ToString().Contains("Update server on"))
            slow.Prefixes.Add("http://127.0.0.1:18767/")
            slow.Start()
            ' Serves one request: it fetches the real update.json from the stub server, holds it
            ' 500 ms, then sends it, so the check must wait out the delay.
            slow.BeginGetContext(Sub(ar)
                                     Dim ctx As Net.HttpListenerContext = slow.EndGetContext(ar)
                                     Dim body As Byte() = New Net.WebClient().DownloadData("http://127.0.0.1:18765/update.json")
                                     Threading.Thread.Sleep(500)
                                     ctx.Response.OutputStream.Write(body, 0, body.Length)
                                     ctx.Response.Close()
                                 End Sub, Nothing)
            Ui.Start()
            Ui.Run(Sub()
                       ' Clearing the log first means only this check's lines can satisfy the
                       ' assertion.
                       Global.My.MyProject.Forms.DebugForm.RichTextBoxDebug2.Text = ""
                       My.MySettings.Default("UpdateUrl") = "http://127.0.0.1:18767/update.json"
                       Ui.Answer(DialogResult.No)
                       App.Updating.UpdateChecker.CheckForUpdate()
                       Assert.Contains("Request User", DebugLog())
                   End Sub)
        Finally
            ' Closing the listener before killing the server frees port 18767.
            slow.Close()
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub WithTheServerStoppedTheStartGoesOn()
        Ui.Start()
        Ui.Run(Sub()
                   ' Nothing here listens on 18766, so the log must show the timeout, and the
                   ' enabled tab control shows startup continued.
                   My.MySettings.Default("UpdateUrl") = "http://127.0.0.1:18766/update.json"
                   App.Updating.UpdateChecker.CheckForUpdate()
                   Assert.Contains("loadProgress: timeout", DebugLog())
                   Assert.True(MainForm.TabControlForm.Enabled)
               End Sub)
    End Sub
End Class
