Namespace My
    Partial Friend Class MyApplication
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            ' Windows authentication makes My.User report the current Windows account.
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            ' Several copies of the program may run at the same time.
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            ' The process ends when DeviceConfigForm closes, even if DebugForm is still open.
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            ' Resolves through the MainForm property below to the DeviceConfigForm default
            ' instance.
            Me.MainForm = Global.My.MyProject.Forms.MainForm
        End Sub
    End Class

    Partial Module MyProject
        Partial Friend NotInheritable Class MyForms
            Public ReadOnly Property MainForm As Global.LightingControl.DeviceConfigForm
                Get
                    Return Me.DeviceConfigForm
                End Get
            End Property

            Public ReadOnly Property Wait As Control
                Get
                    ' Reading Wait goes through the DeviceConfigForm default instance, so it
                    ' creates the main form if none exists yet.
                    Return Me.DeviceConfigForm.PanelWaitCircle
                End Get
            End Property
        End Class
    End Module
End Namespace
