Imports App.Panels
Imports Device.Protocol

' The gear-group page (J51-J53) and the controller page (J54-J58).
Public Class ControllerTests
    ' Group 0 holds only the LED gear (address 0); the relay (address 1) is in group 1.
    Private Shared Sub OpenGroup(ByVal group As Byte)
        ' The group address byte is group * 2 + 129, so group 0 gives 129 (hex 81), the byte that
        ' GroupPageDrivesOnlyTheGroupsGear matches its frames on, and group 1 would give 131.
        CommandSet.CurrentSlot = group : CommandSet.SelectedAddress = group * 2 + 129 : CommandSet.SelectedNodeKind = 102
        MainFormHelper.SelectTab(MainForm.App_TabPage_Group102)
    End Sub

    ' Shows the controller page as the root node does (without its adapter reads) and picks entry 1 of an address
    ' list, the broadcast.
    Private Shared Sub OpenController(ByVal addressList As ComboBox)
        ' Slot and address are both 255 (hex FF), the address byte that
        ' ControllerDrivesTheChosenAddress matches its frames on; node kind 101 marks the root
        ' node, where the group page uses 102.
        CommandSet.CurrentSlot = 255 : CommandSet.SelectedAddress = 255 : CommandSet.SelectedNodeKind = 101
        MainFormHelper.SelectTab(MainForm.App_TabPage_Controller)
        ' The gear tab goes with the T102 address list and the device tab with any other list, so
        ' the list about to be picked sits on the tab that is shown.
        MainForm.TabControl3.SelectedTab = If(addressList Is MainForm.Ctrl_ComboBox_T102Addr, MainForm.Ctrl_TabPage_Gear, MainForm.Ctrl_TabPage_Device)
        Pick(addressList, 1)
    End Sub

    Private Shared Sub Pick(ByVal list As ComboBox, ByVal index As Integer)
        ' Enter is raised before the index is set, so whatever the page does when the list gains
        ' focus has happened before the choice, as it would for a user.
        Ui.Raise(list, "Enter")
        list.SelectedIndex = index
    End Sub

    Private Shared Function Level(ByVal address As Byte) As Integer
        ' The argument is the raw address byte, not the short address: Level(1) reads short
        ' address 0, the LED gear, and Level(3) reads short address 1, the relay, by the slot * 2
        ' + 1 rule the page tests use.
        Return CommandSet.QueryActualLevel(address)
    End Function

    <Fact>
    Public Sub GroupPageDrivesOnlyTheGroupsGear()
        Bus.Fresh()
        Ui.Run(Sub()
                   OpenGroup(0)
                   Dim f = MainForm
                   ' The track bar is set before any click because the last click, Send, is
                   ' expected to leave the gear at this value, 100.
                   f.G102_TrackBar_T102Level.Value = 100
                   f.G102_Button_T102Off.PerformClick()
                   ' Off on group 0 reaches only the LED gear; the relay in group 1 keeps 254.
                   Assert.Equal({0, 254}, {Level(1), Level(3)})
                   ' Each expected level follows from the one before it, so the order matters:
                   ' from off, OnAndStepUp lands on 85, the two up steps give 86 and 87, Max gives
                   ' 254, the three down steps give 253, 252 and 251, Min gives 85 again and Send
                   ' gives the track bar's 100.
                   For Each s In {(f.G102_Button_T102OnAndStepUp, 85), (f.G102_Button_T102StepUp, 86), (f.G102_Button_T102Up, 87),
                                  (f.G102_Button_T102Max, 254), (f.G102_Button_T102StepDown, 253), (f.G102_Button_T102Down, 252),
                                  (f.G102_Button_T102StepDownAndOff, 251), (f.G102_Button_T102Min, 85), (f.G102_Button_T102Send, 100)}
                       s.Item1.PerformClick()
                       Assert.Equal(s.Item2, Level(1))
                   Next
               End Sub)
        ' After the run, the frames sent to group address byte 81 must read as exactly these six
        ' bytes, in this order.
        Stubs.WaitFor(Function() Bus.Sent("c1 16b 81 ") = "08 03 01 04 02 07")
    End Sub

    <Fact>
    Public Sub GroupPageRecallsTheChosenScene()
        Bus.Fresh()
        Ui.Run(Sub()
                   OpenGroup(0)
                   ' Entry 1 of the scene list is scene 1, which the LED gear holds at 170.
                   Pick(MainForm.G102_ComboBox_T102Scene, 1)
                   MainForm.G102_Button_T102Recall.PerformClick()
                   Assert.Equal(170, Level(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub GroupParametersStopAtTheHiddenMarker()
        Bus.Fresh()
        Ui.Run(Sub()
                   OpenGroup(0)
                   Pick(MainForm.G102_ComboBox_T102MaxLevel, 200)
                   ' SaveGroupParameters cuts the level text at GetString(36644), which it does not hold.
                   Assert.Throws(Of ArgumentOutOfRangeException)(Sub() MainForm.G102_Button_T102Save.PerformClick())
                   ' The click ends in the exception, so the wait circle is hidden here to leave
                   ' the window as the following tests expect it.
                   MainFormHelper.HideWaitCircle()
                   ' Max level is still 254, so the failed save changed nothing on the gear.
                   Assert.Equal(254, CommandSet.QueryMaxLevel(1))
               End Sub)
        ' No frame with this prefix reached group 81, so nothing was written before the exception.
        Assert.DoesNotContain("c2 16b 81 2A", Bus.Frames())
    End Sub

    <Fact>
    Public Sub ControllerDrivesTheChosenAddress()
        Bus.Fresh()
        Ui.Run(Sub()
                   Dim f = MainForm
                   OpenController(f.Ctrl_ComboBox_T102Addr)
                   f.Ctrl_TrackBar_T102Level.Value = 100
                   f.Ctrl_Button_T102Off.PerformClick()
                   ' Unlike the group page, Off on the broadcast entry reaches both gear, so the
                   ' relay goes to 0 as well.
                   Assert.Equal({0, 0}, {Level(1), Level(3)})
                   For Each s In {(f.Ctrl_Button_T102OnAndStepUp, 85), (f.Ctrl_Button_T102StepUp, 86), (f.Ctrl_Button_T102Up, 87),
                                  (f.Ctrl_Button_T102Max, 254), (f.Ctrl_Button_T102StepDown, 253), (f.Ctrl_Button_T102Down, 252),
                                  (f.Ctrl_Button_T102StepDownAndOff, 251), (f.Ctrl_Button_T102Min, 85), (f.Ctrl_Button_T102Send, 100)}
                       s.Item1.PerformClick()
                       Assert.Equal(s.Item2, Level(1))
                   Next
               End Sub)
        ' These are the same six bytes as on the group page, now sent to address byte FF, the
        ' broadcast.
        Stubs.WaitFor(Function() Bus.Sent("c1 16b FF ") = "08 03 01 04 02 07")
    End Sub

    <Fact>
    Public Sub ControllerRecallsASceneOnTheChosenAddress()
        Bus.Fresh()
        Ui.Run(Sub()
                   OpenController(MainForm.Ctrl_ComboBox_T102Addr)
                   Pick(MainForm.Ctrl_ComboBox_T102Scene, 1)
                   MainForm.Ctrl_Button_T102Recall.PerformClick()
                   Assert.Equal(170, Level(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ControllerParametersStopAtTheHiddenMarker()
        Bus.Fresh()
        Ui.Run(Sub()
                   OpenController(MainForm.Ctrl_ComboBox_T102Addr)
                   Pick(MainForm.Ctrl_ComboBox_T102MaxLevel, 200)
                   ' SaveAddressParameters cuts the level text at GetString(36644), which it does not hold.
                   Assert.Throws(Of ArgumentOutOfRangeException)(Sub() MainForm.Ctrl_Button_T102Save.PerformClick())
                   MainFormHelper.HideWaitCircle()
               End Sub)
        ' Nothing with this prefix went to the broadcast address before the exception.
        Assert.DoesNotContain("c2 16b FF 2A", Bus.Frames())
    End Sub

    <Fact>
    Public Sub GearFactorySettingResetsAndDeletesTheAddress()
        Bus.Fresh()
        Ui.Run(Sub()
                   Dim f = MainForm
                   OpenController(f.Ctrl_ComboBox_T102Addr)
                   ' Both boxes are checked, so the one click both resets the stored settings and
                   ' removes the short address.
                   f.Ctrl_CheckBox_ResetNvmT102.Checked = True : f.Ctrl_CheckBox_DelectAddrT102.Checked = True
                   f.Ctrl_Button_T102FactorySetting.PerformClick()
                   Assert.Equal(255, CommandSet.QuerySceneLevel(255, 1))   ' scene 1 of the LED gear (170) is gone
                   ' The result -1 shows that short address 0 no longer answers once its address
                   ' is deleted.
                   Assert.Equal(-1, CommandSet.QueryControlGearPresent(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub InputDeviceFactorySettingResetsAndDeletesTheAddress()
        Bus.Fresh()
        Ui.Run(Sub()
                   Dim f = MainForm
                   ' The T103 list makes OpenController show the device tab instead of the gear
                   ' tab.
                   OpenController(f.Ctrl_ComboBox_T103Addr)
                   f.Ctrl_CheckBox_ResetNvmT103.Checked = True : f.Ctrl_CheckBox_DelectAddrT103.Checked = True
                   f.Ctrl_Button_T103FactorySetting.PerformClick()
                   Assert.Equal(255, CommandSet.DeviceQueryRandomAddressH(255))   ' random addresses back to FFFFFF
                   ' The input device at short address 0 no longer answers its status query, which
                   ' gives -1.
                   Assert.Equal(-1, CommandSet.DeviceQueryStatus(1))
               End Sub)
    End Sub
End Class
