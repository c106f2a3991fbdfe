Imports Device.Protocol

Public Class InstallationTests
    ''' <summary>
    ''' The answer is queued before the click, so the confirmation dialog returns it at once instead
    ''' of waiting for a user.
    ''' </summary>
    Private Shared Sub Scan(ByVal answer As DialogResult)
        Ui.Answer(answer)
        MainForm.App_Button_TitleScan.PerformClick()
    End Sub

    <Fact>
    Public Sub ScanReadsEveryGearAndInputDeviceSlotOnlyAfterOk()
        Bus.Fresh()
        Ui.Run(Sub()
                   ' The device map and input-device indexes are reset first, so everything
                   ' asserted after OK must come from the scan itself.
                   Dali.DaliOperations.ResetDeviceMap(&HFF)
                   DaliCommissioning.CommissioningModule.ClearDeviceIndexes(&HFF)
                   Scan(DialogResult.Cancel)
               End Sub)
        ' Once cancelled, the scan has sent no slot reads at all.
        Assert.DoesNotContain(" 99 ->", Bus.Frames())
        Ui.Run(Sub()
                   Scan(DialogResult.OK)
                   ' Gear slots 0 and 1 are found and slots 2 and 3 stay -1, meaning no short
                   ' address.
                   Assert.Equal({0, 1, -1, -1}, Enumerable.Range(0, 4).Select(Function(i) CommandSet.ChannelStates(i).ShortAddress))
                   Assert.Equal({6, 7}, {CommandSet.ChannelStates(0).DeviceType, CommandSet.ChannelStates(1).DeviceType})
                   Assert.Equal({3, 2}, {CommandSet.ChannelStates(0).GroupMask, CommandSet.ChannelStates(1).GroupMask})
                   ' Input devices sit in slots 0 and 2. Slot 1 stays -1 because the push-button
                   ' device has no short address yet.
                   Assert.Equal({0, -1, 2}, Enumerable.Range(0, 3).Select(Function(i) CommandSet.InputDeviceTable(i).ShortAddress))
                   Assert.Equal({"PIR 360 DL", "Rotary dim"}, {CommandSet.InputDeviceTable(0).ProductName, CommandSet.InputDeviceTable(2).ProductName})
                   Assert.Equal({3, 2}, {CommandSet.InputDeviceTable(0).InstanceTypes(0), CommandSet.InputDeviceTable(2).InstanceTypes(0)})
                   ' The wait indicator is hidden again once the scan finishes.
                   Assert.False(MainForm.PanelWaitCircle.Visible)
               End Sub)
        ' the last of the 64 gear and 64 input-device slots
        Assert.Contains("c3 16b 7F 99", Bus.Frames())
        ' Both last-slot frames appear only after OK, showing the scan went through every slot of
        ' both tables.
        Assert.Contains("c3 24b 7F FE 30", Bus.Frames())
    End Sub

    <Fact>
    Public Sub AddressingNewGivesTheUnaddressedGearAndInputDeviceShortAddresses()
        Bus.Fresh()
        Ui.Run(Sub()
                   ' The scan fills the caches, so the addressing below starts from a known device
                   ' map.
                   Scan(DialogResult.OK)
                   ' the controller page, as the tree's root node opens it
                   DaliCommissioning.CommissioningModule.ReadControllerInfo()
                   MainForm.Ctrl_RadioButton_AddressNew.Checked = True
                   MainForm.Ctrl_CheckBox_AddressT102.Checked = True
                   MainForm.Ctrl_CheckBox_AddressT103.Checked = True
                   ' A second OK is queued for the confirmation the Address button asks for.
                   Ui.Answer(DialogResult.OK)
                   MainForm.Ctrl_Button_Address.PerformClick()
                   ' gear: LED 0 (types 6, 49-52), relay 1 kept; DT8 and DT1 at 2 and 3. Devices: push-buttons (4 instances) at 1
                   Assert.Equal({255, 7}, {CommandSet.QueryDeviceType(1), CommandSet.QueryDeviceType(3)})
                   ' OrderBy is used because which of addresses 5 and 7 gets the DT8 and which the
                   ' DT1 gear is not fixed.
                   Assert.Equal({1, 8}, {5, 7}.Select(Function(a) CommandSet.QueryDeviceType(a)).OrderBy(Function(t) t))
                   ' Addresses 1, 3 and 5 report 2, 4 and 2 instances; the 4 is the push-button
                   ' device at 3.
                   Assert.Equal({2, 4, 2}, {1, 3, 5}.Select(Function(a) CommandSet.DeviceQueryNumberOfInstances(a)))
                   ' and the sync that follows caches them
                   Assert.Equal({2, 3}, {CommandSet.ChannelStates(2).ShortAddress, CommandSet.ChannelStates(3).ShortAddress})
                   Assert.Equal("Pushbutton 4", CommandSet.InputDeviceTable(1).ProductName)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddressingAllReaddressesEveryGearAndInputDeviceFromZero()
        Bus.Fresh()
        Ui.Run(Sub()
                   DaliCommissioning.CommissioningModule.ReadControllerInfo()
                   MainForm.Ctrl_RadioButton_AddressAll.Checked = True
                   MainForm.Ctrl_CheckBox_AddressT102.Checked = True
                   MainForm.Ctrl_CheckBox_AddressT103.Checked = True
                   Ui.Answer(DialogResult.OK)
                   MainForm.Ctrl_Button_Address.PerformClick()
                   ' Readdressing starts from short address 0, so addresses 1, 3, 5 and 7 (short
                   ' addresses 0 to 3) hold every gear. Their types are sorted because the order
                   ' is not fixed.
                   Assert.Equal({1, 7, 8, 255}, {1, 3, 5, 7}.Select(Function(a) CommandSet.QueryDeviceType(a)).OrderBy(Function(t) t))
                   Assert.Equal({2, 2, 4}, {1, 3, 5}.Select(Function(a) CommandSet.DeviceQueryNumberOfInstances(a)).OrderBy(Function(n) n))
                   ' groups are cleared
                   Assert.Equal({0, 0, 0, 0}, {1, 3, 5, 7}.Select(Function(a) CommandSet.QueryGroups0To7(a)))
                   ' The input devices are renumbered to short addresses 0, 1 and 2 in the table's
                   ' first three slots.
                   Assert.Equal({0, 1, 2}, Enumerable.Range(0, 3).Select(Function(i) CommandSet.InputDeviceTable(i).ShortAddress))
               End Sub)
    End Sub
End Class
