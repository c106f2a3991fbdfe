Imports System.Drawing
Imports Device.Protocol
Imports Dali
Imports DaliCommissioning

Public Class DeviceTitleTests
    ' Opens a page with the state the tree's gear node (102) or input-device node (103) sets,
    ' on caches cleared as a scan clears them (the bus is new, its random addresses are not).
    Private Shared Sub Open(ByVal counter As Integer, ByVal slot As Integer)
        ' Both caches are cleared for every slot (&HFF), so the page reads the devices again
        ' instead of showing earlier state.
        DaliOperations.ResetSnapshots(&HFF)
        CommissioningModule.InvalidateCache(&HFF)
        CommandSet.CurrentSlot = slot
        ' Slot n gets address byte n * 2 + 1: slot 0 gets 1, slot 1 gets 3 and slot 2 gets 5.
        CommandSet.SelectedAddress = slot * 2 + 1
        CommandSet.SelectedNodeKind = counter
        ' Kind 102 is shown by the gear view, and any other kind by the input-device view.
        If counter = 102 Then
            DaliOperations.RefreshDeviceView(CommandSet.SelectedAddress, 0)
        Else
            CommissioningModule.ShowSelectedDeviceDetails(CommandSet.SelectedAddress, 0)
        End If
    End Sub

    <Fact>
    Public Sub ReadShowsWhatTheGearAndInputDeviceHoldNow()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(102, 0)
                   Assert.StartsWith("H:85 ", MainForm.T207_ComboBox_MinLevel.Text)
                   Assert.StartsWith("H:170 ", MainForm.T207_ComboBox_Scene1.Text)
                   ' Max level is changed on the gear directly, with 200 in DTR0, so only a fresh
                   ' read can show it.
                   CommandSet.SetDtr0(200)
                   CommandSet.SetMaxLevel(1)
                   MainForm.App_Button_TitleRead.PerformClick()
                   ' Read took the new 200 from the gear rather than from the state that Open had
                   ' loaded.
                   Assert.StartsWith("H:200 ", MainForm.T207_ComboBox_Maxlevel.Text)

                   Open(103, 0)
                   ' These come from the input device at short address 0; its GTIN is the same
                   ' string that ReadValueString gives for kind 103.
                   Assert.Equal("PIR 360 DL", MainForm.T103_Label_Product.Text)
                   Assert.Equal("4012345200102", MainForm.T103_Label_Gtin.Text)
                   Assert.Equal(Color.Gainsboro, MainForm.T103_Button_Group3.BackColor)
                   ' DTR2 = 0 and DTR1 = 8 form the group mask, and 8 is bit 3, so the device
                   ' joins group 3 and no other.
                   CommandSet.DeviceSetDtr2(0)
                   CommandSet.DeviceSetDtr1(8)
                   CommandSet.DeviceAddToGroups0To15(1)
                   MainForm.App_Button_TitleRead.PerformClick()
                   ' Read turns the button SkyBlue, the colour these tests expect for a group the
                   ' device is in.
                   Assert.Equal(Color.SkyBlue, MainForm.T103_Button_Group3.BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheGearPageToTheGear()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(102, 0)
                   MainForm.TabControlT102A.SelectedTab = MainForm.TabControlT102A_B250
                   MainForm.CheckBox_B250_EnablePS.Checked = True
                   MainForm.App_Button_TitleSave.PerformClick()
                   Assert.True(MainForm.CheckBox_B250_EnablePS.Checked)
                   ' Byte 6 of bank 201 reads 1 after Save, so the enable bit reached the gear.
                   CommandSet.SetDtr1(201)
                   CommandSet.SetDtr0(6)
                   Assert.Equal(1, CommandSet.ReadMemoryLocation(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ResetAfterOkPutsTheGearBackToItsDefaultsAndShowsThem()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(102, 0)
                   ' Max level is set to 200 first, so the reset has something to undo.
                   CommandSet.SetDtr0(200)
                   CommandSet.SetMaxLevel(1)
                   Ui.Answer(DialogResult.OK)
                   MainForm.App_Button_TitleReset.PerformClick()
                   ' Reset puts the max level back to 254, and the page shows it without a
                   ' separate read.
                   Assert.Equal(254, CommandSet.QueryMaxLevel(1))
                   Assert.StartsWith("H:254 ", MainForm.T207_ComboBox_Maxlevel.Text)
                   ' The reset also leaves the Group0 button Gainsboro.
                   Assert.Equal(Color.Gainsboro, MainForm.T102_Button_Group0.BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub SetShortAddressStopsAtTheHiddenSeparator()
        Bus.Fresh()
        Ui.Run(Sub()
                   ' Slot 1 is the relay, at address byte 3.
                   Open(102, 1)
                   ' AssignShortAddress cuts the chosen text at GetString(40408), which it does not hold.
                   Assert.Throws(Of ArgumentOutOfRangeException)(Sub() MainForm.T102_Button_SetShortAddr.PerformClick())
                   ' The relay still answers at address byte 3 with device type 7, so nothing was
                   ' reassigned.
                   Assert.Equal(7, CommandSet.QueryDeviceType(3))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteShortAddressFreesTheGearAndInputDeviceAddress()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(102, 1)
                   MainForm.T102_Button_DelShortAddr.PerformClick()
                   ' The relay no longer answers at address byte 3, the table entry for slot 1
                   ' holds -1, and the window is back on Home.
                   Assert.Equal(-1, CommandSet.QueryDeviceType(3))
                   Assert.Equal(-1, CommandSet.ChannelStates(1).ShortAddress)
                   Assert.Same(MainForm.App_TabPage_Home, MainForm.TabControlForm.SelectedTab)

                   ' Slot 2 is address byte 5, which is short address 2.
                   Open(103, 2)
                   MainForm.T103_Button_DelShortAddr.PerformClick()
                   ' The input device shows the same three effects: no reply, -1 in its table
                   ' entry, and the Home tab.
                   Assert.Equal(-1, CommandSet.DeviceQueryStatus(5))
                   Assert.Equal(-1, CommandSet.InputDeviceTable(2).ShortAddress)
                   Assert.Same(MainForm.App_TabPage_Home, MainForm.TabControlForm.SelectedTab)
               End Sub)
    End Sub

    <Fact>
    Public Sub GearGroupButtonsAddAndRemoveTheGear()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(102, 0)
                   MainForm.T102_Button_Group5.PerformClick()
                   MainForm.T102_Button_Group9.PerformClick()
                   MainForm.T102_Button_Group0.PerformClick()
                   ' 34 is binary 100010, groups 1 and 5, and 2 is group 9; the Group0 click took
                   ' the gear out of group 0, so the cached mask &H222 has bits 1, 5 and 9.
                   Assert.Equal({34, 2}, {CommandSet.QueryGroups0To7(1), CommandSet.QueryGroups8To15(1)})
                   Assert.Equal({Color.Gainsboro, Color.SkyBlue, Color.SkyBlue}, {MainForm.T102_Button_Group0.BackColor, MainForm.T102_Button_Group5.BackColor, MainForm.T102_Button_Group9.BackColor})
                   Assert.Equal(&H222, CommandSet.ChannelStates(0).GroupMask)
               End Sub)
    End Sub

    <Fact>
    Public Sub GroupButtonsStayOffWhenTheDeviceGivesNoReply()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(102, 0)
                   Dim mask = CommandSet.ChannelStates(0).GroupMask
                   CommandSet.SelectedAddress = 121 ' short address 60, which no gear holds
                   ' With no reply from short address 60, the button stays Gainsboro and the
                   ' cached mask of slot 0 is unchanged.
                   MainForm.T102_Button_Group5.PerformClick()
                   Assert.Equal(Color.Gainsboro, MainForm.T102_Button_Group5.BackColor)
                   Assert.Equal(mask, CommandSet.ChannelStates(0).GroupMask)

                   Open(103, 0)
                   Dim groups = CommandSet.InputDeviceTable(0).GroupMask
                   CommandSet.SelectedAddress = 121
                   ' The input device behaves the same way: no reply leaves group 20 off and its
                   ' cached mask untouched.
                   MainForm.T103_Button_Group20.PerformClick()
                   Assert.Equal(Color.Gainsboro, MainForm.T103_Button_Group20.BackColor)
                   Assert.Equal(groups, CommandSet.InputDeviceTable(0).GroupMask)
               End Sub)
    End Sub

    <Fact>
    Public Sub InputDeviceGroupButtonsAddAndRemoveTheDevice()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(103, 0)
                   MainForm.T103_Button_Group3.PerformClick()
                   MainForm.T103_Button_Group20.PerformClick()
                   MainForm.T103_Button_Group30.PerformClick()
                   ' The second Group3 click takes the device out again, which leaves groups 20
                   ' and 30.
                   MainForm.T103_Button_Group3.PerformClick()
                   ' Group 20 is bit 4 of the 16-23 byte, giving 16, and group 30 is bit 6 of the
                   ' 24-31 byte, giving 64; together they are bits 20 and 30 of the 32-bit mask,
                   ' &H40100000.
                   Assert.Equal({0, 16, 64}, {CommandSet.DeviceQueryGroups0To7(1), CommandSet.DeviceQueryGroups16To23(1), CommandSet.DeviceQueryGroups24To31(1)})
                   Assert.Equal({Color.Gainsboro, Color.SkyBlue, Color.SkyBlue}, {MainForm.T103_Button_Group3.BackColor, MainForm.T103_Button_Group20.BackColor, MainForm.T103_Button_Group30.BackColor})
                   Assert.Equal(&H40100000, CommandSet.InputDeviceTable(0).GroupMask)
               End Sub)
    End Sub
End Class
