' Fills the sensor tab of the main form from a device's stored parameters and writes edits back.
' LoadPirPage makes the light and sensitivity controls visible and sets the app-control and
' power-cycle boxes. It then loads group 0 with LoadSensorConfig and draws it with
' DisplayPirConfig. SavePirConfig packs the controls into register and block writes, asks the
' device to persist them, and reruns the same load and display for SelectedSourceIndex. The
' routines share state through Device.Protocol.CommandSet: SelectedAddress picks the device,
' CurrentSlot the InputDeviceTable row, and SelectedSourceIndex the group. These must not change
' between display and save, so text goes back to the entries it came from.
Namespace App.PirV1
''' <summary>
''' This is the settings page for older sensor models. LoadPirPage reads and shows the settings, and
''' SavePirConfig writes them back. Values pass through InputDeviceTable(slot), with per-group
''' entries indexed as groupIndex*4+n.
''' </summary>
Module PirPageModule
    Public Sub LoadPirPage(ByVal refreshMode As Byte)
        My.Forms.MainForm.TabControlT103.SelectedTab = My.Forms.MainForm.TabControlT103_Pir
        My.Forms.MainForm.A103_Label_Pir_App_Sensitivity.Visible = True
        My.Forms.MainForm.Pir_ComboBox_Sensitivity.Visible = True
        My.Forms.MainForm.A103_GroupBox_Pir_App_Light.Visible = True
        ' Bit 3 (value 8) of StatusBits drives the app-control box. The sign test comes first
        ' because And on a negative Integer can still leave that bit set: -1 And 8 is 8, so
        ' without the test a negative StatusBits would tick the box.
        If (Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).StatusBits >= 0) Then
            If ((Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).StatusBits And &H8) <> 0) Then
                My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Checked = True
            Else
                My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Checked = False
            End If
        Else
            My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Checked = False
        End If
        ' The query's outcome is read from LastResult straight after the call and kept in
        ' PowerCycleFlag. Only 255 ticks the power-cycle box, so 0, 254 or a negative result all
        ' leave it clear.
        Device.Protocol.CommandSet.DeviceQueryPowerCycleNotification(Device.Protocol.CommandSet.SelectedAddress)
        Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).PowerCycleFlag = Device.Protocol.CommandSet.LastResult
        If (Device.Protocol.CommandSet.InputDeviceTable(Device.Protocol.CommandSet.CurrentSlot).PowerCycleFlag = 255) Then
            My.Forms.MainForm.Pir_CheckBox_PowerCycEnable.Checked = True
        Else
            My.Forms.MainForm.Pir_CheckBox_PowerCycEnable.Checked = False
        End If

        ' Whether anything is actually read from the device is decided inside LoadSensorConfig by
        ' IsRefreshNeeded with the caller's refreshMode. The display that follows runs either way.
        LoadSensorConfig(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 0, refreshMode)

        ' Saving writes to entries SelectedSourceIndex*4+n, so SelectedSourceIndex must equal the group index that
        ' was just loaded and displayed, which is 0.
        Device.Protocol.CommandSet.SelectedSourceIndex = 0
        DisplayPirConfig(Device.Protocol.CommandSet.CurrentSlot, Device.Protocol.CommandSet.SelectedSourceIndex)
    End Sub

    ''' <summary>
    ''' This reads the sensor settings into InputDeviceTable. It loads the option
    ''' register, block one entries 0-3 and 7, four block two entries, and three entries each from
    ''' blocks three and four for the given group. groupIndex must stay below 64 so that
    ''' groupIndex*4+3 fits CByte.
    ''' </summary>
    Public Sub LoadSensorConfig(ByVal deviceAddress As Byte, ByVal slot As Byte, ByVal groupIndex As Byte, ByVal refreshMode As Byte)
        ' When IsRefreshNeeded returns 0, nothing is read and the progress bar is untouched. The
        ' page then shows whatever InputDeviceTable already holds.
        If (DaliCommissioning.CommissioningModule.IsRefreshNeeded(slot, refreshMode) <> 0) Then
            ' SavePirConfig writes this register through SaveSingleRegister from the enable (1)
            ' and power-up (2) boxes, the same two bits DisplayPirConfig reads from OptionFlags.
            DaliCommissioning.CommissioningModule.LoadSingleRegister(deviceAddress, slot)

            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10

            ' Block-one entries are per slot, not per group. As the display and save use them, 0
            ' is run-on time, 1 is delay-off time, 2 is the fade code, 3 is written from the
            ' light-control box, and 7 is sensitivity.
            DaliCommissioning.CommissioningModule.LoadCompactBlockOne(deviceAddress, slot, 0)
            DaliCommissioning.CommissioningModule.LoadCompactBlockOne(deviceAddress, slot, 1)
            DaliCommissioning.CommissioningModule.LoadCompactBlockOne(deviceAddress, slot, 2)
            DaliCommissioning.CommissioningModule.LoadCompactBlockOne(deviceAddress, slot, 3)
            DaliCommissioning.CommissioningModule.LoadCompactBlockOne(deviceAddress, slot, 7)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 40

            ' Group entries start at groupIndex*4. For groupIndex 2 the four block-two reads are
            ' entries 8, 9, 10 and 11, one for each destination box DesAddr1 to DesAddr4.
            DaliCommissioning.CommissioningModule.LoadCompactBlockTwo(deviceAddress, slot, CByte(groupIndex * 4 + 0))
            DaliCommissioning.CommissioningModule.LoadCompactBlockTwo(deviceAddress, slot, CByte(groupIndex * 4 + 1))
            DaliCommissioning.CommissioningModule.LoadCompactBlockTwo(deviceAddress, slot, CByte(groupIndex * 4 + 2))
            DaliCommissioning.CommissioningModule.LoadCompactBlockTwo(deviceAddress, slot, CByte(groupIndex * 4 + 3))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 60

            ' SavePirConfig writes block-three entries +0 and +1 with the constant 6, and
            ' block-four +0 and +1 from the level boxes. Entry +2 of each block is read here but
            ' never written by this module.
            DaliCommissioning.CommissioningModule.LoadCompactBlockThree(deviceAddress, slot, CByte(groupIndex * 4 + 0))
            DaliCommissioning.CommissioningModule.LoadCompactBlockThree(deviceAddress, slot, CByte(groupIndex * 4 + 1))
            DaliCommissioning.CommissioningModule.LoadCompactBlockThree(deviceAddress, slot, CByte(groupIndex * 4 + 2))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 80

            DaliCommissioning.CommissioningModule.LoadCompactBlockFour(deviceAddress, slot, CByte(groupIndex * 4 + 0))
            DaliCommissioning.CommissioningModule.LoadCompactBlockFour(deviceAddress, slot, CByte(groupIndex * 4 + 1))
            DaliCommissioning.CommissioningModule.LoadCompactBlockFour(deviceAddress, slot, CByte(groupIndex * 4 + 2))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100
        End If
    End Sub

    ''' <summary>
    ''' This shows what LoadSensorConfig loaded for the same slot and group. Apart from the
    ''' light-level query at the end, it sends nothing to the device.
    ''' </summary>
    Public Sub DisplayPirConfig(ByVal slot As Byte, ByVal groupIndex As Byte)
        Dim targetBox As System.Windows.Forms.ComboBox
        Dim secondBox As System.Windows.Forms.ComboBox
        Dim index As Byte = 0
        Dim value As Integer
        Dim remainder As Integer

        ' The loop runs for index 0 to 3, so DesAddr1 shows entry groupIndex*4 and DesAddr4 shows
        ' groupIndex*4+3. Each box is emptied and given one DescribeValue item for code 102, which
        ' is then selected so the box's Text holds it. SavePirConfig parses exactly that Text back
        ' with ParseCodeByte.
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
        ' OptionFlags bit 0 (value 1) sets the enable box and bit 1 (value 2) sets the power-up
        ' box. All other bits are ignored here.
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

        targetBox = My.Forms.MainForm.Pir_ComboBox_RunOnTime_Min
        secondBox = My.Forms.MainForm.Pir_ComboBox_RunOnTime_Sec
        ' Run-on time is one count split by 6: the minutes box gets value \ 6 and the seconds box
        ' gets (value Mod 6) * 10. For 15 that is 2 and 30, and SavePirConfig rebuilds 2*6 + 30/10
        ' = 15. A negative value leaves both boxes empty.
        value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockOneValues(0)
        targetBox.Items.Clear()
        secondBox.Items.Clear()
        If (value >= 0) Then
            remainder = value Mod 6
            value = value \ 6
            targetBox.Items.Add(StringTable.GetString(36658) & CStr(value) & StringTable.GetString(37822))
            targetBox.SelectedIndex = 0
            secondBox.Items.Add(StringTable.GetString(36658) & CStr(remainder * 10) & StringTable.GetString(37834))
            secondBox.SelectedIndex = 0
        End If

        targetBox = My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Min
        secondBox = My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Sec
        value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockOneValues(1)
        If (value >= 0) Then
            ' 255 is the never-off marker and only ticks NeverOff. Any other non-negative value is
            ' split like run-on time and unticks it; for example, 7 gives 1 and 10. A negative
            ' value empties both boxes and leaves NeverOff as it was.
            If (value = 255) Then
                My.Forms.MainForm.Pir_CheckBox_NeverOff.Checked = True
            Else
                targetBox.Items.Clear()
                secondBox.Items.Clear()
                remainder = value Mod 6
                value = value \ 6
                targetBox.Items.Add(StringTable.GetString(36658) & CStr(value) & StringTable.GetString(37822))
                targetBox.SelectedIndex = 0
                secondBox.Items.Add(StringTable.GetString(36658) & CStr(remainder * 10) & StringTable.GetString(37834))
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
        ' Codes 0 to 15 are formatted by BuildCodeText, and 16 gets fixed string 37846. Any other
        ' value, negative included, leaves the box with no items.
        If (value <= &HF And value >= 0) Then
            targetBox.Items.Add(App.Panels.MainFormHelper.BuildCodeText(value))
            targetBox.SelectedIndex = 0
        ElseIf (value = &H10) Then
            targetBox.Items.Add(StringTable.GetString(37846))
            targetBox.SelectedIndex = 0
        End If

        targetBox = My.Forms.MainForm.Pir_ComboBox_Sensitivity
        value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockOneValues(7)
        targetBox.Items.Clear()
        ' Zero is shown with suffix 37876, which SavePirConfig strips before Val. Non-zero values
        ' get string 36658 on both sides instead. A negative value leaves the box empty.
        If (value >= 0) Then
            If (value = 0) Then
                targetBox.Items.Add(StringTable.GetString(36658) & CStr(value) & StringTable.GetString(37876))
            Else
                targetBox.Items.Add(StringTable.GetString(36658) & CStr(value) & StringTable.GetString(36658))
            End If
            targetBox.SelectedIndex = 0
        End If


        targetBox = My.Forms.MainForm.Pir_ComboBox_PresenceLevel
        ' Presence and absence are entries +0 and +1 of the group. Entry +2, which
        ' LoadSensorConfig loads, is not shown.
        value = Device.Protocol.CommandSet.InputDeviceTable(slot).BlockFourValues(groupIndex * 4 + 0)
        targetBox.Items.Clear()
        If (value >= 0) Then
            ' SavePirConfig turns this text back into a code with ConvertDisplayToCode, so
            ' BuildLevelText and that parser must stay matched.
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

        ' Only the first instance of type 4 is queried, because both branches Exit For. A
        ' non-negative LastResult is appended to string 36658, and a negative one sets the label
        ' to that string alone. With no type-4 instance, the label keeps its old text.
        If (Device.Protocol.CommandSet.InputDeviceTable(slot).InstanceCount > 0) Then
            For index = 0 To (Device.Protocol.CommandSet.InputDeviceTable(slot).InstanceCount - 1)
                If (Device.Protocol.CommandSet.InputDeviceTable(slot).InstanceTypes(index) = 4) Then
                    Device.Protocol.CommandSet.QueryInputValue(Device.Protocol.CommandSet.SelectedAddress, index)
                    If (Device.Protocol.CommandSet.LastResult >= 0) Then
                        My.Forms.MainForm.Pir_Label_LightLevel.Text = StringTable.GetString(36658) & CStr(Device.Protocol.CommandSet.LastResult)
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
    ''' then reloads and redraws. Every value is parsed from control text, so the boxes must hold
    ''' text in the formats DisplayPirConfig produces.
    ''' </summary>
    Public Sub SavePirConfig()
        App.Panels.MainFormHelper.SendChannelLevel(Device.Protocol.CommandSet.SelectedAddress)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10

        Dim value As Integer
        Dim seconds As Integer
        value = 0
        ' The register is rebuilt from the checkboxes rather than merged with the stored
        ' OptionFlags. Both boxes ticked give 3, only power-up gives 2, and every other bit is
        ' written as 0.
        If (My.Forms.MainForm.Pir_CheckBox_EnableSensor.Checked = True) Then
            value = value + 1
        End If
        If (My.Forms.MainForm.Pir_CheckBox_PowerUpSync.Checked = True) Then
            value = value + 2
        End If

        DaliCommissioning.CommissioningModule.SaveSingleRegister(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(value))
        ' Val reads the leading number once the suffix is removed and returns 0 if there is none;
        ' the Double is rounded when assigned to Integer. With 2 minutes and 30 seconds, value is
        ' 2 and seconds is 3, so entry 0 becomes 15. A total above 255, such as 43 minutes giving
        ' 258, makes CByte throw OverflowException.
        value = Val(My.Forms.MainForm.Pir_ComboBox_RunOnTime_Min.Text.Replace(StringTable.GetString(37822), "")) / 1
        seconds = Val(My.Forms.MainForm.Pir_ComboBox_RunOnTime_Sec.Text.Replace(StringTable.GetString(37834), "")) / 10
        DaliCommissioning.CommissioningModule.SaveCompactBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 0, CByte(value * 6 + seconds))

        ' When NeverOff is ticked, 255 is written and the delay boxes are not read. Unticked, the
        ' boxes are packed like run-on time; 42 minutes and 30 seconds gives 42*6+3 = 255, which
        ' DisplayPirConfig then shows as never-off.
        If (My.Forms.MainForm.Pir_CheckBox_NeverOff.Checked = True) Then
            DaliCommissioning.CommissioningModule.SaveCompactBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 1, 255)
        Else
            value = Val(My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Min.Text.Replace(StringTable.GetString(37822), "")) / 1
            seconds = Val(My.Forms.MainForm.Pir_ComboBox_DelayOffTime_Sec.Text.Replace(StringTable.GetString(37834), "")) / 10
            DaliCommissioning.CommissioningModule.SaveCompactBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 1, CByte(value * 6 + seconds))
        End If
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 20

        ' ParseByteBeforeMarker reads the fade text up to marker string 36644. Its result divided
        ' by 1 passes through CByte, which throws for anything outside 0 to 255.
        DaliCommissioning.CommissioningModule.SaveCompactBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 2, CByte(App.Panels.MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.Pir_ComboBox_Fadetime.Text, StringTable.GetString(36644)) / 1))
        ' Entry 3 comes from the LihtControl box with suffix 37924 removed, and entry 7 from the
        ' sensitivity box with suffix 37876 removed. In both, Val yields 0 for text with no
        ' leading number.
        DaliCommissioning.CommissioningModule.SaveCompactBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 3, CByte(Val(My.Forms.MainForm.Pir_ComboBox_LihtControl.Text.Replace(StringTable.GetString(37924), "")) / 1))
        DaliCommissioning.CommissioningModule.SaveCompactBlockOne(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, 7, CByte(Val(My.Forms.MainForm.Pir_ComboBox_Sensitivity.Text.Replace(StringTable.GetString(37876), "")) / 1))

        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 50

        ' Entries SelectedSourceIndex*4+0 to +3 must match the group that DisplayPirConfig showed. Code
        ' 102 must be the same code DescribeValue used, so the displayed text parses back to the
        ' stored address.
        DaliCommissioning.CommissioningModule.SaveCompactBlockTwo(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 0), App.Panels.MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr1.Text))
        DaliCommissioning.CommissioningModule.SaveCompactBlockTwo(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 1), App.Panels.MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr2.Text))
        DaliCommissioning.CommissioningModule.SaveCompactBlockTwo(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 2), App.Panels.MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr3.Text))
        DaliCommissioning.CommissioningModule.SaveCompactBlockTwo(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 3), App.Panels.MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Pir_ComboBox_DesAddr4.Text))
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 70

        ' Block-three entries +0 and +1 are always set to 6, whatever was loaded. Entry +2 is left
        ' as it is on the device.
        DaliCommissioning.CommissioningModule.SaveCompactBlockThree(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 0), 6)
        DaliCommissioning.CommissioningModule.SaveCompactBlockThree(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 1), 6)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 80

        DaliCommissioning.CommissioningModule.SaveCompactBlockFour(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 0), App.Panels.MainFormHelper.ConvertDisplayToCode(StringTable.GetString(36292), My.Forms.MainForm.Pir_ComboBox_PresenceLevel.Text))
        DaliCommissioning.CommissioningModule.SaveCompactBlockFour(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, CByte(Device.Protocol.CommandSet.SelectedSourceIndex * 4 + 1), App.Panels.MainFormHelper.ConvertDisplayToCode(StringTable.GetString(36292), My.Forms.MainForm.Pir_ComboBox_AbsenceLevel.Text))
        ' The persist request is sent once, after every register and block write above. It is
        ' followed by a 100 ms pause and ResetOutputs before anything is re-read.
        Device.Protocol.CommandSet.DeviceSavePersistentVariables(Device.Protocol.CommandSet.SelectedAddress)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 90

        Device.DeviceIO.WaitMilliseconds(100)

        App.Panels.MainFormHelper.ResetOutputs()
        ' The reload uses the saved group and refreshMode 1 instead of the page's mode. When
        ' IsRefreshNeeded allows a read, the boxes then show what the device returns rather than
        ' what was typed. A read moves the progress bar back through 10 to 100, and the last line
        ' sets 100 in every case.
        LoadSensorConfig(Device.Protocol.CommandSet.SelectedAddress, Device.Protocol.CommandSet.CurrentSlot, Device.Protocol.CommandSet.SelectedSourceIndex, 1)
        DisplayPirConfig(Device.Protocol.CommandSet.CurrentSlot, Device.Protocol.CommandSet.SelectedSourceIndex)

        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100
    End Sub
End Module
End Namespace
