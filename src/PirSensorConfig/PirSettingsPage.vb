' Shows and edits the settings of the PIR input device chosen in CommandSet. Values move between
' device blocks, the CommandSet.InputDeviceTable entry at CurrentSlot and the controls of
' My.Forms.MainForm. ApplyPirFeatures opens the page: it sets which controls exist from a feature
' string, issues reads through CommissioningModule, then fills the controls through
' PopulatePirControls and PopulatePirInputControls. The two Save methods run the other way: they
' turn control text and checkboxes back into bytes, write them with CommissioningModule.Save* and
' CommandSet commands, then reload and repopulate. All methods share CommandSet.SelectedAddress,
' CurrentSlot and SelectedSourceIndex, and they step WaitCircle_ProgressBar through 10 to 50 for
' the main settings and 60 to 100 for the inputs.
Namespace PirSensorConfig
Module PirSettingsPage
    ''' <summary>
    ''' Entry point for the page. features is searched for three marker strings that decide which
    ''' optional controls exist. readMode is passed to ReadDeviceFlags and, through the two block
    ''' loaders, to IsRefreshNeeded.
    ''' </summary>
    Public Sub ApplyPirFeatures(ByVal features As String, ByVal readMode As Byte)
        Dim index As Integer
        My.Forms.MainForm.TabControlT103.SelectedTab = My.Forms.MainForm.TabControlT103_Pir

        ' Each feature test is a plain substring search with String.Contains, so a marker that
        ' occurs inside a longer token of features also counts as present.
        If features.Contains(StringTable.GetString(39102)) Then
            My.Forms.MainForm.A103_GroupBox_Pir_App_Light.Visible = True
        Else
            My.Forms.MainForm.A103_GroupBox_Pir_App_Light.Visible = False
        End If

        ' Hiding the sensitivity combo also controls saving, because SavePirSettings only writes
        ' sensitivity while this combo is Visible.
        If features.Contains(StringTable.GetString(39128)) Then
            My.Forms.MainForm.A103_Label_Pir_App_Sensitivity.Visible = True
            My.Forms.MainForm.Pir_ComboBox_Sensitivity.Visible = True
        Else
            My.Forms.MainForm.A103_Label_Pir_App_Sensitivity.Visible = False
            My.Forms.MainForm.Pir_ComboBox_Sensitivity.Visible = False
        End If

        ' The inputs tab is added only when it is not already in the collection, so repeated calls
        ' leave a single copy. Without this marker the tab is removed, and the input block is
        ' neither loaded nor populated further down.
        If features.Contains(StringTable.GetString(39154)) Then
            If My.Forms.MainForm.TabControlT103Pir.TabPages.Contains(My.Forms.MainForm.TabControlT103Pir_Inputs) = False Then
                My.Forms.MainForm.TabControlT103Pir.TabPages.Add(My.Forms.MainForm.TabControlT103Pir_Inputs)
            End If
        Else
            My.Forms.MainForm.TabControlT103Pir.TabPages.Remove(My.Forms.MainForm.TabControlT103Pir_Inputs)
        End If

        ' A negative StatusBits is treated as unknown and leaves the box unchecked. Bit 3 (value 8)
        ' controls it.
        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits >= 0 Then
            If (CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits And &H8) <> 0 Then
                My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Checked = True
            Else
                My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Checked = False
            End If
        Else
            My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Checked = False
        End If

        ' DeviceQueryPowerCycleNotification(SelectedAddress) is copied into PowerCycleFlag for this device, and 255 means power-cycle behaviour is
        ' enabled.
        CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = CommandSet.DeviceQueryPowerCycleNotification(CommandSet.SelectedAddress)
        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = 255 Then
            My.Forms.MainForm.Pir_CheckBox_PowerCycEnable.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_PowerCycEnable.Checked = False
        End If

        ' ReadDeviceFlags is called once per instance, for indices 0 to InstanceCount - 1, all
        ' with the same readMode. For example, an InstanceCount of 3 reads instances 0, 1 and 2.
        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).InstanceCount > 0 Then
            For index = 0 To CommandSet.InputDeviceTable(CommandSet.CurrentSlot).InstanceCount - 1
                CommissioningModule.ReadDeviceFlags(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(index), readMode)
            Next
        End If
        ' Group 0 is passed here, while SavePirSettings passes SelectedSourceIndex. Both stay equal only while SelectedSourceIndex
        ' is 0.
        WritePirConfigBlocks(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 0, readMode)
        ' The input block is loaded and shown only under the same marker that keeps the inputs
        ' tab, so its controls are never filled while the tab is absent.
        If features.Contains(StringTable.GetString(39154)) Then
            WritePirInputBlock(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 0, readMode)
        End If

        ' The page always loads group 0. SelectedSourceIndex holds the group that SavePirSettings writes back.
        CommandSet.SelectedSourceIndex = 0
        PopulatePirControls(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
        If features.Contains(StringTable.GetString(39154)) Then
            PopulatePirInputControls(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
        End If
    End Sub

    ''' <summary>
    ''' Callers pass SelectedAddress as channel and CurrentSlot as device. group selects four
    ''' consecutive entries in the second to fourth blocks: group 0 gives entries 0 to 3 and group 1
    ''' gives entries 4 to 7. The progress bar rises in steps of 10 and ends at 50, so
    ''' WritePirInputBlock can continue from 60.
    ''' </summary>
    Public Sub WritePirConfigBlocks(ByVal channel As Byte, ByVal device As Byte, ByVal group As Byte, ByVal readMode As Byte)
        ' Nothing is done when IsRefreshNeeded returns 0, and the progress bar then stays unchanged.
        If CommissioningModule.IsRefreshNeeded(device, readMode) <> 0 Then
            CommissioningModule.LoadStatusRegister(channel, device)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10
            ' These indices match the BlockOneValues entries shown on the form: 0 to 4 and 8. Index 7 is not
            ' displayed.
            CommissioningModule.LoadWideBlockOne(channel, device, 0)
            CommissioningModule.LoadWideBlockOne(channel, device, 1)
            CommissioningModule.LoadWideBlockOne(channel, device, 2)
            CommissioningModule.LoadWideBlockOne(channel, device, 3)
            CommissioningModule.LoadWideBlockOne(channel, device, 4)
            CommissioningModule.LoadWideBlockOne(channel, device, 7)
            CommissioningModule.LoadWideBlockOne(channel, device, 8)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 20
            ' With group 1 these four calls use indices 4, 5, 6 and 7. PopulatePirControls reads
            ' the same indices from BlockTwoValues for the destination combos. CByte keeps group *
            ' 4 + 3 within a byte only up to group 63.
            CommissioningModule.LoadWideBlockTwo(channel, device, CByte(group * 4 + 0))
            CommissioningModule.LoadWideBlockTwo(channel, device, CByte(group * 4 + 1))
            CommissioningModule.LoadWideBlockTwo(channel, device, CByte(group * 4 + 2))
            CommissioningModule.LoadWideBlockTwo(channel, device, CByte(group * 4 + 3))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 30
            ' Only three slots are handled here and by LoadWideBlockFour, while LoadWideBlockTwo handles all four.
            CommissioningModule.LoadWideBlockThree(channel, device, CByte(group * 4 + 0))
            CommissioningModule.LoadWideBlockThree(channel, device, CByte(group * 4 + 1))
            CommissioningModule.LoadWideBlockThree(channel, device, CByte(group * 4 + 2))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 40
            CommissioningModule.LoadWideBlockFour(channel, device, CByte(group * 4 + 0))
            CommissioningModule.LoadWideBlockFour(channel, device, CByte(group * 4 + 1))
            CommissioningModule.LoadWideBlockFour(channel, device, CByte(group * 4 + 2))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 50
        End If
    End Sub

    ''' <summary>
    ''' Fills the main PIR controls from CommandSet.InputDeviceTable(device) and
    ''' CommandSet.ChannelFilterTable(device), and queries the light level at the end. Each combo is
    ''' cleared and given at most one item, the stored value. SavePirSettings then reads any user
    ''' edit back from the combo's Text.
    ''' </summary>
    Public Sub PopulatePirControls(ByVal device As Byte, ByVal group As Byte)
        Dim combo As ComboBox, secondsCombo As ComboBox, slot As Byte, value As Integer, remainder As Integer
        For slot = 0 To 3
            If slot = 0 Then
                combo = My.Forms.MainForm.Pir_ComboBox_DesAddr1
            ElseIf slot = 1 Then
                combo = My.Forms.MainForm.Pir_ComboBox_DesAddr2
            ElseIf slot = 2 Then
                combo = My.Forms.MainForm.Pir_ComboBox_DesAddr3
            Else
                combo = My.Forms.MainForm.Pir_ComboBox_DesAddr4
            End If
            ' The index group * 4 + slot pairs each of the four combos with one BlockTwoValues
            ' entry. For example, group 0 and slot 2 read index 2, and group 1 and slot 2 read
            ' index 6. SavePirSettings writes the same indices using SelectedSourceIndex.
            value = CommandSet.InputDeviceTable(device).BlockTwoValues(group * 4 + slot)
            combo.Items.Clear()
            ' Code 102 must match the one passed to ParseCodeByte when saving, or the address will not
            ' round-trip. Each combo holds only the stored value.
            combo.Items.Add(MainFormHelper.DescribeValue(102, value))
            combo.SelectedIndex = 0
        Next

        ' Bits 0, 1 and 3 of OptionFlags map to the three checkboxes and are rebuilt as 1, 2 and 8 on save.
        If (CommandSet.InputDeviceTable(device).OptionFlags And 1) <> 0 Then
            My.Forms.MainForm.Pir_CheckBox_EnableSensor.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_EnableSensor.Checked = False
        End If

        If (CommandSet.InputDeviceTable(device).OptionFlags And 2) <> 0 Then
            My.Forms.MainForm.Pir_CheckBox_PowerUpSync.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_PowerUpSync.Checked = False
        End If

        If (CommandSet.InputDeviceTable(device).OptionFlags And 8) <> 0 Then
            My.Forms.MainForm.Pir_CheckBox_StatusLed.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_StatusLed.Checked = False
        End If

        ' Run-on time is stored as a count of 10-second steps and split here into minutes and tens
        ' of seconds. A stored 17 gives 17 \ 6 = 2 minutes and 17 Mod 6 = 5, shown as 50 seconds.
        ' SavePirSettings rebuilds it as 2 * 6 + 5 = 17.
        combo = My.Forms.MainForm.Pir_ComboBox_RunOnTime_Min
        secondsCombo = My.Forms.MainForm.Pir_ComboBox_RunOnTime_Sec
        value = CommandSet.InputDeviceTable(device).BlockOneValues(0)
        combo.Items.Clear()
        secondsCombo.Items.Clear()
        ' A negative stored value leaves both run-on combos empty after the Clear calls above.
        If value >= 0 Then
            remainder = value Mod 6
            value = value \ 6
            combo.Items.Add(StringTable.GetString(36686) & CStr(value) & StringTable.GetString(38988))
            combo.SelectedIndex = 0
            secondsCombo.Items.Add(StringTable.GetString(36686) & CStr(remainder * 10) & StringTable.GetString(39000))
            secondsCombo.SelectedIndex = 0
        End If

        combo = My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Min
        secondsCombo = My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Sec
        value = CommandSet.InputDeviceTable(device).BlockOneValues(1)
        If value >= 0 Then
            ' 255 is the never-off code, the same 255 that SavePirSettings writes when
            ' Pir_CheckBox_NeverOff is checked. In that case the delay-off combos stay empty.
            If value = 255 Then
                combo.Items.Clear()
                secondsCombo.Items.Clear()
                My.Forms.MainForm.Pir_CheckBox_NeverOff.Checked = True
            Else
                combo.Items.Clear()
                secondsCombo.Items.Clear()
                remainder = value Mod 6
                value = value \ 6
                combo.Items.Add(StringTable.GetString(36686) & CStr(value) & StringTable.GetString(38988))
                combo.SelectedIndex = 0
                secondsCombo.Items.Add(StringTable.GetString(36686) & CStr(remainder * 10) & StringTable.GetString(39000))
                secondsCombo.SelectedIndex = 0
                My.Forms.MainForm.Pir_CheckBox_NeverOff.Checked = False
            End If
        Else
            ' A negative value clears the combos but leaves Pir_CheckBox_NeverOff in whatever
            ' state an earlier populate or the user gave it.
            combo.Items.Clear()
            secondsCombo.Items.Clear()
        End If

        combo = My.Forms.MainForm.Pir_ComboBox_Fadetime
        value = CommandSet.InputDeviceTable(device).BlockOneValues(2)
        combo.Items.Clear()
        ' Fade codes 0..15 are shown through BuildCodeText and 16 as a fixed entry. Any other value leaves
        ' the combo empty.
        If value <= 15 And value >= 0 Then
            combo.Items.Add(MainFormHelper.BuildCodeText(CByte(value)))
            combo.SelectedIndex = 0
        ElseIf value = 16 Then
            combo.Items.Add(StringTable.GetString(39012))
            combo.SelectedIndex = 0
        End If

        value = CommandSet.InputDeviceTable(device).BlockOneValues(4)
        ' The light threshold is 16 bits, with BlockOneValues(3) as the low byte and BlockOneValues(4) as the high byte.
        ' For example, 2 and 16 give 528.
        value = value * 256 + CommandSet.InputDeviceTable(device).BlockOneValues(3)
        My.Forms.MainForm.Pir_TextBox_LihtControl.Text = CStr(value)

        ' Sensitivity comes from ChannelFilterTable rather than InputDeviceTable, and only its
        ' first entry is shown. Values above 100 get a fixed entry without the numeric suffix.
        ' SavePirSettings detects that case by the missing suffix and writes 255.
        combo = My.Forms.MainForm.Pir_ComboBox_Sensitivity
        value = CommandSet.ChannelFilterTable(device).SensitivityValues(0)
        combo.Items.Clear()
        If value <= 100 Then
            combo.Items.Add(StringTable.GetString(36686) & CStr(value + 0) & StringTable.GetString(36638))
        Else
            combo.Items.Add(StringTable.GetString(37684))
        End If
        combo.SelectedIndex = 0

        ' The presence and absence levels are BlockFourValues entries group * 4 + 0 and group * 4
        ' + 1, the same indices SavePirSettings writes with SaveWideBlockFour. A negative entry
        ' leaves its combo empty.
        combo = My.Forms.MainForm.Pir_ComboBox_PresenceLevel
        value = CommandSet.InputDeviceTable(device).BlockFourValues(group * 4 + 0)
        combo.Items.Clear()
        If value >= 0 Then
            combo.Items.Add(MainFormHelper.BuildLevelText(value))
            combo.SelectedIndex = 0
        End If
        combo = My.Forms.MainForm.Pir_ComboBox_AbsenceLevel
        value = CommandSet.InputDeviceTable(device).BlockFourValues(group * 4 + 1)
        combo.Items.Clear()
        If value >= 0 Then
            combo.Items.Add(MainFormHelper.BuildLevelText(value))
            combo.SelectedIndex = 0
        End If

        ' slot is a Byte. The InstanceCount > 0 guard therefore also keeps the loop end
        ' InstanceCount - 1 from being -1, which could not be converted to the Byte loop variable.
        If CommandSet.InputDeviceTable(device).InstanceCount > 0 Then
            For slot = 0 To CommandSet.InputDeviceTable(device).InstanceCount - 1
                ' Only the first slot whose InstanceTypes is 4 sets the label. The second byte read is
                ' appended as the low byte only when it is not negative.
                If CommandSet.InputDeviceTable(device).InstanceTypes(slot) = 4 Then
                    remainder = CommandSet.InputDeviceTable(device).BlockOneValues(8)
                    If remainder < 0 Then
                        remainder = 0
                    ElseIf remainder > 12 Then
                        remainder = 12
                    End If
                    CommandSet.QueryInputValue(CommandSet.SelectedAddress, slot)
                    If CommandSet.LastResult >= 0 Then
                        ' CommandSet.LastResult is shared and overwritten by each query, so the
                        ' first byte is copied into value before QueryInputValueLatch runs.
                        value = CommandSet.LastResult
                        CommandSet.QueryInputValueLatch(CommandSet.SelectedAddress, slot)
                        If CommandSet.LastResult >= 0 Then
                            value = value * 256 + CommandSet.LastResult
                        End If
                        ' For example, bytes 3 and 32 with a shift of 2 give (3 * 256 + 32) >> 2 =
                        ' 200. The shift from BlockOneValues(8) is clamped to 0..12.
                        My.Forms.MainForm.Pir_Label_LightLevel.Text = StringTable.GetString(36686) & CStr(value >> remainder)
                        Exit For
                    Else
                        My.Forms.MainForm.Pir_Label_LightLevel.Text = StringTable.GetString(36686)
                        Exit For
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Writes the main PIR page back to the device, then reloads and repopulates it. Each control
    ''' becomes the byte layout PopulatePirControls reads: packed flag bits, 10-second steps, a
    ''' split 16-bit threshold, and indices group * 4 + n with SelectedSourceIndex as the group. Val
    ''' returns 0 for text that does not start with a number, so an empty combo is written as 0.
    ''' </summary>
    Public Sub SavePirSettings()
        Dim value As Integer, part As Integer, index As Integer
        ' Every command in this method comes after SendChannelLevel and before ResetOutputs. Keep new device commands
        ' between them.
        MainFormHelper.SendChannelLevel(CommandSet.SelectedAddress)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10
        ' OptionFlags is rebuilt from the three checkboxes; for example, sensor enabled and status
        ' LED give 1 + 8 = 9. This page sets no bit other than 1, 2 and 8, so all other bits of
        ' the written byte are 0.
        value = 0
        If My.Forms.MainForm.Pir_CheckBox_EnableSensor.Checked Then
            value = value + 1
        End If
        If My.Forms.MainForm.Pir_CheckBox_PowerUpSync.Checked Then
            value = value + 2
        End If
        If My.Forms.MainForm.Pir_CheckBox_StatusLed.Checked Then
            value = value + 8
        End If
        CommissioningModule.SaveStatusRegister(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(value))
        ' The unit suffix is removed first, so Val reads the leading number. Val stops at the
        ' first character it cannot parse, so "12abc" gives 12.
        value = CInt(Val(My.Forms.MainForm.Pir_ComboBox_RunOnTime_Min.Text.Replace(StringTable.GetString(38988), "")) / 1)
        ' Seconds become 10-second steps using CInt's round-half-to-even. For example, 40 gives 4,
        ' 45 gives 4 and 55 gives 6.
        part = CInt(Val(My.Forms.MainForm.Pir_ComboBox_RunOnTime_Sec.Text.Replace(StringTable.GetString(39000), "")) / 10)
        ' The combined step count must fit one byte, because CByte raises an OverflowException
        ' above 255. The largest value, 42 minutes and 30 seconds, gives 42 * 6 + 3 = 255.
        CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 0, CByte(value * 6 + part))
        If My.Forms.MainForm.Pir_CheckBox_NeverOff.Checked Then
            CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 1, 255)
        Else
            value = CInt(Val(My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Min.Text.Replace(StringTable.GetString(38988), "")) / 1)
            part = CInt(Val(My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Sec.Text.Replace(StringTable.GetString(39000), "")) / 10)
            CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 1, CByte(value * 6 + part))
        End If
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 20
        ' The fade code is the number before the marker string in the fade combo text, and it is
        ' written to block-one index 2. The same parse is repeated further down to decide whether
        ' the fade is also sent to the destination addresses.
        CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 2, CByte(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.Pir_ComboBox_Fadetime.Text, StringTable.GetString(36644)) / 1))
        ' Values outside 0 to 65535 are clamped before the split into low and high bytes, matching
        ' BlockOneValues(3) and BlockOneValues(4).
        value = CInt(Val(My.Forms.MainForm.Pir_TextBox_LihtControl.Text) / 1)
        If value > 65535 Then
            value = 65535
        ElseIf value < 0 Then
            value = 0
        End If
        ' For example, 1000 is split into 1000 Mod 256 = 232 at index 3 and 1000 \ 256 = 3 at
        ' index 4. PopulatePirControls joins them back as 3 * 256 + 232 = 1000.
        CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 3, CByte(value Mod 256))
        CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 4, CByte(value \ 256))
        If My.Forms.MainForm.Pir_ComboBox_Sensitivity.Visible Then
            ' The suffix test separates numeric entries from the fixed entry that
            ' PopulatePirControls adds for values above 100. A numeric entry such as 40 with the
            ' suffix is written as 40.
            If My.Forms.MainForm.Pir_ComboBox_Sensitivity.Text.Contains(StringTable.GetString(36638)) Then
                value = CByte(Val(My.Forms.MainForm.Pir_ComboBox_Sensitivity.Text.Replace(StringTable.GetString(36638), "")) / 1)
            Else
                value = 255
            End If
            ' The sensitivity byte is passed only to DeviceSetDtr0. SetSensitivity, called
            ' directly after it, receives just the address and 0.
            CommandSet.DeviceSetDtr0(CByte(value))
            CommandSet.SetSensitivity(CommandSet.SelectedAddress, 0)
        End If
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 30
        ' Each destination combo text is parsed with code 102, the same code PopulatePirControls
        ' passes to DescribeValue. The results are written to block-two indices
        ' SelectedSourceIndex * 4 + 0 to + 3.
        CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(CommandSet.SelectedSourceIndex * 4 + 0), MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr1.Text))
        CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(CommandSet.SelectedSourceIndex * 4 + 1), MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr2.Text))
        CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(CommandSet.SelectedSourceIndex * 4 + 2), MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr3.Text))
        CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(CommandSet.SelectedSourceIndex * 4 + 3), MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr4.Text))
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 35
        ' Text containing cie(39170) stores mode 0, and anything else stores 6. The level itself
        ' is written separately by SaveWideBlockFour.
        If My.Forms.MainForm.Pir_ComboBox_PresenceLevel.Text.Contains(StringTable.GetString(39170)) Then
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(CommandSet.SelectedSourceIndex * 4 + 0), &H0)
        Else
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(CommandSet.SelectedSourceIndex * 4 + 0), &H6)
        End If
        If My.Forms.MainForm.Pir_ComboBox_AbsenceLevel.Text.Contains(StringTable.GetString(39170)) Then
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(CommandSet.SelectedSourceIndex * 4 + 1), &H0)
        Else
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(CommandSet.SelectedSourceIndex * 4 + 1), &H6)
        End If
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 40
        ' Each level text is converted by ConvertDisplayToCode and written to block-four index + 0
        ' for presence and + 1 for absence. Entries + 2 and + 3 of the group are not written by
        ' this page.
        CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(CommandSet.SelectedSourceIndex * 4 + 0), MainFormHelper.ConvertDisplayToCode(StringTable.GetString(36292), My.Forms.MainForm.Pir_ComboBox_PresenceLevel.Text))
        CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(CommandSet.SelectedSourceIndex * 4 + 1), MainFormHelper.ConvertDisplayToCode(StringTable.GetString(36292), My.Forms.MainForm.Pir_ComboBox_AbsenceLevel.Text))
        ' DeviceSavePersistentVariables comes after all block writes of this method, so every
        ' value above is sent before it.
        CommandSet.DeviceSavePersistentVariables(CommandSet.SelectedAddress)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 45
        TimingHelper.zr(100)
        ' The fade code and the destination addresses are parsed again from the same combos used
        ' above. value holds the fade code for all four checks, while part is replaced for each
        ' destination combo.
        value = MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.Pir_ComboBox_Fadetime.Text, StringTable.GetString(36644))
        part = MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr1.Text)
        ' Only fade codes below 16 are sent, and only to target addresses whose ParseCodeByte result is
        ' non-zero. Each call to SetDtr0 is followed by SetFadeTime for that address.
        If value < 16 And part <> 0 Then
            CommandSet.SetDtr0(CByte(value))
            CommandSet.SetFadeTime(CByte(part))
        End If
        part = MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr2.Text)
        If value < 16 And part <> 0 Then
            CommandSet.SetDtr0(CByte(value))
            CommandSet.SetFadeTime(CByte(part))
        End If
        part = MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr3.Text)
        If value < 16 And part <> 0 Then
            CommandSet.SetDtr0(CByte(value))
            CommandSet.SetFadeTime(CByte(part))
        End If
        part = MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr4.Text)
        If value < 16 And part <> 0 Then
            CommandSet.SetDtr0(CByte(value))
            CommandSet.SetFadeTime(CByte(part))
        End If
        TimingHelper.zr(100)
        MainFormHelper.ResetOutputs()

        ' After ResetOutputs, readMode 1 is used and the form is refilled from CommandSet. The page then
        ' reflects what these calls leave there, not the typed text.
        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).InstanceCount > 0 Then
            For index = 0 To CommandSet.InputDeviceTable(CommandSet.CurrentSlot).InstanceCount - 1
                CommissioningModule.ReadDeviceFlags(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CByte(index), 1)
            Next
        End If
        ' SelectedSourceIndex is passed here, so the reload covers the group just saved. The block
        ' loads run only when IsRefreshNeeded returns non-zero for readMode 1.
        WritePirConfigBlocks(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex, 1)

        ' Only the main controls are refilled here, so the inputs tab keeps whatever it currently
        ' shows.
        PopulatePirControls(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 50
    End Sub

    ''' <summary>
    ''' Loads block-one indices 9, 10 and 11, the inputs-tab values that PopulatePirInputControls
    ''' reads and SavePirInputSettings writes. Its progress steps of 60 and 100 continue after the
    ''' 50 left by WritePirConfigBlocks.
    ''' </summary>
    Public Sub WritePirInputBlock(ByVal channel As Byte, ByVal device As Byte, ByVal group As Byte, ByVal readMode As Byte)
        If CommissioningModule.IsRefreshNeeded(device, readMode) <> 0 Then
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 60
            CommissioningModule.LoadWideBlockOne(channel, device, 9)
            CommissioningModule.LoadWideBlockOne(channel, device, 10)
            CommissioningModule.LoadWideBlockOne(channel, device, 11)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100
        End If
    End Sub

    Public Sub PopulatePirInputControls(ByVal device As Byte, ByVal group As Byte)
        Dim value As Integer
        ' Bits 0 to 3 of BlockOneValues(9) map to the four checkboxes. Bit 4 (movement) wins over bit 5 (no
        ' movement), and if neither is set the state is kept.
        If (CommandSet.InputDeviceTable(device).BlockOneValues(9) And 1) <> 0 Then
            My.Forms.MainForm.Pir_CheckBox_EnableOverrideInput.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_EnableOverrideInput.Checked = False
        End If
        If (CommandSet.InputDeviceTable(device).BlockOneValues(9) And 2) <> 0 Then
            My.Forms.MainForm.Pir_CheckBox_InvertedInput.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_InvertedInput.Checked = False
        End If
        If (CommandSet.InputDeviceTable(device).BlockOneValues(9) And 4) <> 0 Then
            My.Forms.MainForm.Pir_CheckBox_IgnoreSensorInput.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_IgnoreSensorInput.Checked = False
        End If
        If (CommandSet.InputDeviceTable(device).BlockOneValues(9) And 8) <> 0 Then
            My.Forms.MainForm.Pir_CheckBox_SendCommand.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_SendCommand.Checked = False
        End If
        ' For example, a stored 25 (1 + 8 + 16) checks override input and send command and selects
        ' Movement. If both bit 4 and bit 5 are set, Movement is chosen.
        If (CommandSet.InputDeviceTable(device).BlockOneValues(9) And 16) <> 0 Then
            My.Forms.MainForm.Pir_RadioButton_Movement.Checked = True
        ElseIf (CommandSet.InputDeviceTable(device).BlockOneValues(9) And 32) <> 0 Then
            My.Forms.MainForm.Pir_RadioButton_NoMovement.Checked = True
        Else
            My.Forms.MainForm.Pir_RadioButton_KeepCurrentState.Checked = True
        End If

        ' BlockOneValues(10) goes to ActivationTime1 and BlockOneValues(11) to ActivationTime0. SavePirInputSettings
        ' writes them back in the same crossed order.
        value = CommandSet.InputDeviceTable(device).BlockOneValues(10)
        My.Forms.MainForm.Pir_TextBox_ActivationTime1.Text = CStr(value)
        value = CommandSet.InputDeviceTable(device).BlockOneValues(11)
        My.Forms.MainForm.Pir_TextBox_ActivationTime0.Text = CStr(value)
    End Sub

    ''' <summary>
    ''' Writes the inputs tab back by packing the flag byte into index 9 and two clamped activation
    ''' times into indices 10 and 11. It then reloads with readMode 1 and refreshes only the input
    ''' controls. Like SavePirSettings, it starts with SendChannelLevel and ends its writes with
    ''' ResetOutputs.
    ''' </summary>
    Public Sub SavePirInputSettings()
        Dim value As Integer
        MainFormHelper.SendChannelLevel(CommandSet.SelectedAddress)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 60
        value = 0
        If My.Forms.MainForm.Pir_CheckBox_EnableOverrideInput.Checked Then
            value = value + 1
        End If
        If My.Forms.MainForm.Pir_CheckBox_InvertedInput.Checked Then
            value = value + 2
        End If
        If My.Forms.MainForm.Pir_CheckBox_IgnoreSensorInput.Checked Then
            value = value + 4
        End If
        If My.Forms.MainForm.Pir_CheckBox_SendCommand.Checked Then
            value = value + 8
        End If
        ' KeepCurrentState adds nothing, so bits 4 and 5 are both clear, and
        ' PopulatePirInputControls maps that back to KeepCurrentState. Movement adds 16 and
        ' NoMovement adds 32, and the ElseIf means they are never both added.
        If My.Forms.MainForm.Pir_RadioButton_Movement.Checked Then
            value = value + 16
        ElseIf My.Forms.MainForm.Pir_RadioButton_NoMovement.Checked Then
            value = value + 32
        End If
        CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 9, CByte(value))
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 65
        ' Val turns empty or non-numeric text into 0, and CInt rounds fractions to the nearest
        ' even number on a tie, so "7.5" gives 8.
        value = CInt(Val(My.Forms.MainForm.Pir_TextBox_ActivationTime1.Text))
        ' Each activation time is stored in one byte, so entries outside 0 to 255 are clamped.
        If value > 255 Then
            value = 255
        ElseIf value < 0 Then
            value = 0
        End If
        CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 10, CByte(value))
        value = CInt(Val(My.Forms.MainForm.Pir_TextBox_ActivationTime0.Text))
        If value > 255 Then
            value = 255
        ElseIf value < 0 Then
            value = 0
        End If
        CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 11, CByte(value))
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 70
        TimingHelper.zr(100)
        MainFormHelper.ResetOutputs()
        ' The reload reads indices 9 to 11 with readMode 1, and the repopulate shows what the
        ' table holds after the write rather than the typed text.
        WritePirInputBlock(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex, 1)
        PopulatePirInputControls(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100
    End Sub
End Module
End Namespace
