Namespace LightingControl
    Partial Public Class DeviceConfigForm
        Inherits System.Windows.Forms.Form

        'Обязательно для конструктора форм Windows Forms
        Private _isLoaded As Boolean = False
        Private _isReady As Boolean = True

        Public Sub New()
            ' Runs before InitializeComponent, so whatever it prepares already exists when the
            ' designer code creates the controls.
            Bootstrap.Initialize()
            InitializeComponent()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(disposing As Boolean)
            Try
                ' Components are disposed only on explicit disposal, never from the finalizer.
                If disposing AndAlso _components IsNot Nothing Then
                    _components.Dispose()
                End If
            Finally
                ' In Finally so the base form is released even if disposing components throws.
                MyBase.Dispose(disposing)
            End Try
        End Sub

        Private Sub DeviceConfigForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            App.Panels.MainFormHelper.InitializeControlArrays()
            ' Splits APP_VERSION into three three-character fields and passes each through Val to
            ' drop leading zeros, so "001012003" gives "1.12.3"; the constant needs at least nine
            ' characters or Substring throws.
            Label_App_Version.Text = CStr(Val(APP_VERSION.Substring(0, 3))) + "." + CStr(Val(APP_VERSION.Substring(3, 3))) + "." + CStr(Val(APP_VERSION.Substring(6, 3)))
            App.Localization.UiTextLocalizer.ApplyLanguageToUi("")
            App.Panels.MainFormHelper.SelectTab(App_TabPage_Home)
        End Sub

        Private Sub DeviceConfigForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
            ' Shown is raised only the first time the form is displayed, so the port search and
            ' the update check run once, with the window already on screen instead of during Load.
            Device.DeviceIO.FindDevicePort()
            App.Updating.UpdateChecker.CheckForUpdate()
        End Sub

        Private Sub SelectTreeNode(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles App_TreeView_Device.NodeMouseClick
            ' Passes the clicked node's Name, not its Text, together with the fixed value 1.
            Sync.Workflows.SyncModule.SelectDeviceNode(e.Node.Name, 1)
        End Sub

        Private Sub SaveDevice(ByVal sender As Object, ByVal e As EventArgs) Handles App_Button_TitleSave.Click
            ' The save uses the address currently held in CommandSet.SelectedAddress, not one read
            ' from the tree view.
            Sync.Workflows.SyncModule.SaveCurrentDevice(Device.Protocol.CommandSet.SelectedAddress)
        End Sub

        Private Sub ShowDebugWindow(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDebug2.Click
            ' My.Forms keeps one default DebugForm and creates a new one if the last was closed
            ' and disposed; Show opens it without blocking this form.
            My.Forms.DebugForm.Show()
        End Sub

    End Class
End Namespace
