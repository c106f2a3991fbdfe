' Drives the same sensor tab for models whose name decides which controls appear, using the wide
' parameter blocks. LoadPirPageByModel sets visibility from the model string, ticks the
' app-control and power-cycle boxes and reads per-instance flags. It then calls LoadSensorConfigV2
' and DisplayPirConfigV2 for group 0. SavePirConfigV2 writes the status register, block one,
' sensitivity and the group's entries in blocks two to four, then requests persistence. Afterwards
' it reruns the flag read, load and display for SelectedSourceIndex. CurrentSlot, SelectedAddress
' and SelectedSourceIndex in Device.Protocol.CommandSet link all four routines.
Namespace App.PirV2
Module PirPageModuleV2
    Public Sub LoadPirPageByModel(ByVal model As String, ByVal refreshMode As Byte)
        My.Forms.MainForm.TabControlT103.SelectedTab = My.Forms.MainForm.TabControlT103_Pir

        ' Visibility comes from substring tests of the model against StringTable entries 37936 and
        ' 37962. The sensitivity visibility set here also decides whether SavePirConfigV2 writes
        ' sensitivity at all.
        If (model.Contains(StringTable.GetString(37936)) = True) Then
            My.Forms.MainForm.A103_GroupBox_Pir_App_Light.Visible = True
        Else
            My.Forms.MainForm.A103_GroupBox_Pir_App_Light.Visible = False
        End If

        If (model.Contains(StringTable.GetString(37962)) = True) Then
            My.Forms.MainForm.A103_Label_Pir_App_Sensitivity.Visible = True
            My.Forms.MainForm.Pir_ComboBox_Sensitivity.Visible = True
        Else
            My.Forms.MainForm.A103_Label_Pir_App_Sensitivity.Visible = False
            My.Forms.MainForm.Pir_ComboBox_Sensitivity.Visible = False
        End If
        ' The sign test keeps a negative StatusBits, whose And with 8 can be non-zero, from
        ' ticking the app-control box.
        If (Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).StatusBits >= 0) Then
            If ((Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).StatusBits And &H8) <> 0) Then
                My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Checked = True
            Else
                My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Checked = False
            End If
        Else
            My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Checked = False
        End If

        ' Here the query's return value is stored directly in PowerCycleFlag, and only 255 ticks
        ' the box.
        Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).PowerCycleFlag = Device.Protocol.CommandSet.DeviceQueryPowerCycleNotification(Device.Protocol.CommandSet.SelectedAddress)
        If (Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).PowerCycleFlag = 255) Then
            My.Forms.MainForm.Pir_CheckBox_PowerCycEnable.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_PowerCycEnable.Checked = False
        End If

        ' ReadDeviceFlags runs for every instance from 0 to InstanceCount-1 with the caller's
        ' refreshMode, before the main load. With InstanceCount 0, no flags are read.
        If (Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).InstanceCount > 0) Then
            Dim instance As Integer
            For instance = 0 To (Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).InstanceCount - 1)
                DaliCommissioning.CommissioningModule.ReadDeviceFlags(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(instance), refreshMode)
            Next
        End If

        LoadSensorConfigV2(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 0, refreshMode)

        Device.Protocol.CommandSet.SelectedSourceIndex = 0
        DisplayPirConfigV2(Device.Protocol.CommandSet.CurrentSlot, Device.Protocol.CommandSet.SelectedSourceIndex)

    End Sub

    ''' <summary>
    ''' This reads settings into InputDeviceTable only when IsRefreshNeeded returns non-zero. It
    ''' loads the status register, block one entries 0-4, 7 and 8, and the group's entries in blocks
    ''' two to four. groupIndex must stay below 64 so that groupIndex*4+3 fits CByte.
    ''' </summary>
    Public Sub LoadSensorConfigV2(ByVal deviceAddress As Byte, ByVal slot As Byte, ByVal groupIndex As Byte, ByVal refreshMode As Byte)
        If (DaliCommissioning.CommissioningModule.IsRefreshNeeded(slot, refreshMode) <> 0) Then
            DaliCommissioning.CommissioningModule.LoadStatusRegister(deviceAddress, slot)

            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10

            ' Entries 3 and 4 are the low and high bytes of the light-control number, and entry 8
            ' is the shift applied to the light reading in DisplayPirConfigV2. Entry 7 is read,
            ' but the display takes sensitivity from ChannelFilterTable instead.
            DaliCommissioning.CommissioningModule.LoadWideBlockOne(deviceAddress, slot, 0)
            DaliCommissioning.CommissioningModule.LoadWideBlockOne(deviceAddress, slot, 1)
            DaliCommissioning.CommissioningModule.LoadWideBlockOne(deviceAddress, slot, 2)
            DaliCommissioning.CommissioningModule.LoadWideBlockOne(deviceAddress, slot, 3)
            DaliCommissioning.CommissioningModule.LoadWideBlockOne(deviceAddress, slot, 4)
            DaliCommissioning.CommissioningModule.LoadWideBlockOne(deviceAddress, slot, 7)
            DaliCommissioning.CommissioningModule.LoadWideBlockOne(deviceAddress, slot, 8)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 40

            ' Group entries run from groupIndex*4. For groupIndex 1, block two reads entries 4 to
            ' 7, and blocks three and four read 4 to 6.
            DaliCommissioning.CommissioningModule.LoadWideBlockTwo(deviceAddress, slot, CByte(groupIndex * 4 + 0))
            DaliCommissioning.CommissioningModule.LoadWideBlockTwo(deviceAddress, slot, CByte(groupIndex * 4 + 1))
            DaliCommissioning.CommissioningModule.LoadWideBlockTwo(deviceAddress, slot, CByte(groupIndex * 4 + 2))
            DaliCommissioning.CommissioningModule.LoadWideBlockTwo(deviceAddress, slot, CByte(groupIndex * 4 + 3))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 60

            DaliCommissioning.CommissioningModule.LoadWideBlockThree(deviceAddress, slot, CByte(groupIndex * 4 + 0))
            DaliCommissioning.CommissioningModule.LoadWideBlockThree(deviceAddress, slot, CByte(groupIndex * 4 + 1))
            DaliCommissioning.CommissioningModule.LoadWideBlockThree(deviceAddress, slot, CByte(groupIndex * 4 + 2))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 80

            DaliCommissioning.CommissioningModule.LoadWideBlockFour(deviceAddress, slot, CByte(groupIndex * 4 + 0))
            DaliCommissioning.CommissioningModule.LoadWideBlockFour(deviceAddress, slot, CByte(groupIndex * 4 + 1))
            DaliCommissioning.CommissioningModule.LoadWideBlockFour(deviceAddress, slot, CByte(groupIndex * 4 + 2))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100
        End If
    End Sub

    ''' <summary>
    ''' This shows InputDeviceTable and ChannelFilterTable data for the given slot and group. Only
    ''' the light-level queries talk to the device.
    ''' </summary>
    Public Sub DisplayPirConfigV2(ByVal slot As Byte, ByVal groupIndex As Byte)
        Dim targetBox As System.Windows.Forms.ComboBox
        Dim secondBox As System.Windows.Forms.ComboBox
        Dim index As Byte = 0
        Dim value As Integer
        Dim auxValue As Integer

        ' Each destination box gets one selected item, the DescribeValue text for code 102 of
        ' entry groupIndex*4+index, with index 0 to 3. SavePirConfigV2 parses that Text back with
        ' ParseCodeByte.
        Do
            If (index = 0) Then
                targetBox = My.Forms.MainForm.Pir_ComboBox_DesAddr1
            ElseIf (index = 1) Then
                targetBox = My.Forms.MainForm.Pir_ComboBox_DesAddr2
            ElseIf (index = 2) Then
                targetBox = My.Forms.MainForm.Pir_ComboBox_DesAddr3
            Else
                targetBox = My.Forms.MainForm.Pir_ComboBox_DesAddr4
            End If

            value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockTwoValues(groupIndex * 4 + index)
            targetBox.Items.Clear()
            targetBox.Items.Add(App.Panels.MainFormHelper.DescribeValue(102, value))
            targetBox.SelectedIndex = 0
            index = index + 1
        Loop While (index <= &H3)
        If (Device.Protocol.CommandSet.InputDeviceTable(slot).OptionFlags And 1) <> 0 Then
            My.Forms.MainForm.Pir_CheckBox_EnableSensor.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_EnableSensor.Checked = False
        End If
        If (Device.Protocol.CommandSet.InputDeviceTable(slot).OptionFlags And 2) <> 0 Then
            My.Forms.MainForm.Pir_CheckBox_PowerUpSync.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_PowerUpSync.Checked = False
        End If

        ' Bit 3 (value 8) drives the status-LED box alongside bits 0 and 1. SavePirConfigV2 writes
        ' the same three bits as 1, 2 and 8.
        If (Device.Protocol.CommandSet.InputDeviceTable(slot).OptionFlags And 8) <> 0 Then
            My.Forms.MainForm.Pir_CheckBox_StatusLed.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_StatusLed.Checked = False
        End If

        targetBox = My.Forms.MainForm.Pir_ComboBox_RunOnTime_Min
        secondBox = My.Forms.MainForm.Pir_ComboBox_RunOnTime_Sec
        value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockOneValues(0)
        targetBox.Items.Clear()
        secondBox.Items.Clear()
        ' The run-on count splits into value \ 6 minutes and (value Mod 6)*10 seconds. For
        ' example, 20 shows 3 and 20, and the save packs 3*6+2 = 20 again.
        If (value >= 0) Then
            auxValue = value Mod 6
            value = value \ 6
            targetBox.Items.Add(StringTable.GetString(36658) & CStr(value) & StringTable.GetString(37822))
            targetBox.SelectedIndex = 0
            secondBox.Items.Add(StringTable.GetString(36658) & CStr(auxValue * 10) & StringTable.GetString(37834))
            secondBox.SelectedIndex = 0
        End If

        targetBox = My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Min
        secondBox = My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Sec
        value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockOneValues(1)
        If (value >= 0) Then
            ' The 255 never-off marker empties both time boxes and ticks NeverOff. Any other
            ' non-negative value is split like run-on time and clears NeverOff.
            If (value = 255) Then
                targetBox.Items.Clear()
                secondBox.Items.Clear()
                My.Forms.MainForm.Pir_CheckBox_NeverOff.Checked = True
            Else
                targetBox.Items.Clear()
                secondBox.Items.Clear()
                auxValue = value Mod 6
                value = value \ 6
                targetBox.Items.Add(StringTable.GetString(36658) & CStr(value) & StringTable.GetString(37822))
                targetBox.SelectedIndex = 0
                secondBox.Items.Add(StringTable.GetString(36658) & CStr(auxValue * 10) & StringTable.GetString(37834))
                secondBox.SelectedIndex = 0
                My.Forms.MainForm.Pir_CheckBox_NeverOff.Checked = False
            End If
        Else
            targetBox.Items.Clear()
            secondBox.Items.Clear()
        End If


        targetBox = My.Forms.MainForm.Pir_ComboBox_Fadetime
        value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockOneValues(2)
        targetBox.Items.Clear()
        ' Codes 0 to 15 go through BuildCodeText, and 16 becomes fixed string 37846. Anything else
        ' leaves the box without items.
        If (value <= &HF And value >= 0) Then
            targetBox.Items.Add(App.Panels.MainFormHelper.BuildCodeText(value))
            targetBox.SelectedIndex = 0
        ElseIf (value = &H10) Then
            targetBox.Items.Add(StringTable.GetString(37846))
            targetBox.SelectedIndex = 0
        End If

        ' Entries 3 and 4 form one 16-bit number with entry 4 as the high byte: entry 4 = 2 and
        ' entry 3 = 16 give 2*256+16 = 528 in the text box. SavePirConfigV2 splits it back the
        ' same way.
        value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockOneValues(4)
        value = value * 256 + Device.Protocol.CommandSet.InputDeviceTable(slot).BlockOneValues(3)
        My.Forms.MainForm.Pir_TextBox_LihtControl.Text = CStr(value)

        targetBox = My.Forms.MainForm.Pir_ComboBox_Sensitivity
        ' Sensitivity comes from ChannelFilterTable, not block one. Values up to 100 show as a
        ' number with suffix 36638, and anything above shows fixed string 37988. An item is always
        ' added and selected. On save, text containing 36638 is written as its number, and any
        ' other text as 255.
        value = Device.Protocol.CommandSet.ChannelFilterTable(slot).SensitivityValues(0)
        targetBox.Items.Clear()
        If (value <= 100) Then
            targetBox.Items.Add(StringTable.GetString(36658) & CStr(value + 0) & StringTable.GetString(36638))
        Else
            targetBox.Items.Add(StringTable.GetString(37988))
        End If
        targetBox.SelectedIndex = 0


        targetBox = My.Forms.MainForm.Pir_ComboBox_PresenceLevel
        value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockFourValues(groupIndex * 4 + 0)
        targetBox.Items.Clear()
        If (value >= 0) Then
            ' SavePirConfigV2 turns this text back into a level with ConvertDisplayToCode, so the
            ' two helpers must stay matched for both level boxes.
            targetBox.Items.Add(App.Panels.MainFormHelper.BuildLevelText(value))
            targetBox.SelectedIndex = 0
        End If

        targetBox = My.Forms.MainForm.Pir_ComboBox_AbsenceLevel
        value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockFourValues(groupIndex * 4 + 1)
        targetBox.Items.Clear()
        If (value >= 0) Then
            targetBox.Items.Add(App.Panels.MainFormHelper.BuildLevelText(value))
            targetBox.SelectedIndex = 0
        End If
        If (Device.Protocol.CommandSet.InputDeviceTable(slot).InstanceCount > 0) Then
            For index = 0 To (Device.Protocol.CommandSet.InputDeviceTable(slot).InstanceCount - 1)
                If (Device.Protocol.CommandSet.InputDeviceTable(slot).InstanceTypes(index) = 4) Then
                    ' Entry 8 is clamped to 0 to 12 before it is used as a right-shift count. A
                    ' negative entry becomes 0, so the reading is shown unshifted.
                    auxValue = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockOneValues(8)
                    If (auxValue < 0) Then
                        auxValue = 0
                    ElseIf (auxValue > 12) Then
                        auxValue = 12
                    End If

                    Device.Protocol.CommandSet.QueryInputValue(Device.Protocol.CommandSet.SelectedAddress, index)

                    ' The first query gives the high byte, and if the latch query also succeeds
                    ' its result becomes the low byte. With 3 and 232 and a shift of 2, value is
                    ' 3*256+232 = 1000 and the label shows 1000 >> 2 = 250. If only the first
                    ' query succeeds, that byte is shifted alone; if it fails, the label gets
                    ' string 36658 alone.
                    If (Device.Protocol.CommandSet.LastResult >= 0) Then
                        value = Device.Protocol.CommandSet.LastResult
                        Device.Protocol.CommandSet.QueryInputValueLatch(Device.Protocol.CommandSet.SelectedAddress, index)
                        If (Device.Protocol.CommandSet.LastResult >= 0) Then
                            value = value * 256 + Device.Protocol.CommandSet.LastResult
                        End If
                        My.Forms.MainForm.Pir_Label_LightLevel.Text = StringTable.GetString(36658) & CStr(value >> auxValue)
                        Exit For
                    Else
                        My.Forms.MainForm.Pir_Label_LightLevel.Text = StringTable.GetString(36658)
                        Exit For
                    End If

                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' This writes the page back to device SelectedAddress, slot CurrentSlot and group SelectedSourceIndex,
    ''' then re-reads and redraws. Values are parsed from control text in the formats
    ''' DisplayPirConfigV2 produces.
    ''' </summary>
    Public Sub SavePirConfigV2()
        App.Panels.MainFormHelper.SendChannelLevel(Device.Protocol.CommandSet.SelectedAddress)

        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10

        Dim value As Integer
        Dim seconds As Integer
        value = 0
        ' The status register is rebuilt from the three boxes only: enable 1, power-up 2 and LED
        ' 8. All three ticked writes 11, and every other bit is 0.
        If (My.Forms.MainForm.Pir_CheckBox_EnableSensor.Checked = True) Then
            value = value + 1
        End If
        If (My.Forms.MainForm.Pir_CheckBox_PowerUpSync.Checked = True) Then
            value = value + 2
        End If
        If (My.Forms.MainForm.Pir_CheckBox_StatusLed.Checked = True) Then
            value = value + 8
        End If

        DaliCommissioning.CommissioningModule.SaveStatusRegister(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(value))
        ' Times are packed as minutes*6 + seconds/10, so 3 minutes 20 seconds gives 20. Totals
        ' over 255 make CByte throw OverflowException. Ticking NeverOff writes 255 without reading
        ' the delay boxes.
        value = Val(My.Forms.MainForm.Pir_ComboBox_RunOnTime_Min.Text.Replace(StringTable.GetString(37822), "")) / 1
        seconds = Val(My.Forms.MainForm.Pir_ComboBox_RunOnTime_Sec.Text.Replace(StringTable.GetString(37834), "")) / 10
        DaliCommissioning.CommissioningModule.SaveWideBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 0, CByte(value * 6 + seconds))

        If (My.Forms.MainForm.Pir_CheckBox_NeverOff.Checked = True) Then
            DaliCommissioning.CommissioningModule.SaveWideBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 1, 255)
        Else
            value = Val(My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Min.Text.Replace(StringTable.GetString(37822), "")) / 1
            seconds = Val(My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Sec.Text.Replace(StringTable.GetString(37834), "")) / 10
            DaliCommissioning.CommissioningModule.SaveWideBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 1, CByte(value * 6 + seconds))
        End If

        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 20

        DaliCommissioning.CommissioningModule.SaveWideBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 2, CByte(App.Panels.MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.Pir_ComboBox_Fadetime.Text, StringTable.GetString(36644)) / 1))

        ' Val reads the typed number, and CUInt rounds it and throws OverflowException for a
        ' negative entry; anything above 65535 is capped. Entry 3 gets value Mod 256 and entry 4
        ' gets value \ 256, so 1000 is written as 232 and 3, matching how DisplayPirConfigV2
        ' rebuilds it.
        value = CUInt(Val(My.Forms.MainForm.Pir_TextBox_LihtControl.Text) / 1)
        If (value > 65535) Then
            value = 65535
        End If
        DaliCommissioning.CommissioningModule.SaveWideBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 3, CByte(value Mod 256))
        DaliCommissioning.CommissioningModule.SaveWideBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 4, CByte(value \ 256))

        ' Sensitivity is written only while its box is visible, which LoadPirPageByModel decides
        ' from the model. A parsed number outside 0 to 255 makes CByte throw.
        If (My.Forms.MainForm.Pir_ComboBox_Sensitivity.Visible = True) Then

            If (My.Forms.MainForm.Pir_ComboBox_Sensitivity.Text.Contains(StringTable.GetString(36638))) Then
                value = CByte(Val(My.Forms.MainForm.Pir_ComboBox_Sensitivity.Text.Replace(StringTable.GetString(36638), "")) / 1)
            Else
                value = 255
            End If
            ' DeviceSetDtr0 has to come right before SetSensitivity, because in DALI a
            ' configuration command takes its value from DTR0. Swapping the two would send
            ' whatever DTR0 held before.
            Device.Protocol.CommandSet.DeviceSetDtr0(CByte(value))
            Device.Protocol.CommandSet.SetSensitivity(Device.Protocol.CommandSet.SelectedAddress, 0)
        End If

        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 50

        ' SelectedSourceIndex must be the group that is being shown. Code 102 must match the code
        ' DescribeValue used for display.
        DaliCommissioning.CommissioningModule.SaveWideBlockTwo(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 0), App.Panels.MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr1.Text))
        DaliCommissioning.CommissioningModule.SaveWideBlockTwo(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 1), App.Panels.MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr2.Text))
        DaliCommissioning.CommissioningModule.SaveWideBlockTwo(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 2), App.Panels.MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr3.Text))
        DaliCommissioning.CommissioningModule.SaveWideBlockTwo(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 3), App.Panels.MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr4.Text))
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 70

        ' Block-three entries +0 and +1 are forced to 6, and entry +2 stays as it is on the
        ' device.
        DaliCommissioning.CommissioningModule.SaveWideBlockThree(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 0), 6)
        DaliCommissioning.CommissioningModule.SaveWideBlockThree(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 1), 6)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 80

        DaliCommissioning.CommissioningModule.SaveWideBlockFour(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 0), App.Panels.MainFormHelper.ConvertDisplayToCode(StringTable.GetString(36292), My.Forms.MainForm.Pir_ComboBox_PresenceLevel.Text))
        DaliCommissioning.CommissioningModule.SaveWideBlockFour(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 1), App.Panels.MainFormHelper.ConvertDisplayToCode(StringTable.GetString(36292), My.Forms.MainForm.Pir_ComboBox_AbsenceLevel.Text))
        ' Persistence is requested once, after all writes. After a 100 ms pause, ResetOutputs runs
        ' before anything is re-read.
        Device.Protocol.CommandSet.DeviceSavePersistentVariables(Device.Protocol.CommandSet.SelectedAddress)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 90

        Device.DeviceIO.WaitMilliseconds(100)

        App.Panels.MainFormHelper.ResetOutputs()
        ' Instance flags are re-read with refreshMode 1 before the main reload, the same order as
        ' in LoadPirPageByModel. The reload and redraw then use SelectedSourceIndex, so the same
        ' group is shown again. If LoadSensorConfigV2 reads, the progress bar steps back through
        ' 10 to 100 before the last line sets 100.
        If (Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).InstanceCount > 0) Then
            Dim instance As Integer
            For instance = 0 To (Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).InstanceCount - 1)
                DaliCommissioning.CommissioningModule.ReadDeviceFlags(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(instance), 1)
            Next
        End If

        LoadSensorConfigV2(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, Device.Protocol.CommandSet.SelectedSourceIndex, 1)

        DisplayPirConfigV2(Device.Protocol.CommandSet.CurrentSlot, Device.Protocol.CommandSet.SelectedSourceIndex)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100
    End Sub
End Module
End Namespace
