Imports App.Panels
Imports Dali
Imports Device.Protocol

' The control-gear page (J28-J41), opened as a tree click opens it.
Public Class GearPageTests
    Private Shared Sub Open(ByVal slot As Byte)
        ' Only this slot's snapshot is cleared, so the page reads this gear again while other
        ' slots keep theirs.
        DaliOperations.ResetSnapshots(slot)
        CommandSet.CurrentSlot = slot : CommandSet.SelectedAddress = slot * 2 + 1 : CommandSet.SelectedNodeKind = 102
        DaliOperations.RefreshDeviceView(CommandSet.SelectedAddress, 0)
    End Sub

    ' "Address, new" after a scan of the two addressed gear: the colour gear gets 2, the emergency gear 3.
    Private Shared Sub AddressNewGear()
        ' The map is cleared for every slot, then the LED gear (address byte 1) and the relay (3)
        ' are read into slots 0 and 1 before commissioning; 2 is the count that commissioning
        ' returns.
        DaliOperations.ResetDeviceMap(255)
        DaliOperations.ReadDeviceDetails(1, 0, 0)
        DaliOperations.ReadDeviceDetails(3, 1, 0)
        Assert.Equal(2, DaliOperations.CommissionDevices(255))
    End Sub

    Private Shared Function Level(ByVal slot As Byte) As Integer
        ' Slot 2 reads address byte 5 and slot 3 reads byte 7, the bytes that the colour and
        ' emergency queries below use.
        Return CommandSet.QueryActualLevel(slot * 2 + 1)
    End Function

    Private Shared Sub ShowTab(ByVal page As TabPage)
        ' Tabs are shown before their controls are used, since PerformClick raises Click only for
        ' a button that can be selected.
        MainForm.TabControlT102A.SelectedTab = page
    End Sub

    <Fact>
    Public Sub LevelButtonsDriveTheLedGear()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   Dim f = MainForm
                   f.T207_Button_Off.PerformClick()
                   Assert.Equal(0, Level(0))
                   ' The label shows the level on the logarithmic curve, so level 0 gives 0.00.
                   Assert.Equal("0.00", f.T207_Label_Level.Text)
                   f.T207_Button_Min.PerformClick()
                   Assert.Equal(85, Level(0))
                   ' Min also moves the track bar to 85.
                   Assert.Equal(85, f.T207_TrackBar_Level.Value)
                   f.T207_Button_Max.PerformClick()
                   Assert.Equal(254, Level(0))
                   f.T207_TrackBar_Level.Value = 128
                   ' Setting Value from code does not raise Scroll, so it is raised here to update
                   ' the label: 128 on the logarithmic curve is 3.21.
                   Ui.Raise(f.T207_TrackBar_Level, "Scroll")
                   Assert.Equal("3.21", f.T207_Label_Level.Text)
                   ' Send takes the track bar's value, 128.
                   f.T207_Button_Send.PerformClick()
                   Assert.Equal(128, Level(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub SceneButtonStopsAtTheHiddenMarker()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   ' RecallSceneFromButton cuts the button text "1" at GetString(36644), which it does not hold.
                   Assert.Throws(Of ArgumentOutOfRangeException)(Sub() MainForm.T207_Button_Scene1.PerformClick())
                   ' The gear keeps its starting 254, and no frame with this prefix went out, so
                   ' the exception came before anything was sent.
                   Assert.Equal(254, Level(0))
               End Sub)
        Assert.DoesNotContain("c1 16b 01 11", Bus.Frames())
    End Sub

    <Fact>
    Public Sub LinearCurveIsStoredAndShown()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   ' The curve panel is shown, and the logarithmic curve is the one the gear
                   ' reports.
                   Assert.True(MainForm.T102_Panel_Log_Linear.Visible)
                   Assert.True(MainForm.T207_RadioButton_Log.Checked)
                   MainForm.T207_RadioButton_Linear.PerformClick()
                   ' After the switch, 85 is shown on the linear curve: 85 / 254 = 33.46%.
                   Assert.Equal("H:85 = 33.46%", MainForm.T207_ComboBox_MinLevel.Text)
                   ' Each type-specific query in these tests comes right after its own
                   ' EnableDeviceType, here type 6; the reply 1 matches the linear curve code that
                   ' BuildDescription uses.
                   CommandSet.EnableDeviceType(6)
                   Assert.Equal(1, CommandSet.LedQueryDimmingCurve(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub LevelSettingsAreShownWhenTheCurveQueryGetsNoAnswer()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   ' The relay gives no answer to the type 6 curve query.
                   CommandSet.CurrentSlot = 1 : CommandSet.SelectedAddress = 3
                   DaliOperations.LoadLevelSettings(1, 6)
                   ' The levels are still filled in, with the relay's min level shown as 254,
                   ' while neither curve button is checked.
                   Assert.Equal("H:254 = 100.00%", MainForm.T207_ComboBox_MinLevel.Text)
                   Assert.False(MainForm.T207_RadioButton_Log.Checked Or MainForm.T207_RadioButton_Linear.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub LevelSettingsAreShownAndSaveStopsAtTheHiddenMarker()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   Dim f = MainForm
                   ' On the logarithmic curve 254 is 100.00%, 85 is 10^(84 / 84.33 - 1) = 0.99%,
                   ' and scene 1's 170 is 10^(169 / 84.33 - 1) = 10.09%.
                   Assert.Equal("H:254 = 100.00%", f.T207_ComboBox_Maxlevel.Text)
                   Assert.Equal("H:85 = 0.99%", f.T207_ComboBox_MinLevel.Text)
                   Assert.Equal("H:170 = 10.09%", MainFormHelper.Tab207Combos(1).Text)
                   Ui.Raise(f.T207_ComboBox_Maxlevel, "Enter")
                   ' The list index equals the level, so after Enter the index is 254, and index
                   ' 200 chooses level 200.
                   Assert.Equal(254, f.T207_ComboBox_Maxlevel.SelectedIndex)
                   f.T207_ComboBox_Maxlevel.SelectedIndex = 200
                   ' WriteLevelSettings cuts each level text at GetString(36644), which none holds.
                   Assert.Throws(Of ArgumentOutOfRangeException)(Sub() f.App_Button_TitleSave.PerformClick())
                   MainFormHelper.HideWaitCircle()
                   ' The gear keeps 254, so the exception stopped Save before any level was
                   ' written.
                   Assert.Equal(254, CommandSet.QueryMaxLevel(1))
               End Sub)
        ' No frame with this prefix reached address byte 01.
        Assert.DoesNotContain("c2 16b 01 2A", Bus.Frames())
    End Sub

    <Fact>
    Public Sub ColourGearTakesLevelAndColourTemperature()
        Bus.Fresh()
        Ui.Run(Sub()
                   AddressNewGear()
                   Open(2)
                   Dim f = MainForm
                   ' Commissioning put the colour gear at slot 2, and the page reads its device
                   ' type, 8.
                   Assert.Equal("8", f.T102_Label_DeviceType.Text)
                   f.T209_Button_Off.PerformClick()
                   Assert.Equal(0, Level(2))
                   f.T209_Button_Min.PerformClick()
                   Assert.Equal(85, Level(2))
                   f.T209_Button_Max.PerformClick()
                   Assert.Equal(254, Level(2))
                   f.T209_TrackBar_Level.Value = 200 : f.T209_TrackBar_Tc.Value = 3000
                   ' Only the Tc bar's Scroll is raised, to update its label; Send still applies
                   ' both bars, as the level 200 and the colour value below show.
                   Ui.Raise(f.T209_TrackBar_Tc, "Scroll")
                   Assert.Equal("3000", f.T209_Label_Tc.Text)
                   f.T209_Button_Send.PerformClick()
                   Assert.Equal(200, Level(2))
                   ' DTR0 = 2 selects the value the colour query reports; the query answers the
                   ' high byte of 333 mirek and leaves the low byte in DTR0: 333 = 1 * 256 + 77.
                   CommandSet.SetDtr0(2) : CommandSet.EnableDeviceType(8)
                   Assert.Equal(1, CommandSet.ColourQueryColourValue(5))
                   Assert.Equal(77, CommandSet.QueryContentDtr0(5))   ' 10^6 / 3000 K = 333 mirek
               End Sub)
    End Sub

    <Fact>
    Public Sub ColourSettingsAreShownAndSaveStopsAtTheHiddenMarker()
        Bus.Fresh()
        Ui.Run(Sub()
                   AddressNewGear()
                   Open(2)
                   Dim f = MainForm
                   ' Mirek values are shown as 10^6 / n: 10^6 / 153 = 6535.95 and 10^6 / 370 =
                   ' 2702.70.
                   Assert.Equal("H:153 = 6535.95Hz", f.T209_ComboBox_Coolest.Text)
                   Assert.Equal("H:370 = 2702.70Hz", f.T209_ComboBox_Warmest.Text)
                   Assert.Equal("H:85 = 0.99%", f.T209_ComboBox_MinLevel.Text)
                   Assert.Equal(4000, f.T209_TrackBar_Tc.Value)
                   ' WriteDimmingSettings cuts the level texts at GetString(36644) as well.
                   Assert.Throws(Of ArgumentOutOfRangeException)(Sub() f.App_Button_TitleSave.PerformClick())
                   MainFormHelper.HideWaitCircle()
               End Sub)
        ' No frame with this prefix went to address byte 05, the colour gear.
        Assert.DoesNotContain("c2 16b 05 2A", Bus.Frames())
    End Sub

    <Fact>
    Public Sub EmergencyButtonsSendTheirCommands()
        Bus.Fresh()
        Ui.Run(Sub()
                   AddressNewGear()
                   Open(3)
                   Dim f = MainForm
                   ' The emergency tab is shown first so its buttons can be clicked.
                   ShowTab(f.TabControlT102A_EM)
                   For Each b In {f.T202_Button_FunctionStart, f.T202_Button_FunctionStop, f.T202_Button_DurationStart, f.T202_Button_DurationStop,
                                  f.T202_Button_GotoInhibitMode, f.T202_Button_GotoRestMode, f.T202_Button_TerminateInhibitRestMode,
                                  f.T202_Button_Identify}
                       b.PerformClick()
                   Next
                   ShowTab(f.TabControlT102A_Status)
                   ' The status tab is shown before this click, for the same reason.
                   f.T202_Button_ResetLampBurningHours.PerformClick()
                   CommandSet.EnableDeviceType(1)
                   ' &H41 keeps bits 6 and 0 of the status, so &H40 means bit 6 is set and bit 0
                   ' is clear.
                   Assert.Equal(&H40, CommandSet.EmergencyQueryEmergencyStatus(7) And &H41)   ' identifying, not inhibited
                   ' The type is enabled again because each of these queries comes after its own
                   ' EnableDeviceType.
                   CommandSet.EnableDeviceType(1)
                   Assert.Equal(0, CommandSet.EmergencyQueryLampEmergencyTime(7))               ' lamp emergency time reset
               End Sub)
        ' Nine bytes match the nine clicks in click order: the two stop buttons both give E5, and
        ' the reset on the status tab gives the last one, E8.
        Stubs.WaitFor(Function() Bus.Sent("c2 16b 07 ") = "E3 E5 E4 E5 E1 E0 E2 F0 E8")
    End Sub

    <Fact>
    Public Sub EmergencyTimersAreReadAndSaved()
        Bus.Fresh()
        Ui.Run(Sub()
                   AddressNewGear()
                   Open(3)
                   Dim f = MainForm
                   ShowTab(f.TabControlT102A_EM)
                   ' The four timers and the hours to the next function test are filled in when
                   ' the page opens.
                   Assert.Equal({"4", "7", "52", "7", "77"}, {f.T202_TextBox_ProlongTime.Text, f.T202_TextBox_FunctionInterval.Text,
                                f.T202_TextBox_DurationInterval.Text, f.T202_TextBox_TestDelayTime.Text, f.T202_Label_FunctionNextTestHours.Text})
                   f.T202_TextBox_ProlongTime.Text = "9" : f.T202_TextBox_FunctionInterval.Text = "14"
                   f.T202_TextBox_DurationInterval.Text = "26" : f.T202_TextBox_TestDelayTime.Text = "3"
                   f.App_Button_TitleSave.PerformClick()
                   ' Each timing is read by putting its selector in DTR0 and enabling device type
                   ' 1 before the query; selectors 7, 4, 5 and 6 give back the prolong time,
                   ' function interval, duration interval and test delay saved above.
                   Dim timing = Function(selector As Byte)
                                    CommandSet.SetDtr0(selector) : CommandSet.EnableDeviceType(1)
                                    Return CommandSet.EmergencyQueryTestTiming(7)
                                End Function
                   Assert.Equal({9, 14, 26, 3}, {timing(7), timing(4), timing(5), timing(6)})
               End Sub)
    End Sub

    <Fact>
    Public Sub RelayThresholdsAreReadAndSaved()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(1)
                   Dim f = MainForm
                   ' The relay holds no 2xx memory banks, so their tabs are gone.
                   Assert.DoesNotContain(f.TabControlT102A.TabPages.Cast(Of TabPage)(), Function(p) p.Name.StartsWith("TabControlT102A_B"))
                   ShowTab(f.TabControlT102A_Relais)
                   ' As read from the relay, the switch-on threshold is enabled at level 1 and the
                   ' switch-off threshold is not enabled.
                   Assert.True(f.T208_CheckBox_DimUpSwitchOn.Checked)
                   Assert.Equal(1, f.T208_TrackBar_Level_1.Value)
                   Assert.False(f.T208_CheckBox_DimUpSwitchOff.Checked)
                   ' An unchecked threshold is stored as 255, and a checked one stores its bar's
                   ' level, here 200.
                   f.T208_CheckBox_DimUpSwitchOn.Checked = False
                   f.T208_CheckBox_DimUpSwitchOff.Checked = True : f.T208_TrackBar_Level_3.Value = 200
                   f.App_Button_TitleSave.PerformClick()
                   CommandSet.EnableDeviceType(7)
                   Assert.Equal(255, CommandSet.SwitchingQueryUpSwitchOnThreshold(3))
                   CommandSet.EnableDeviceType(7)
                   Assert.Equal(200, CommandSet.SwitchingQueryUpSwitchOffThreshold(3))
               End Sub)
    End Sub

    <Fact>
    Public Sub StatusTabShowsTheGearStatusBits()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   Dim f = MainForm
                   ShowTab(f.TabControlT102A_Status)
                   ' On the LED gear b2 is set and b0 is clear, so their texts serve as the set
                   ' and clear forms for the other bits.
                   Dim bitSet = f.Label_Status102_Gear_b2.Text, bitClear = f.Label_Status102_Gear_b0.Text
                   Assert.NotEqual(bitSet, bitClear)                       ' lamp on, no gear failure
                   Assert.Equal(bitSet, f.Label_Status102_Gear_b7.Text)    ' power cycle seen
                   Assert.Equal(bitClear, f.Label_Status102_Gear_b6.Text)  ' has a short address
                   ' The lamp is switched off on the gear directly; Read then shows b2 clear.
                   CommandSet.DirectArcPower(1, 0)
                   f.App_Button_TitleRead.PerformClick()
                   Assert.Equal(bitClear, f.Label_Status102_Gear_b2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PowerSupplyBankIsReadAndItsEnableBitSaved()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   Dim f = MainForm
                   ShowTab(f.TabControlT102A_B250)
                   ' The B250 tab shows the two currents the gear reports, and the enable box
                   ' starts unchecked.
                   Assert.Equal("60", f.Label_B250_Guaranteed_output_current.Text)
                   Assert.Equal("64", f.Label_B250_Maximum_output_current.Text)
                   Assert.False(f.CheckBox_B250_EnablePS.Checked)
                   f.CheckBox_B250_EnablePS.Checked = True
                   f.App_Button_TitleSave.PerformClick()
                   Assert.True(f.CheckBox_B250_EnablePS.Checked)
                   ' Byte 6 of bank 201 is read back through DTR1 and DTR0, and it holds 1 after
                   ' Save.
                   CommandSet.SetDtr1(201) : CommandSet.SetDtr0(6)
                   Assert.Equal(1, CommandSet.ReadMemoryLocation(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub LuminaireBankIsShown()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   Dim f = MainForm
                   ShowTab(f.TabControlT102A_B251)
                   ' The B251 labels show the luminaire data from the gear: numbers as decimals
                   ' and the identification as text.
                   Assert.Equal({"4012345300178", "4000", "83", "4200", "Linear pendant 1500 mm"},
                                {f.Label_B251_Luminaire_gtin.Text, f.Label_B251_CCT.Text, f.Label_B251_CRI.Text,
                                 f.Label_B251_Nominal_light_output.Text, f.Label_B251_Luminaire_identification.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub MeasurementBankIsShown()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   Dim f = MainForm
                   ShowTab(f.TabControlT102A_B252)
                   ' The B252 values are shown as plain integers.
                   Assert.Equal({"34", "184237", "36", "31"}, {f.Label_B252_Active_Power.Text, f.Label_B252_Active_Energy.Text,
                                f.Label_B252_Apparent_Power.Text, f.Label_B252_Active_Power_Load_side.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub OperatingBankIsShown()
        Bus.Fresh()
        Ui.Run(Sub()
                   Open(0)
                   Dim f = MainForm
                   ShowTab(f.TabControlT102A_B253)
                   ' Each B253 label is checked against the value the gear holds; the supply
                   ' voltage is the one shown with a decimal.
                   Assert.Equal({"5200", "1432", "230.1", "50", "96"}, {f.Label_B253_Operating_time.Text, f.Label_B253_Start_counter.Text,
                                f.Label_B253_Supply_voltage.Text, f.Label_B253_Supply_voltage_frequency.Text, f.Label_B253_Powerfactor.Text})
               End Sub)
    End Sub
End Class
