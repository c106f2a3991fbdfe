Imports Store = Configuration.ConfigStore

Public Class ConfigStoreTests
    ' Config.json is shared with the program's start, so each test works on a file of its own.
    Private Shared Sub WithTempConfig(ByVal body As Action(Of String))
        ' Format N gives the GUID as 32 hex digits without dashes, so the file name is plain.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "cfg-" & Guid.NewGuid().ToString("N") & ".json")
        Dim saved As String = Store.PrimaryFilePath
        Try
            Ui.Run(Sub()
                       Store.PrimaryFilePath = path
                       body(path)
                   End Sub)
        Finally
            ' The path is restored in Finally before the file is deleted. The store points back at
            ' its own file even when body throws.
            Store.PrimaryFilePath = saved
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub ValuesRoundTripThroughTheEncryptedFile()
        WithTempConfig(Sub(path)
                           Store.InitializePrimaryConfig()
                           Store.AddPrimaryValueIfMissing("port", "COM3")
                           ' A second add for an existing key is ignored, so the next read still
                           ' gives COM3.
                           Store.AddPrimaryValueIfMissing("port", "COM9")
                           Assert.Equal("COM3", Store.GetPrimaryValue("port"))
                           ' Update returns 1 for a key that exists and 0 for one that does not.
                           ' It does not create the missing key, as the empty read below shows.
                           Assert.Equal(1, Store.UpdatePrimaryValue("port", "COM4"))
                           Assert.Equal(0, Store.UpdatePrimaryValue("absent", "x"))
                           Assert.Equal("COM4", Store.GetPrimaryValue("port"))
                           ' language was never added, so InitializePrimaryConfig must have
                           ' written it with English as its value.
                           Assert.Equal("English", Store.GetPrimaryValue("language"))
                           Assert.Equal("", Store.GetPrimaryValue("absent"))
                           Dim raw As String = IO.File.ReadAllText(path)
                           ' Neither a value nor a key name may appear in the raw file, showing
                           ' the file is stored encrypted.
                           Assert.DoesNotContain("COM4", raw)
                           Assert.DoesNotContain("language", raw)
                       End Sub)
    End Sub

    <Fact>
    Public Sub AFileWithAnotherKeyOrUnreadableIsRebuiltAndAMatchingOneKept()
        WithTempConfig(Sub(path)
                           ' This file is properly encrypted but carries a different SECURE_KEY
                           ' entry. Initialize drops its port and writes the defaults again.
                           Store.WriteEncryptedFile(path, "{""SECURE_KEY"":""old"",""port"":""COM3""}", 0)
                           Store.InitializePrimaryConfig()
                           Assert.Equal("", Store.GetPrimaryValue("port"))
                           Assert.Equal("English", Store.GetPrimaryValue("language"))
                           Store.AddPrimaryValueIfMissing("port", "COM5")
                           ' After the rebuild the file matches, so a second Initialize keeps the
                           ' value just added.
                           Store.InitializePrimaryConfig()
                           Assert.Equal("COM5", Store.GetPrimaryValue("port"))
                           ' Plain, unencrypted JSON counts as unreadable and is rebuilt in the
                           ' same way.
                           IO.File.WriteAllText(path, "{""SECURE_KEY"":""SECURE_KEY_PLACEHOLDER"",""port"":""COM3""}")
                           Store.InitializePrimaryConfig()
                           Assert.Equal("", Store.GetPrimaryValue("port"))
                           Assert.Equal("English", Store.GetPrimaryValue("language"))
                       End Sub)
    End Sub
End Class
