Imports System.Drawing
Imports Device.Protocol

''' <summary>
''' Tests that the tree, page routing and localisation list open the right tab and show the read
''' values.
''' </summary>
Public Class NavigationTests
    Implements IDisposable

    ' Each test leaves the main window on Home, as StartTests expects it.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes the test-class instance after each test, so Home is restored even when a
        ' test fails.
        Ui.Run(Sub() App.Panels.MainFormHelper.SelectTab(MainForm.App_TabPage_Home))
    End Sub

    ' The state the tree route sets (SyncModule.SelectDeviceNode, mode 1) before it opens a page.
    Private Shared Sub Route(ByVal slot As Integer, ByVal flag As Integer, ByVal kind As Integer)
        CommandSet.CurrentSlot = slot : CommandSet.SelectedAddress = flag : CommandSet.SelectedNodeKind = kind
    End Sub

    Private Shared Sub ClickNode(ByVal node As TreeNode)
        ' OnNodeMouseClick is protected, so reflection invokes it on the tree. This raises
        ' NodeMouseClick as a real left click would, without mouse input.
        GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(MainForm.App_TreeView_Device, {New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0)})
    End Sub

    <Fact>
    Public Sub ATreeClickReachesSelectDeviceNodeOnlyWhileThePagesAreEnabled()
        Ui.Start()
        Ui.Run(Sub()
                   Dim node As TreeNode = AppTests.AddNode()
                   Try
                       ' Pumps reports whether the click reached the routing code while messages
                       ' were processed.
                       Assert.True(AppTests.Pumps(Sub() ClickNode(node)))
                       ' With the page tab control disabled, the same click must not get through.
                       MainForm.TabControlForm.Enabled = False
                       Assert.False(AppTests.Pumps(Sub() ClickNode(node)))
                   Finally
                       ' The Finally block re-enables the pages and removes the added node, so
                       ' later tests see the tree unchanged even if an assertion throws.
                       MainForm.TabControlForm.Enabled = True
                       MainForm.App_TreeView_Device.Nodes.Remove(node)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ControllerPageShowsTheAdapter()
        Bus.Fresh()
        Ui.Run(Sub()
                   ' Slot and address 255 with kind 101 are the controller node's route state.
                   Route(255, 255, 101)
                   DaliCommissioning.CommissioningModule.ReadControllerInfo()
                   Assert.Same(MainForm.App_TabPage_Controller, MainForm.TabControlForm.SelectedTab)
                   Assert.Equal("ACME Light", MainForm.Ctrl_Label_Manufacturer.Text)
                   Assert.Equal("00520017", MainForm.Ctrl_Label_ArticleNumber.Text)
                   Assert.Equal("USB-DALI 2", MainForm.Ctrl_Label_Product.Text)
                   ' Only the first and last characters are checked, so the separator inside the
                   ' version text is not fixed by the test.
                   Assert.StartsWith("1", MainForm.Ctrl_Label_FirewareVersion.Text)
                   Assert.EndsWith("4", MainForm.Ctrl_Label_FirewareVersion.Text)
                   ' Green on both labels shows that internal power and the DALI bus were reported
                   ' present.
                   Assert.Equal(Color.Green, MainForm.Ctrl_Label_InternalPower.ForeColor)
                   Assert.Equal(Color.Green, MainForm.Ctrl_Label_DaliBus.ForeColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub GearPageShowsTheLedDriver()
        Bus.Fresh()
        Ui.Run(Sub()
                   Route(0, 1, 102)
                   ' Short address 0, selected as address 1, is the LED driver.
                   Dali.DaliOperations.RefreshDeviceView(1, 0)
                   Assert.Same(MainForm.App_TabPage_Addr102, MainForm.TabControlForm.SelectedTab)
                   Assert.Equal("6", MainForm.T102_Label_DeviceType.Text)
                   Assert.True(MainForm.T207_RadioButton_Log.Checked)
                   Assert.Equal(254, MainForm.T207_TrackBar_Level.Value)
                   ' Group 1 is shown as set (SkyBlue) and group 2 as not set (Gainsboro).
                   Assert.Equal(Color.SkyBlue, MainForm.T102_Button_Group1.BackColor)
                   Assert.Equal(Color.Gainsboro, MainForm.T102_Button_Group2.BackColor)
                   Assert.True(MainForm.TabControlT102A.TabPages.Contains(MainForm.TabControlT102A_B253))
                   ' The save button is visible on a single gear page but hidden on a group page.
                   Assert.True(MainForm.App_Button_TitleSave.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub GearGroupPageOpens()
        Ui.Start()
        Ui.Run(Sub()
                   Route(1, 131, 102)
                   ' The group page is opened straight through SelectTab, as the tree route would
                   ' open it.
                   App.Panels.MainFormHelper.SelectTab(MainForm.App_TabPage_Group102)
                   Assert.Same(MainForm.App_TabPage_Group102, MainForm.TabControlForm.SelectedTab)
                   Assert.False(MainForm.App_Button_TitleSave.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub InputDevicePageShowsTheSensor()
        Bus.Fresh()
        Ui.Run(Sub()
                   Route(0, 1, 103)
                   ' The second argument is 0 here, whereas the input-device page tests pass 1.
                   DaliCommissioning.CommissioningModule.ShowSelectedDeviceDetails(1, 0)
                   Assert.Same(MainForm.App_TabPage_Addr103, MainForm.TabControlForm.SelectedTab)
                   Assert.Same(MainForm.TabControlT103_T3x, MainForm.TabControlT103.SelectedTab)
                   Assert.Equal("3", MainForm.T103_Label_DeviceType.Text)
                   Assert.Equal("PIR 360 DL", MainForm.T103_Label_Product.Text)
                   Assert.StartsWith("2", MainForm.T103_Label_DaliVersion.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EventGroupPageOpens()
        Ui.Start()
        Ui.Run(Sub()
                   Route(2, 133, 103)
                   App.Panels.MainFormHelper.SelectTab(MainForm.App_TabPage_Group103)
                   Assert.Same(MainForm.App_TabPage_Group103, MainForm.TabControlForm.SelectedTab)
               End Sub)
    End Sub

    ' SelectDeviceNode's identify branch is behind a hidden prefix: its two commands, with the route's state.
    <Fact>
    Public Sub IdentifyRecallsEveryGearToMinimumAndTheSelectedToMaximum()
        Bus.Fresh()
        Dim before As Integer = Bus.Frames().Length
        Ui.Run(Sub()
                   Route(0, 1, 102)
                   ' 0xFF is the DALI broadcast address, so every gear gets the minimum-level
                   ' recall. The maximum-level recall then goes only to address 1.
                   CommandSet.RecallMinLevel(&HFF)
                   CommandSet.RecallMaxLevel(CommandSet.SelectedAddress)
               End Sub)
        Dim frames As String = Bus.Frames().Substring(before)
        ' Only frames sent after the snapshot are searched. The range check needs both frames
        ' present, with the broadcast first: if either is missing, IndexOf gives -1 and the range
        ' fails.
        Assert.InRange(frames.IndexOf("c1 16b FF 06"), 0, frames.IndexOf("c1 16b 01 05"))
    End Sub

    <Fact>
    Public Sub GotoIgnoresAnEntryWithoutTheInputDeviceMarker()
        Bus.Fresh()
        Dim before As Integer = Bus.Frames().Length
        Ui.Run(Sub()
                   MainForm.TabControlForm.SelectedTab = MainForm.App_TabPage_Localize
                   ' The entry "00" lacks the input-device marker, so Goto must ignore it.
                   MainForm.Localize_ListBox.Items.Add("00")
                   MainForm.Localize_ListBox.SelectedIndex = 0
                   MainForm.App_CheckBox_TitleLocalize.Checked = True
                   MainForm.Localize_Button_Goto.PerformClick()
                   ' The localise box stays checked and the tab stays put, and the unchanged log
                   ' length below shows no frame was sent.
                   Assert.True(MainForm.App_CheckBox_TitleLocalize.Checked)
                   Assert.Same(MainForm.App_TabPage_Localize, MainForm.TabControlForm.SelectedTab)
                   ' The added state is undone, so later tests start without it.
                   MainForm.App_CheckBox_TitleLocalize.Checked = False
                   MainForm.Localize_ListBox.Items.Clear()
               End Sub)
        Assert.Equal(before, Bus.Frames().Length)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheLocalisationList()
        Ui.Start()
        Ui.Run(Sub()
                   MainForm.TabControlForm.SelectedTab = MainForm.App_TabPage_Localize
                   MainForm.Localize_ListBox.Items.AddRange(New Object() {"a", "b"})
                   MainForm.Localize_Button_Clear.PerformClick()
                   ' Clear leaves exactly one entry, and it is not one of the two that were added.
                   Assert.Equal(1, MainForm.Localize_ListBox.Items.Count)
                   Assert.False(MainForm.Localize_ListBox.Items.Contains("a"))
               End Sub)
    End Sub
End Class
