Imports Device
Imports Downloading
Imports Configuration
Imports App.Panels

Namespace App.Updating
Module UpdateChecker
    Public Sub CheckForUpdate()
        Dim patchpath As String = "update.json" ' new version info
        Dim Updaterpath As String = "updater.bat"

        Dim action As String
        Dim Result As String
        Dim per As String

        Dim ff As String
        Dim Newvert As String
        Dim DataIs As String
        Dim NewVal As UInteger
        Dim NewUpdaterVal As UInteger


        DeviceIO.AppendDebugLog("delete updater")

        Dim startTime As Long = Now.Ticks

        FileDownloader.DownloadFileInBackground(My.Settings.UpdateUrl, patchpath)

        ' poll the download progress, give up when it stalls

        Dim frontloadProgress As Byte = 0
        Dim backLoadProgress As Byte = 0
        Dim fack As String = CStr(0)
        Do While frontloadProgress < 100

            frontloadProgress = FileDownloader.GetDownloadProgress()


            If fack = CStr(frontloadProgress) + "%" Then
                backLoadProgress += 1
                If backLoadProgress > 10 Then
                    DeviceIO.AppendDebugLog("loadProgress: timeout")
                    Exit Do
                End If
            Else
                backLoadProgress = 0
            End If

            fack = CStr(frontloadProgress) + "%"
            DeviceIO.WaitMilliseconds(100)
            Application.DoEvents()
        Loop

        fack = CStr(FileDownloader.GetDownloadProgress()) + "%"
        Dim endTime As Long = Now.Ticks
        DeviceIO.AppendDebugLog("loadtime: " + Format((endTime - startTime) / 1E4, "0000") + vbTab + "ms")


        DeviceIO.AppendDebugLog("delete updater")


        If IO.File.Exists(patchpath) Then
            Try

                action = ConfigStore.ReadJsonValue(patchpath, "Action", 0)
                Result = ConfigStore.ReadJsonValue(patchpath, "Result", 0)
                per = ConfigStore.ReadJsonValue(patchpath, "per", 0)
                ff = ConfigStore.ReadJsonValue(patchpath, "fullfilename", 0)
                Newvert = ConfigStore.ReadJsonValue(patchpath, "uvv", 0)
                DataIs = ConfigStore.ReadJsonValue(patchpath, "f_ver", 0)

                Dim newValD As String = CStr(Val(Newvert.Substring(0, 3))) + "." + CStr(Val(Newvert.Substring(3, 3))) + "." + CStr(Val(Newvert.Substring(6, 3)))
                NewVal = CUInt(Val(ff))
                NewUpdaterVal = CUInt(Val(Newvert))
                DeviceIO.AppendDebugLog("Current Fize version: " + My.Forms.MainForm.Label_App_Version.Text)
                DeviceIO.AppendDebugLog("New Updater Fize Version: " + newValD)
                DeviceIO.AppendDebugLog("The Updater is Now in Version: " + Result)

                If action = "1" Then
                    If NewUpdaterVal > Val(APP_VERSION) And NewVal <= Val(APP_VERSION) And per = "true" Then

                        DeviceIO.AppendDebugLog("Request User")


                        Select Case MessageBox.Show(DataIs, "Update verfügbar", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                            Case DialogResult.Yes


                                FileDownloader.DownloadFileInBackground(Result, Updaterpath)

                                MainFormHelper.ShowWaitCircle(False, "update")

                                'prepare progress bar for excat loading values
                                My.Forms.MainForm.WaitCircle_ProgressBar.Value = 0

                                frontloadProgress = 0
                                backLoadProgress = 0

                                Do While frontloadProgress < 100
                                    frontloadProgress = FileDownloader.GetDownloadProgress()
                                    My.Forms.MainForm.WaitCircle_ProgressBar.Value = frontloadProgress

                                    '===================================================================

                                    If fack = CStr(frontloadProgress) + "%" Then
                                        backLoadProgress += 1
                                        If backLoadProgress > 10 Then
                                            MainFormHelper.HideWaitCircle()
                                            MessageBox.Show("Download fehlgeschlagen.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Exit Do
                                        End If
                                    Else
                                        backLoadProgress = 0
                                    End If

                                    fack = CStr(frontloadProgress) + "%"
                                    DeviceIO.WaitMilliseconds(100)
                                    Application.DoEvents()
                                Loop
                                fack = CStr(FileDownloader.GetDownloadProgress()) + "%"

                                '============================================================
                                MainFormHelper.HideWaitCircle()

                                If FileDownloader.GetDownloadProgress() = 100 Then

                                    ''DELETE FILE IF IT EXISTS
                                    If IO.File.Exists(patchpath) Then IO.File.Delete(patchpath)

                                    'check if new updater is donwloaded
                                    IO.File.Exists(Updaterpath)

                                    Dim startInfo As New ProcessStartInfo()

                                    startInfo.FileName = Updaterpath
                                    startInfo.Arguments = ""
                                    startInfo.UseShellExecute = False
                                    startInfo.RedirectStandardOutput = False
                                    startInfo.CreateNoWindow = True
                                    Process.Start(startInfo)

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
                DeviceIO.AppendDebugLog(ex.Message)

            End Try
        End If

        ' delete files in storage
        If IO.File.Exists(patchpath) Then IO.File.Delete(patchpath)
        If IO.File.Exists(Updaterpath) Then IO.File.Delete(Updaterpath)

        Dim finishTime As Long = Now.Ticks


        DeviceIO.AppendDebugLog("loadtime: " + Format((finishTime - endTime) / 1E4, "0000") + vbTab + "ms")

        DeviceIO.AppendDebugLog("delete updater")

    End Sub
End Module
End Namespace
