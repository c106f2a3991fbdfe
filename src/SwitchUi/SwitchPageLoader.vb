' Loads, shows and saves the switch settings of the device in CommandSet.CurrentSlot on the main
' form's Switch tab, which has four fixed groups. LoadSwitchTab selects the tab, sets the two
' status checkboxes and reads each of the four groups through ReadSwitchGroup into the slot's
' tables in CommandSet.InputDeviceTable. It then draws the group of the selected sub-tab with
' RefreshSwitchComboBoxes, which reads only those tables, so the reads must come first.
' SaveSwitchSettings writes the boxes of the group in SelectedSourceIndex back at the same
' entries, then reads that group again and redraws it.
Imports TextResources
Imports App.Panels
Imports DaliCommissioning
Imports Device
Imports Device.Protocol

Namespace SwitchUi
Module SwitchPageLoader

    '---------------------------------------------------------------------------------
    Sub ResetLayout()

    End Sub
    '---------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------
    Sub LoadSwitchTab(ByVal refreshMode As Byte)
        ' Any exception ends the load, leaving the controls as far as they got, and is logged.
        Try
            ' Selects the Switch tab before any device query, so the page is shown while the
            ' progress bar advances.
            My.Forms.MainForm.TabControlT103.SelectedTab = My.Forms.MainForm.TabControlT103_Switch

            'AppCtrl Status
            If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits >= 0 Then
                ' Bit &H8 of StatusBits ticks the checkbox. A negative StatusBits always leaves
                ' it cleared.
                If (CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits And &H8) = &H8 Then
                    My.Forms.MainForm.Switch_CheckBox_AppCtrlEnable.Checked = True
                Else
                    My.Forms.MainForm.Switch_CheckBox_AppCtrlEnable.Checked = False
                End If
            Else
                My.Forms.MainForm.Switch_CheckBox_AppCtrlEnable.Checked = False
            End If

            'Power Cycle Timer Status
            Call CommandSet.DeviceQueryPowerCycleNotification(CommandSet.SelectedAddress)
            ' The power-cycle answer is taken from CommandSet.LastResult straight after the query
            ' and kept in the slot's PowerCycleFlag. Only 255 ticks the box.
            CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = CommandSet.LastResult
            If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = 255 Then
                My.Forms.MainForm.Switch_CheckBox_PowerCycEnable.Checked = True
            Else
                My.Forms.MainForm.Switch_CheckBox_PowerCycEnable.Checked = False
            End If

            ' The loop visits all four groups, and ReadSwitchGroup decides whether each one is
            ' actually read.
            For group As Byte = 0 To 3
                ' Progress is counted in quarters: group 0 gives 25 and group 3 gives 100.
                My.Forms.MainForm.WaitCircle_ProgressBar.Value = ((group + 1) * 100) / 4
                ' ReadSwitchGroup has no handler of its own, so a failing read ends the whole load
                ' through the Catch below, skipping the later groups and the redraw.
                ReadSwitchGroup(CommandSet.SelectedAddress, CommandSet.CurrentSlot, group, refreshMode)
            Next

            'Refresh AppTab
            CommandSet.SelectedSourceIndex = My.Forms.MainForm.TabControlT103SwitchApp.SelectedIndex
            ' The selected sub-tab index is stored as SelectedSourceIndex, which
            ' SaveSwitchSettings later uses to pick the group it writes.
            RefreshSwitchComboBoxes(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)

        Catch ex As Exception
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try
    End Sub
    '---------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------
    Sub ReadSwitchGroup(ByVal address As Byte, ByVal slot As Byte, ByVal group As Byte, ByVal refreshMode As Byte)
        ' Nothing is read unless IsRefreshNeeded returns nonzero for this slot and refreshMode.
        If (CommissioningModule.IsRefreshNeeded(slot, refreshMode) <> 0) Then
            ' A group starts at entry group * 4, so group 2 reads entries 8 to 11.
            CommissioningModule.LoadCompactBlockTwo(address, slot, (group * 4) + 0)
            CommissioningModule.LoadCompactBlockTwo(address, slot, (group * 4) + 1)
            CommissioningModule.LoadCompactBlockTwo(address, slot, (group * 4) + 2)
            CommissioningModule.LoadCompactBlockTwo(address, slot, (group * 4) + 3)

            ' Blocks three to five are read only at the first two entries of the group, the short
            ' and the long command; for group 2 those are entries 8 and 9.
            CommissioningModule.LoadCompactBlockThree(address, slot, (group * 4) + 0)
            CommissioningModule.LoadCompactBlockThree(address, slot, (group * 4) + 1)

            ' Block four holds the value paired with each block-three mode.
            CommissioningModule.LoadCompactBlockFour(address, slot, (group * 4) + 0)
            CommissioningModule.LoadCompactBlockFour(address, slot, (group * 4) + 1)

            CommissioningModule.LoadCompactBlockFive(address, slot, (group * 4) + 0)
            CommissioningModule.LoadCompactBlockFive(address, slot, (group * 4) + 1)
        End If
    End Sub
    '---------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------
    Sub RefreshSwitchComboBoxes(ByVal slot As Byte, ByVal group As Byte)
        ' Draws the group from the slot tables only and sends nothing to the device. There is no
        ' exception handler here, so any error goes to the caller.
        ResetLayout()

        Dim combo As ComboBox
        Dim secondCombo As ComboBox
        Dim value As Integer
        Dim linkValue As Integer

        'Destination
        For t As Byte = 0 To 3
            If t = 0 Then
                combo = My.Forms.MainForm.Switch_ComboBox_DesAddr1
            ElseIf t = 1 Then
                combo = My.Forms.MainForm.Switch_ComboBox_DesAddr2
            ElseIf t = 2 Then
                combo = My.Forms.MainForm.Switch_ComboBox_DesAddr3
            Else
                combo = My.Forms.MainForm.Switch_ComboBox_DesAddr4
            End If
            ' Entries start at group * 4, so group = 1 reads destinations 4 to 7.
            value = CommandSet.InputDeviceTable(slot).BlockTwoValues(group * 4 + t)
            combo.Items.Clear()
            ' Each destination box gets one item, the described stored value. That item is
            ' selected, so SaveSwitchSettings can parse its Text with ParseCodeByte(102, ...).
            combo.Items.Add(MainFormHelper.DescribeValue(102, value))
            combo.SelectedIndex = 0
        Next

        'Command 1 (Short)
        combo = My.Forms.MainForm.Switch_ComboBox_CommShort1
        secondCombo = My.Forms.MainForm.Switch_ComboBox_CommShort2
        ' The short command uses entry group * 4 + 0 of blocks three and four. Bit &H8 is tested
        ' before &H4, so a mode of &HC takes the &H8 branch.
        value = CommandSet.InputDeviceTable(slot).BlockThreeValues(group * 4 + 0)
        linkValue = CommandSet.InputDeviceTable(slot).BlockFourValues(group * 4 + 0)
        combo.Items.Clear()
        secondCombo.Items.Clear()
        If (value And &H8) > 0 Then
            combo.Items.Add(StringTable.GetString(36282))
            combo.SelectedIndex = 0
            ' Under the &H8 mode, the value box gets an item only for link values above zero,
            ' while the &H4 mode below also accepts zero.
            If linkValue > 0 Then
                secondCombo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(36650), linkValue))
                secondCombo.SelectedIndex = 0
            End If
            secondCombo.Visible = True
        ElseIf (value And &H4) > 0 Then
            combo.Items.Add(StringTable.GetString(36292))
            combo.SelectedIndex = 0
            If linkValue >= 0 Then
                secondCombo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(36664), linkValue))
                secondCombo.SelectedIndex = 0
            End If
            secondCombo.Visible = True
        Else
            ' Unless the mode is exactly &H2, the value is forced to &HFF before conversion, and
            ' the value box is hidden.
            If value <> &H2 Then linkValue = &HFF

            combo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(38128), linkValue))
            combo.SelectedIndex = 0
            secondCombo.Visible = False
        End If

        'Command 2 (Long)
        combo = My.Forms.MainForm.Switch_ComboBox_CommLong1
        secondCombo = My.Forms.MainForm.Switch_ComboBox_CommLong2
        ' The long command uses entry group * 4 + 1, the offset SaveSwitchSettings writes from
        ' CommLong1.
        value = CommandSet.InputDeviceTable(slot).BlockThreeValues(group * 4 + 1)
        linkValue = CommandSet.InputDeviceTable(slot).BlockFourValues(group * 4 + 1)
        combo.Items.Clear()
        secondCombo.Items.Clear()
        ' With bit &H8 the long command boxes get the same items as the short ones, and the
        ' value box stays hidden.
        If (value And &H8) > 0 Then
            combo.Items.Add(StringTable.GetString(36282))
            combo.SelectedIndex = 0
            If linkValue > 0 Then
                secondCombo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(36650), linkValue))
                secondCombo.SelectedIndex = 0
            End If
            secondCombo.Visible = False
        ElseIf (value And &H4) > 0 Then
            combo.Items.Add(StringTable.GetString(36292))
            combo.SelectedIndex = 0
            If linkValue >= 0 Then
                secondCombo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(36664), linkValue))
                secondCombo.SelectedIndex = 0
            End If
            secondCombo.Visible = True
        Else
            If value <> &H2 Then linkValue = &HFF

            combo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(38128), linkValue))
            combo.SelectedIndex = 0
            secondCombo.Visible = False
        End If
    End Sub
    '---------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------
    Sub SaveSwitchSettings()

        ' Only the group selected by SelectedSourceIndex is written. The other groups keep their device
        ' contents.
        MainFormHelper.SendChannelLevel(CommandSet.SelectedAddress)
        ' There is no exception handler here, so a failing write leaves the method at once, with
        ' the earlier writes already sent, and the error reaches the caller.
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10

        ' Destinations go to entries SelectedSourceIndex * 4 + 0 to 3 of block two; for group 1
        ' those are entries 4 to 7.
        CommissioningModule.SaveCompactBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 0, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_ComboBox_DesAddr1.Text))
        CommissioningModule.SaveCompactBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 1, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_ComboBox_DesAddr2.Text))
        CommissioningModule.SaveCompactBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 2, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_ComboBox_DesAddr3.Text))
        CommissioningModule.SaveCompactBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 3, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_ComboBox_DesAddr4.Text))
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 50

        ' Mode codes go to offset 0 from the short box and to offset 1 from the long box, the
        ' entries the refresh reads.
        CommissioningModule.SaveCompactBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 0, MainFormHelper.GetModeCode(My.Forms.MainForm.Switch_ComboBox_CommShort1.Text))
        CommissioningModule.SaveCompactBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 1, MainFormHelper.GetModeCode(My.Forms.MainForm.Switch_ComboBox_CommLong1.Text))
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 70

        ' Each value code is built from a command box and its value box together.
        CommissioningModule.SaveCompactBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 0,
                              MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.Switch_ComboBox_CommShort1.Text, My.Forms.MainForm.Switch_ComboBox_CommShort2.Text))
        CommissioningModule.SaveCompactBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 1,
                              MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.Switch_ComboBox_CommLong1.Text, My.Forms.MainForm.Switch_ComboBox_CommLong2.Text))
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 90

        ' The pauses around ResetOutputs separate the writes from the read-back that follows.
        Call DeviceIO.WaitMilliseconds(500)
        Call MainFormHelper.ResetOutputs()
        Call DeviceIO.WaitMilliseconds(100)

        ' Passing 1 as refreshMode reads the saved group back before the boxes are redrawn from the
        ' table.
        Call ReadSwitchGroup(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex, 1)
        Call RefreshSwitchComboBoxes(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100
    End Sub
    '---------------------------------------------------------------------------------
End Module
End Namespace
