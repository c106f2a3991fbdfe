Imports Device
Imports Downloading
Imports Configuration
Imports App.Panels

Namespace App.Updating
Module UpdateChecker
    ''' <summary>
    ''' Works on the calling thread: it fetches update info, may prompt the user, may download and
    ''' start an updater and exit, and otherwise deletes both temporary files.
    ''' </summary>
    Public Sub CheckForUpdate()
        Dim updateInfoFilePath As String = "update.json" ' new version info
        Dim updaterFilePath As String = "updater.bat"

        Dim action As String
        Dim updaterUrl As String
        Dim updatePermitted As String

        Dim minimumVersionText As String
        Dim newVersionText As String
        Dim updateMessage As String
        Dim minimumVersion As UInteger
        Dim newVersion As UInteger


        DeviceIO.AppendDebugLog("delete updater")

        ' Ticks are 100-nanosecond units, so a tick difference divided by 1E4 gives milliseconds.
        Dim startTime As Long = Now.Ticks

        ' The download runs in the background and is seen only through GetDownloadProgress, so the
        ' loop below polls it.
        FileDownloader.DownloadFileInBackground(My.Settings.UpdateUrl, updateInfoFilePath)

        ' poll the download progress, give up when it stalls

        Dim downloadProgress As Byte = 0
        Dim stallCount As Byte = 0
        ' Starts without a percent sign, so the first comparison never matches, even at 0.
        Dim lastProgressText As String = CStr(0)
        Do While downloadProgress < 100

            downloadProgress = FileDownloader.GetDownloadProgress()


            If lastProgressText = CStr(downloadProgress) + "%" Then
                stallCount += 1
                ' At 100 ms per poll, eleven unchanged readings in a row, about 1.1 seconds
                ' without progress, end the wait.
                If stallCount > 10 Then
                    DeviceIO.AppendDebugLog("loadProgress: timeout")
                    Exit Do
                End If
            Else
                stallCount = 0
            End If

            lastProgressText = CStr(downloadProgress) + "%"
            DeviceIO.WaitMilliseconds(100)
            ' Polling blocks the calling thread, so pumping messages keeps the window responsive.
            Application.DoEvents()
        Loop

        lastProgressText = CStr(FileDownloader.GetDownloadProgress()) + "%"
        Dim endTime As Long = Now.Ticks
        ' For example, 25,000,000 ticks divide to 2500 and print as "2500".
        DeviceIO.AppendDebugLog("loadtime: " + Format((endTime - startTime) / 1E4, "0000") + vbTab + "ms")


        DeviceIO.AppendDebugLog("delete updater")


        ' A timed-out download may leave no file, and then only the cleanup runs; a partial file
        ' reaches the parser, and any failure lands in the Catch blocks.
        If IO.File.Exists(updateInfoFilePath) Then
            Try

                action = ConfigStore.ReadJsonValue(updateInfoFilePath, "Action", 0)
                updaterUrl = ConfigStore.ReadJsonValue(updateInfoFilePath, "Result", 0)
                updatePermitted = ConfigStore.ReadJsonValue(updateInfoFilePath, "per", 0)
                minimumVersionText = ConfigStore.ReadJsonValue(updateInfoFilePath, "fullfilename", 0)
                newVersionText = ConfigStore.ReadJsonValue(updateInfoFilePath, "uvv", 0)
                updateMessage = ConfigStore.ReadJsonValue(updateInfoFilePath, "f_ver", 0)

                ' Needs at least nine characters in three-digit groups, so "001002003" displays as
                ' "1.2.3"; shorter text throws and is logged by the general Catch.
                Dim newVersionDisplay As String = CStr(Val(newVersionText.Substring(0, 3))) + "." + CStr(Val(newVersionText.Substring(3, 3))) + "." + CStr(Val(newVersionText.Substring(6, 3)))
                minimumVersion = CUInt(Val(minimumVersionText))
                ' The whole text read as one number, so "001002003" becomes 1002003, the value
                ' compared below.
                newVersion = CUInt(Val(newVersionText))
                DeviceIO.AppendDebugLog("Current Fize version: " + My.Forms.MainForm.Label_App_Version.Text)
                DeviceIO.AppendDebugLog("New Updater Fize Version: " + newVersionDisplay)
                DeviceIO.AppendDebugLog("The Updater is Now in Version: " + updaterUrl)

                ' Any other Action value skips the check without logging.
                If action = "1" Then
                    ' Requires a newer offered version, a running version at or above the minimum,
                    ' and the exact text "true"; e.g. minimum 1000000, new 1002003 and current
                    ' 1001000 lead to the prompt.
                    If newVersion > Val(APP_VERSION) And minimumVersion <= Val(APP_VERSION) And updatePermitted = "true" Then

                        DeviceIO.AppendDebugLog("Request User")


                        ' Only Yes acts; No falls through to the cleanup, which deletes the
                        ' downloaded info.
                        Select Case MessageBox.Show(updateMessage, "Update verfügbar", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                            Case DialogResult.Yes


                                FileDownloader.DownloadFileInBackground(updaterUrl, updaterFilePath)

                                MainFormHelper.ShowWaitCircle(False, "update")

                                'prepare progress bar for excat loading values
                                My.Forms.MainForm.WaitCircle_ProgressBar.Value = 0

                                downloadProgress = 0
                                stallCount = 0

                                ' Same stall rule as above, but each reading also drives the
                                ' progress bar, and a stall reports failure to the user.
                                Do While downloadProgress < 100
                                    downloadProgress = FileDownloader.GetDownloadProgress()
                                    My.Forms.MainForm.WaitCircle_ProgressBar.Value = downloadProgress

                                    '===================================================================

                                    If lastProgressText = CStr(downloadProgress) + "%" Then
                                        stallCount += 1
                                        If stallCount > 10 Then
                                            MainFormHelper.HideWaitCircle()
                                            MessageBox.Show("Download fehlgeschlagen.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Do
                                        End If
                                    Else
                                        stallCount = 0
                                    End If

                                    lastProgressText = CStr(downloadProgress) + "%"
                                    DeviceIO.WaitMilliseconds(100)
                                    Application.DoEvents()
                                Loop
                                lastProgressText = CStr(FileDownloader.GetDownloadProgress()) + "%"

                                '============================================================
                                MainFormHelper.HideWaitCircle()

                                ' Launches only when progress reads exactly 100; otherwise
                                ' execution reaches the cleanup, which deletes any partial updater
                                ' file.
                                If FileDownloader.GetDownloadProgress() = 100 Then

                                    ''DELETE FILE IF IT EXISTS
                                    If IO.File.Exists(updateInfoFilePath) Then IO.File.Delete(updateInfoFilePath)

                                    'check if new updater is donwloaded
                                    IO.File.Exists(updaterFilePath)

                                    Dim startInfo As New ProcessStartInfo()

                                    startInfo.FileName = updaterFilePath
                                    startInfo.Arguments = ""
                                    startInfo.UseShellExecute = False
                                    startInfo.RedirectStandardOutput = False
                                    startInfo.CreateNoWindow = True
                                    ' Starts the batch file without a window and does not wait for
                                    ' it.
                                    Process.Start(startInfo)

                                    ' Returning here skips the cleanup below, so the downloaded
                                    ' updater file stays in place for the started process.
                                    Application.Exit()
                                    Return
                                End If

                            Case DialogResult.No
                        End Select
                    Else
                        DeviceIO.AppendDebugLog("no update required")
                    End If
                End If


            Catch ex As IO.IOException
                DeviceIO.AppendDebugLog(ex.Message)
            Catch ex As Exception
                ' Errors such as a short version string or a negative value passed to CUInt are
                ' only logged, and cleanup still runs.
                DeviceIO.AppendDebugLog(ex.Message)

            End Try
        End If

        ' delete files in storage
        If IO.File.Exists(updateInfoFilePath) Then IO.File.Delete(updateInfoFilePath)
        If IO.File.Exists(updaterFilePath) Then IO.File.Delete(updaterFilePath)

        Dim finishTime As Long = Now.Ticks


        ' Measured from the end of the first download, so it covers parsing, the prompt and any
        ' second download.
        DeviceIO.AppendDebugLog("loadtime: " + Format((finishTime - endTime) / 1E4, "0000") + vbTab + "ms")

        DeviceIO.AppendDebugLog("delete updater")

    End Sub
End Module
End Namespace
