Module Bootstrap
    ''' <summary>
    ''' Runs before the main window builds its controls, so it sets up files only, never the window.
    ''' </summary>
    Friend Sub Initialize()
        Configuration.ConfigStore.InitializePrimaryConfig()
    End Sub
End Module
