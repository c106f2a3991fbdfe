''' <summary>
''' Checks that Start, run after the default DeviceConfigForm instance is cleared, shows the main
''' window on the Home tab with Save hidden, the Scan button labelled, and Config.json written.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartOpensTheMainWindowOnHome()
        Ui.Run(Sub() Global.My.MyProject.Forms.DeviceConfigForm = Nothing)
        Ui.Start()
        Ui.Run(Sub()
                   Assert.True(MainForm.Visible)
                   Assert.Same(MainForm.App_TabPage_Home, MainForm.TabControlForm.SelectedTab)
                   Assert.False(MainForm.App_Button_TitleSave.Visible)
                   Assert.Equal("Scan", MainForm.App_Button_TitleScan.Text)
                   Assert.True(IO.File.Exists("Config.json"))
               End Sub)
    End Sub
End Class
