Imports App.PirV1
Imports App.PirV2
Imports DaliCommissioning
Imports Device.Protocol
Imports RotaryPanel
Imports RotSwitchUi
Imports SwitchBUi
Imports SwitchUi
Imports TextResources

' Input-device pages (J42-J50). The product type, a hidden text, picks the page, so each test selects
' the device as a tree click does, reads it as the device view does and calls the page's own routines.
Public Class InputDeviceTests
    ''' <summary>
    ''' Slot n becomes the selected address 2n+1, the DALI form of short address n with the selector
    ''' bit set. For example, slot 3 gives 7 and slot 2 gives 5. The page is then opened through the
    ''' same call the device view uses.
    ''' </summary>
    Private Shared Sub Open(ByVal slot As Byte)
        CommandSet.CurrentSlot = slot : CommandSet.SelectedAddress = slot * 2 + 1 : CommandSet.SelectedNodeKind = 103
        CommissioningModule.ShowSelectedDeviceDetails(CommandSet.SelectedAddress, 1)
    End Sub

    ' A bank-3 byte of the selected device, read as the pages read it (after dropping any reply
    ' that came too late for the program, which would shift every later answer by one).
    Private Shared Function Bank3(ByVal offset As Byte) As Integer
        MainForm.AdapterPort.DiscardInBuffer()
        ' DTR1 takes the bank and DTR0 the offset, so the read that follows returns that one byte
        ' of bank 3.
        CommandSet.DeviceSetDtr1Dtr0(3, offset)
        Return CommandSet.DeviceReadMemoryLocation(CommandSet.SelectedAddress)
    End Function

    ' Gives the unaddressed push-button device (random address E8207A in the roster) short address 3.
    Private Shared Sub AddressButtons()
        ' The search bytes must be set while in the initialise state. Only then does the
        ' programmed short address go to the device whose random address matches all three bytes.
        ' Terminate ends that state.
        CommandSet.DeviceInitialise(&H7F)
        CommandSet.DeviceSearchAddrH(&HE8) : CommandSet.DeviceSearchAddrM(&H20) : CommandSet.DeviceSearchAddrL(&H7A)
        CommandSet.DeviceProgramShortAddress(3)
        CommandSet.DeviceTerminate()
    End Sub

    <Fact>
    Public Sub AppCtrlBoxDisablesAndEnablesTheApplicationController()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   Dim box = MainForm.T3x_CheckBox_AppCtrlEnable
                   box.Checked = True
                   ' After each raised Click the box has flipped. The status bit worth 8 follows
                   ' it: cleared when the box is unchecked, set when it is checked.
                   Ui.Raise(box, "Click")
                   Assert.False(box.Checked)
                   Assert.Equal(0, CommandSet.DeviceQueryStatus(1) And 8)
                   Ui.Raise(box, "Click")
                   Assert.True(box.Checked)
                   Assert.Equal(8, CommandSet.DeviceQueryStatus(1) And 8)
               End Sub)
    End Sub

    <Fact>
    Public Sub PowerCycBoxEnablesAndDisablesTheNotification()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   Dim box = MainForm.T3x_CheckBox_PowerCycEnable
                   box.Checked = False
                   Ui.Raise(box, "Click")
                   Assert.True(box.Checked)
                   ' After enabling, the query answers 255. After disabling, it yields -1.
                   Assert.Equal(255, CommandSet.DeviceQueryPowerCycleNotification(1))
                   Ui.Raise(box, "Click")
                   Assert.False(box.Checked)
                   Assert.Equal(-1, CommandSet.DeviceQueryPowerCycleNotification(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub PirV1PageShowsAndSavesTheSensorOptions()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   ' Both boxes are cleared first, so the checked states asserted below can only
                   ' come from the load.
                   MainForm.Pir_CheckBox_EnableSensor.Checked = False : MainForm.Pir_CheckBox_NeverOff.Checked = False
                   PirPageModule.LoadPirPage(1)
                   Assert.Same(MainForm.TabControlT103_Pir, MainForm.TabControlT103.SelectedTab)
                   Assert.True(MainForm.Pir_CheckBox_EnableSensor.Checked)
                   Assert.False(MainForm.Pir_CheckBox_PowerUpSync.Checked)
                   Assert.True(MainForm.Pir_CheckBox_NeverOff.Checked)
                   ' The destination box text comes from what the device stores, read during the
                   ' load.
                   Assert.Equal("Groupe 00=Veilleur: OFF", MainForm.Pir_ComboBox_DesAddr1.Text)
                   MainForm.Pir_CheckBox_EnableSensor.Checked = False
                   MainForm.Pir_CheckBox_PowerUpSync.Checked = True
               End Sub)
        ' The save stops at the fade time, whose text lacks the hidden marker (36644).
        Record.Exception(Sub() Ui.Run(AddressOf PirPageModule.SavePirConfig))
        ' Offset 3 reads 2 after sensor-enable is cleared and power-up sync is set. The write
        ' therefore happened before the point where the save stops.
        Ui.Run(Sub() Assert.Equal(2, Bank3(3)))
    End Sub

    <Fact>
    Public Sub PirV2PageShowsAndSavesTheSensorOptions()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   ' Both controls are blanked first, so the values asserted below must come from
                   ' the V2 load.
                   MainForm.Pir_CheckBox_StatusLed.Checked = False : MainForm.Pir_TextBox_LihtControl.Text = ""
                   ' The page is chosen by the model string from the text table, the way the
                   ' device view picks it.
                   PirPageModuleV2.LoadPirPageByModel(StringTable.GetString(40096), 1)
                   Assert.True(MainForm.Pir_CheckBox_StatusLed.Checked)
                   Assert.True(MainForm.Pir_CheckBox_NeverOff.Checked)
                   Assert.Equal("500", MainForm.Pir_TextBox_LihtControl.Text)
                   MainForm.Pir_CheckBox_StatusLed.Checked = False
               End Sub)
        ' Here the byte at offset 3 reads 1 once the status LED is unchecked.
        Record.Exception(Sub() Ui.Run(AddressOf PirPageModuleV2.SavePirConfigV2)) ' stops as in V1
        Ui.Run(Sub() Assert.Equal(1, Bank3(3)))
    End Sub

    <Fact>
    Public Sub RefreshLightLevelShowsTheSensorReading()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   PirPageModuleV2.LoadPirPageByModel(StringTable.GetString(37936), 1)
                   ' The Application tab is selected before the refresh, as a user would open it
                   ' before pressing the button.
                   MainForm.tabControlT103Pir.SelectedTab = MainForm.TabControlT103Pir_Application
                   ' The label is blanked first, so only the refresh can set the ending that is
                   ' checked below.
                   MainForm.Pir_Label_LightLevel.Text = ""
                   MainForm.Pir_Button_RefreshLightLevel.PerformClick()
                   ' EndsWith lets any label prefix through and checks only the reading 420.
                   Assert.EndsWith("420", MainForm.Pir_Label_LightLevel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SwitchPageShowsAndSavesTheDestinations()
        Bus.Fresh()
        Ui.Run(Sub()
                   ' The push-button device gets short address 3 before Open(3) selects address 7,
                   ' which otherwise no device would answer.
                   AddressButtons()
                   Open(3)
                   SwitchPageLoader.LoadSwitchTab(1)
                   Assert.Same(MainForm.TabControlT103_Switch, MainForm.TabControlT103.SelectedTab)
                   Assert.Equal("Groupe 01=Veilleur: OFF", MainForm.Switch_ComboBox_DesAddr2.Text)
                   ' Enter is raised before an index is chosen, as when a user focuses the box;
                   ' the index relies on the list the box holds after that. Index 5 is group 3,
                   ' stored in DALI group form 0x80 + 2×3 + 1 = &H87.
                   Ui.Raise(MainForm.Switch_ComboBox_DesAddr1, "Enter")
                   MainForm.Switch_ComboBox_DesAddr1.SelectedIndex = 5 ' group 3
                   SwitchPageLoader.SaveSwitchSettings()
                   Assert.Equal(&H87, Bank3(&H24))
                   ' After the save, offset &H26 must read 1.
                   Assert.Equal(&H1, Bank3(&H26))
               End Sub)
    End Sub

    <Fact>
    Public Sub SwitchBPageShowsThePowerCycleStateAndSavesTheToggles()
        Bus.Fresh()
        Ui.Run(Sub()
                   AddressButtons()
                   ' The argument 7 is the address form of short address 3. It is set before the
                   ' page loads, so the load must reflect it in the power-cycle box.
                   CommandSet.DeviceEnablePowerCycleNotification(7) ' power-cycle notification on
                   Open(3)
                   ' The load stops at the channel count, read after a hidden separator (38010).
                   SwitchBPageLoader.LoadSwitchBPage(StringTable.GetString(38148), 1)
                   Assert.Same(MainForm.TabControlT103_SwitchB, MainForm.TabControlT103.SelectedTab)
                   Assert.True(MainForm.Switch_B_CheckBox_PowerCycEnable.Checked)
                   ' A WinForms control reports Visible only while all its parents are shown, so
                   ' the Application tab is selected before the panel is checked.
                   MainForm.TabControlT103SwitchB.SelectedTab = MainForm.TabControlT103SwitchB_Application
                   Assert.True(MainForm.Switch_B_Panel_ToggleAB.Visible)
                   MainForm.Switch_B_CheckBox_ToggleAB.Checked = True
                   MainForm.Switch_B_CheckBox_ToggleCD.Checked = True
                   ' The save writes the channel named by the selected source index, here the
                   ' first one.
                   CommandSet.SelectedSourceIndex = 0
                   SwitchBPageLoader.SaveSwitchBSettings()
                   ' With both toggles checked, the byte at offset 4 reads 3.
                   Assert.Equal(3, Bank3(4))
               End Sub)
    End Sub

    <Fact>
    Public Sub SwitchPageShowsAStoredLongColourCommand()
        Bus.Fresh()
        Ui.Run(Sub()
                   AddressButtons()
                   Open(3)
                   ' Writing to memory must be enabled before the block save, or the device will
                   ' not accept the stored command.
                   CommandSet.DeviceEnableWriteMemory(CommandSet.SelectedAddress)
                   ' Push-button pages use the compact block layout, while the B variant and the
                   ' rotary switch use the wide one.
                   CommissioningModule.SaveCompactBlockThree(CommandSet.SelectedAddress, 3, 1, &HA) ' long press: colour mode
                   SwitchPageLoader.LoadSwitchTab(1)
                   ' The long-press box then lists exactly one entry, the colour command text.
                   Assert.Equal({StringTable.GetString(36282)}, MainForm.Switch_ComboBox_CommLong1.Items.Cast(Of String)())
               End Sub)
    End Sub

    <Fact>
    Public Sub SwitchBPageShowsAStoredLongColourCommand()
        Bus.Fresh()
        Ui.Run(Sub()
                   AddressButtons()
                   Open(3)
                   CommandSet.DeviceEnableWriteMemory(CommandSet.SelectedAddress)
                   CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, 3, 1, &HA)
                   ' The channel is read into state first. The refresh that follows fills the
                   ' boxes from that state, so the order matters.
                   SwitchBPageLoader.ReadSwitchBChannel(CommandSet.SelectedAddress, 3, 0, 1)
                   SwitchBPageLoader.RefreshSwitchBComboBoxes(3, 0)
                   Assert.Equal({StringTable.GetString(36282)}, MainForm.Switch_B_ComboBox_CommLong1.Items.Cast(Of String)())
               End Sub)
    End Sub

    <Fact>
    Public Sub SwitchBSaveThatFailsIsLogged()
        Bus.Fresh()
        Ui.Run(Sub()
                   AddressButtons()
                   Open(3)
                   SwitchBPageLoader.LoadSwitchBPage(StringTable.GetString(38148), 1)
                   ' The debug log is emptied, so the match below can only come from this save.
                   Global.My.MyProject.Forms.DebugForm.RichTextBoxDebug2.Text = ""
                   ' "Groupe x" carries no group number, so the save fails and must log the
                   ' text-table message checked below.
                   MainForm.Switch_B_ComboBox_DesAddr1.Text = "Groupe x"
                   SwitchBPageLoader.SaveSwitchBSettings()
                   Assert.Contains(StringTable.GetString(38112), Global.My.MyProject.Forms.DebugForm.RichTextBoxDebug2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RotSwitchPageShowsTheAppCtrlStateAndSavesTheModes()
        Bus.Fresh()
        Ui.Run(Sub()
                   ' Open(2) selects address 5, the rotary-switch device in slot 2.
                   Open(2)
                   ' The load stops at the source count, read after a hidden separator (38010).
                   RotSwitchPanel.LoadRotSwitch(1)
                   Assert.Same(MainForm.TabControlT103_RotSwitch, MainForm.TabControlT103.SelectedTab)
                   Assert.True(MainForm.RotSwitch_CheckBox_AppCtrlEnable.Checked)
                   MainForm.RotSwitch_Radio_PressLuxTc.Checked = False
                   MainForm.RotSwitch_CheckBox_SyncDimSpeed.Checked = True
                   MainForm.RotSwitch_CheckBox_SyncLevelTc.Checked = True
                   RotSwitchPanel.SaveToDevice()
                   ' After the radio is cleared and both sync boxes are set, offset 3 reads 6.
                   Assert.Equal(6, Bank3(3))
               End Sub)
    End Sub

    <Fact>
    Public Sub RotSwitchPageSavesTheExtraSourceDestinations()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(2)
                   RotSwitchPanel.LoadRotSwitch(1)
                   CommandSet.SelectedSourceIndex = 2 ' the first extra source's tab
                   Dim boxes = {MainForm.RotSwitch_ComboBox_DesAddr5, MainForm.RotSwitch_ComboBox_DesAddr6,
                                MainForm.RotSwitch_ComboBox_DesAddr7, MainForm.RotSwitch_ComboBox_DesAddr8}
                   For n = 0 To 3
                       Ui.Raise(boxes(n), "Enter")
                       ' Index n+4 is group n+2, so groups 2 to 5 become &H85, &H87, &H89 and &H8B
                       ' at offsets &H2C to &H2F.
                       boxes(n).SelectedIndex = n + 4 ' groups 2 to 5
                   Next
                   RotSwitchPanel.SaveToDevice()
                   Assert.Equal({&H85, &H87, &H89, &H8B}, {Bank3(&H2C), Bank3(&H2D), Bank3(&H2E), Bank3(&H2F)})
               End Sub)
    End Sub

    <Fact>
    Public Sub RotSwitchPageShowsAStoredLongColourCommand()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(2)
                   CommandSet.DeviceEnableWriteMemory(CommandSet.SelectedAddress)
                   CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, 2, 9, &HA) ' source 2, long press
                   ' As with the B variant, the source is read into state and then the fields are
                   ' refreshed from it, both for source 2.
                   RotSwitchPanel.ReadSourceSettings(CommandSet.SelectedAddress, 2, 2, 1)
                   RotSwitchPanel.RefreshFields(2, 2)
                   Assert.Equal({StringTable.GetString(36282)}, MainForm.RotSwitch_ComboBox_CommLong1.Items.Cast(Of String)())
               End Sub)
    End Sub

    <Fact>
    Public Sub RotSwitchSecondShortBoxListsTheKindChosenOnItsPage()
        ' Only the UI is started, since no bus traffic is checked.
        Ui.Start()
        Ui.Run(Sub()
                   ' The push-button page's first short box is emptied. The second rotary box must
                   ' therefore take its kind from the choice made on its own page.
                   MainForm.Switch_ComboBox_CommShort1.Text = ""
                   Ui.Raise(MainForm.RotSwitch_ComboBox_CommShort1, "Enter")
                   MainForm.RotSwitch_ComboBox_CommShort1.SelectedIndex = 27
                   Ui.Raise(MainForm.RotSwitch_ComboBox_CommShort2, "Enter")
                   ' Index 27 in the first box leads to a list of 255 entries in the second.
                   Assert.Equal(255, MainForm.RotSwitch_ComboBox_CommShort2.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub RotaryPageShowsAndSavesTheSettings()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(2)
                   RotaryPanelView.LoadRotaryPage(1)
                   Assert.Same(MainForm.TabControlT103_Rot, MainForm.TabControlT103.SelectedTab)
                   ' The load must set the press radio and read the coolest colour temperature,
                   ' whose text contains 6500.
                   Assert.True(MainForm.Rot_Radio_PressLuxTc.Checked)
                   Assert.Equal("Groupe 00=Veilleur: OFF", MainForm.Rot_ComboBox_DesAddr1.Text)
                   Assert.Contains("6500", MainForm.Rot_ComboBox_Coolest.Text)
                   MainForm.Rot_CheckBox_SyncLevelTc.Checked = True
                   Ui.Raise(MainForm.Rot_ComboBox_DesAddr2, "Enter")
                   MainForm.Rot_ComboBox_DesAddr2.SelectedIndex = 4 ' group 2
                   RotaryPanelView.SaveRotarySettings()
                   ' After the save, offset 3 reads 5. Offsets &H24 and &H25 hold group 0 (&H81)
                   ' and group 2 (0x80 + 2×2 + 1 = &H85).
                   Assert.Equal(5, Bank3(3))
                   Assert.Equal(&H81, Bank3(&H24))
                   Assert.Equal(&H85, Bank3(&H25))
               End Sub)
    End Sub
End Class
