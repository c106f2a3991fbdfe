' Downloads files through one shared WebClient, either blocking or in the background with polled
' progress. The background path subscribes progress and completion handlers for each download, and
' the completion handler removes them so repeated downloads do not stack handlers. Progress lives
' in a module field that callers read through GetDownloadProgress.
Imports System
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets


Namespace Downloading
Module FileDownloader
    Dim client As WebClient = New WebClient
    Private progressPercent As Byte = 0
    Public Sub SaveFile(ByVal aFileURL As String, ByVal aDestinationPath As String)
        Try
            client.DownloadFile(aFileURL, aDestinationPath)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub DownloadFileInBackground(ByVal aFileURL As String, ByVal aDestinationPath As String)
        Try
            AddHandler client.DownloadProgressChanged, AddressOf DownloadProgressCallback
            AddHandler client.DownloadFileCompleted, AddressOf DownloadFileCompletedCallback
            client.DownloadFileAsync(New Uri(aFileURL), aDestinationPath)
            progressPercent = 0

        Catch ex As Exception
        End Try
    End Sub
    Private Sub DownloadProgressCallback(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        ' ProgressPercentage runs from 0 to 100, so it fits a Byte.
        progressPercent = CByte(e.ProgressPercentage)
    End Sub
    ''' <summary>
    ''' Progress is not reset here, so after a failed or cancelled download the last percentage
    ''' remains.
    ''' </summary>
    Private Sub DownloadFileCompletedCallback(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Cancelled Then
        ElseIf e.Error IsNot Nothing Then
        End If
        RemoveHandler client.DownloadProgressChanged, AddressOf DownloadProgressCallback
        RemoveHandler client.DownloadFileCompleted, AddressOf DownloadFileCompletedCallback
    End Sub
    Public Function GetDownloadProgress() As Byte
        Return progressPercent
    End Function

End Module
End Namespace
