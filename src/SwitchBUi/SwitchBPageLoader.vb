' Loads, shows and saves the switch settings of the device in CommandSet.CurrentSlot on the main
' form's Switch B tab. LoadSwitchBPage first selects the tab and sets the model-specific controls
' and the two status checkboxes. It then works out a channel count from ProductType, keeps one
' sub-tab per channel, calls ReadSwitchBChannel for each channel, and draws the selected sub-tab
' through RefreshSwitchBComboBoxes. ReadSwitchBChannel fills the slot's block tables in
' CommandSet.InputDeviceTable, and RefreshSwitchBComboBoxes reads only those tables, so it must
' run after the reads. SaveSwitchBSettings writes the boxes of the group in SelectedSourceIndex
' back at the same entries, then reads that group again and redraws it.
Imports TextResources
Imports App.Localization
Imports App.Panels
Imports DaliCommissioning
Imports Device
Imports Device.Protocol

Namespace SwitchBUi

Module SwitchBPageLoader

    ''' <summary>
    ''' Channel count decoded from ProductType during LoadSwitchBPage and capped at 8. It is module
    ''' state, but only LoadSwitchBPage reads or writes it, and it keeps the last load's value
    ''' between calls.
    ''' </summary>
    Dim channelCount As Byte

    '---------------------------------------------------------------------------------
    Sub LoadSwitchBPage(ByVal model As String, ByVal refreshMode As Byte)
        ' Takes the device model string and a refreshMode that is passed on to each channel read.
        ' Every control it sets lives on My.Forms.MainForm, and all device data comes from the
        ' CurrentSlot entry of CommandSet.InputDeviceTable.
        Dim matchCount As Byte
        Dim page As TabPage
        ' Any exception ends the load, leaving tabs and boxes as far as they got, and is logged.
        Try
            ' Selects the Switch B tab before any device query, so the page is shown while the
            ' progress bar advances below.
            My.Forms.MainForm.TabControlT103.SelectedTab = My.Forms.MainForm.TabControlT103_SwitchB

            ' Only the model equal to string 38148 shows the A and C command labels and both
            ' toggle panels. Every other model hides all four, so a previous model's layout does
            ' not carry over.
            If model.Equals(StringTable.GetString(38148)) Then
                My.Forms.MainForm.Switch_B_Label_CommShort_A.Visible = True
                My.Forms.MainForm.Switch_B_Label_CommLong_C.Visible = True
                My.Forms.MainForm.Switch_B_Panel_ToggleAB.Visible = True
                My.Forms.MainForm.Switch_B_Panel_ToggleCD.Visible = True
            Else
                My.Forms.MainForm.Switch_B_Label_CommShort_A.Visible = False
                My.Forms.MainForm.Switch_B_Label_CommLong_C.Visible = False
                My.Forms.MainForm.Switch_B_Panel_ToggleAB.Visible = False
                My.Forms.MainForm.Switch_B_Panel_ToggleCD.Visible = False
            End If

            'AppCtrl Status
            If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits >= 0 Then
                ' Bit &H8 of StatusBits ticks the checkbox. A negative StatusBits always leaves
                ' it cleared.
                If (CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits And &H8) = &H8 Then
                    My.Forms.MainForm.Switch_B_CheckBox_AppCtrlEnable.Checked = True
                Else
                    My.Forms.MainForm.Switch_B_CheckBox_AppCtrlEnable.Checked = False
                End If
            Else
                My.Forms.MainForm.Switch_B_CheckBox_AppCtrlEnable.Checked = False
            End If

            'Power Cycle Timer Status
            Call CommandSet.DeviceQueryPowerCycleNotification(CommandSet.SelectedAddress)
            ' The answer of DeviceQueryPowerCycleNotification is taken from CommandSet.LastResult
            ' straight after the call and kept in the slot's PowerCycleFlag.
            CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = CommandSet.LastResult
            ' Only 255 ticks the power-cycle box, and any other answer clears it.
            If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = 255 Then
                My.Forms.MainForm.Switch_B_CheckBox_PowerCycEnable.Checked = True
            Else
                My.Forms.MainForm.Switch_B_CheckBox_PowerCycEnable.Checked = False
            End If

            ' The count is the character code of the first character after the first separator in
            ' ProductType. If that part begins with Chr(3), three channels are shown. A ProductType without
            ' the separator, or with nothing after it, throws, and the outer Catch ends the load.
            channelCount = Asc(Split(CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType, StringTable.GetString(38010), , CompareMethod.Binary)(1))
            ' The decoded count is logged before the cap below, so the log shows the uncapped
            ' value.
            DeviceIO.AppendDebugLog(StringTable.GetString(38016) & channelCount)
            ' Counts above 8 are cut to 8, the number of channel titles and progress steps this
            ' page handles. For example, a code of 12 gives eight channels.
            If channelCount > 8 Then channelCount = 8

            ' Without this guard channelCount - 1 would be -1, which does not fit the Byte loop
            ' bound.
            If channelCount > 0 Then

                ' For each kept channel the sub-tab is checked, the progress bar advanced and the
                ' channel read, in that order.
                For channel As Byte = 0 To channelCount - 1

                    ' Reset for each channel, so each channel's count of exact-title pages starts
                    ' at zero.
                    matchCount = 0
                    For Each page In My.Forms.MainForm.TabControlT103SwitchBApp.TabPages
                        ' A page for this channel is kept only when its text equals the localized
                        ' title exactly. Near matches are removed, and matchCount counts the exact
                        ' matches.
                        If page.Text.Contains(StringTable.GetString(38176) & (channel + 1)) Then
                            If page.Text.Equals(UiTextLocalizer.TranslateText(StringTable.GetString(38182)) & StringTable.GetString(38198) & (channel + 1)) Then
                                matchCount += 1
                            Else
                                My.Forms.MainForm.TabControlT103SwitchBApp.TabPages.Remove(page)
                            End If
                        End If
                    Next

                    ' No exact match means the title is missing, so a page with that title is
                    ' added. TabPages.Add with a string creates a page whose text is that string.
                    If matchCount = 0 Then
                        My.Forms.MainForm.TabControlT103SwitchBApp.TabPages.Add(UiTextLocalizer.TranslateText(StringTable.GetString(38182)) & StringTable.GetString(38198) & (channel + 1))
                    End If

                    ' Progress is counted in eighths whatever the channel count: channel index 2
                    ' gives 300 / 8 = 37.5, which is rounded when stored, and index 7 gives 100.
                    My.Forms.MainForm.WaitCircle_ProgressBar.Value = ((channel + 1) * 100) / 8
                    ' ReadSwitchBChannel catches its own exceptions, so a failed read is logged
                    ' there and this loop goes on with the next channel.
                    ReadSwitchBChannel(CommandSet.SelectedAddress, CommandSet.CurrentSlot, channel, refreshMode)

                Next

                ' Pages for channels beyond the count are removed. With channelCount 3, the titles
                ' for channels 4 to 8 are taken away, so pages left from a device with more
                ' channels do not stay.
                If channelCount < 8 Then
                    For channel As Byte = channelCount To 7
                        For Each page In My.Forms.MainForm.TabControlT103SwitchBApp.TabPages
                            If page.Text.Contains(StringTable.GetString(38176) & (channel + 1)) Then
                                My.Forms.MainForm.TabControlT103SwitchBApp.TabPages.Remove(page)
                            End If
                        Next
                    Next
                End If
            Else
                ' A count of zero leaves no sub-tabs at all.
                My.Forms.MainForm.TabControlT103SwitchBApp.TabPages.Clear()
            End If

            'Refresh AppTab
            CommandSet.SelectedSourceIndex = My.Forms.MainForm.TabControlT103SwitchBApp.SelectedIndex
            ' The selected sub-tab index becomes SelectedSourceIndex and picks the group that is shown and
            ' later saved.
            RefreshSwitchBComboBoxes(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)

        Catch ex As Exception
            ' String 38112 prefixes the full exception text in the debug log, the same prefix each
            ' logging Catch in this module uses.
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try
    End Sub
    '---------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------
    Sub ReadSwitchBChannel(ByVal address As Byte, ByVal slot As Byte, ByVal channel As Byte, ByVal refreshMode As Byte)
        ' An exception is logged, and a failed read stops the remaining reads.
        Try
            ' Reads happen only when IsRefreshNeeded returns nonzero for this slot and
            ' refreshMode. Otherwise the tables keep what an earlier read left.
            If (CommissioningModule.IsRefreshNeeded(slot, refreshMode) <> 0) Then
                ' Block one holds one entry per channel and is read at the channel index itself.
                ' RefreshSwitchBComboBoxes takes the toggle bits from it.
                CommissioningModule.LoadWideBlockOne(address, slot, channel)

                ' Blocks two to four read all four offsets of the group at channel * 4.
                CommissioningModule.LoadWideBlockTwo(address, slot, (channel * 4) + 0)
                CommissioningModule.LoadWideBlockTwo(address, slot, (channel * 4) + 1)
                CommissioningModule.LoadWideBlockTwo(address, slot, (channel * 4) + 2)
                CommissioningModule.LoadWideBlockTwo(address, slot, (channel * 4) + 3)

                ' For channel 2, blocks two to four cover entries 8 to 11. Block three holds the
                ' mode bits from which each command box is chosen.
                CommissioningModule.LoadWideBlockThree(address, slot, (channel * 4) + 0)
                CommissioningModule.LoadWideBlockThree(address, slot, (channel * 4) + 1)
                CommissioningModule.LoadWideBlockThree(address, slot, (channel * 4) + 2)
                CommissioningModule.LoadWideBlockThree(address, slot, (channel * 4) + 3)

                ' Block four holds the value paired with each block-three mode, and the refresh
                ' reads both from the same entry.
                CommissioningModule.LoadWideBlockFour(address, slot, (channel * 4) + 0)
                CommissioningModule.LoadWideBlockFour(address, slot, (channel * 4) + 1)
                CommissioningModule.LoadWideBlockFour(address, slot, (channel * 4) + 2)
                CommissioningModule.LoadWideBlockFour(address, slot, (channel * 4) + 3)
            End If
        Catch ex As Exception
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try
    End Sub
    '---------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------
    Sub RefreshSwitchBComboBoxes(ByVal slot As Byte, ByVal channel As Byte)
        ' Draws the group given by channel from the slot tables only, and sends nothing to the
        ' device. An exception ends the redraw with nothing logged, leaving the controls as far as
        ' they were drawn.
        Dim combo As ComboBox
        Dim secondCombo As ComboBox
        Dim value As Integer
        Dim linkValue As Integer
        Try
            'Destination
            For t As Byte = 0 To 3
                ' Destination box t shows entry channel * 4 + t of block two, so channel 1 fills
                ' the four boxes from entries 4 to 7.
                If t = 0 Then
                    combo = My.Forms.MainForm.Switch_B_ComboBox_DesAddr1
                ElseIf t = 1 Then
                    combo = My.Forms.MainForm.Switch_B_ComboBox_DesAddr2
                ElseIf t = 2 Then
                    combo = My.Forms.MainForm.Switch_B_ComboBox_DesAddr3
                Else
                    combo = My.Forms.MainForm.Switch_B_ComboBox_DesAddr4
                End If
                value = CommandSet.InputDeviceTable(slot).BlockTwoValues(channel * 4 + t)
                ' Each box is cleared and gets one item, the stored value as described by
                ' DescribeValue(102, ...). That item is selected, so its Text is what
                ' SaveSwitchBSettings parses with ParseCodeByte(102, ...).
                combo.Items.Clear()
                combo.Items.Add(MainFormHelper.DescribeValue(102, value))
                combo.SelectedIndex = 0
            Next

            'Toggle
            If (CommandSet.InputDeviceTable(slot).BlockOneValues(channel) And &H1) <> 0 Then
                ' Bit &H1 of the channel's block-one entry drives ToggleAB and bit &H2 drives
                ' ToggleCD, so an entry of 3 ticks both.
                My.Forms.MainForm.Switch_B_CheckBox_ToggleAB.Checked = True
            Else
                My.Forms.MainForm.Switch_B_CheckBox_ToggleAB.Checked = False
            End If
            If (CommandSet.InputDeviceTable(slot).BlockOneValues(channel) And &H2) <> 0 Then
                My.Forms.MainForm.Switch_B_CheckBox_ToggleCD.Checked = True
            Else
                My.Forms.MainForm.Switch_B_CheckBox_ToggleCD.Checked = False
            End If

            'Command 1 (Short)
            For i As Byte = 0 To 1
                ' The two short commands use entries 0 and 2 of the group, so for channel 1 they
                ' read entries 4 and 6 of blocks three and four.
                If i = 0 Then
                    combo = My.Forms.MainForm.Switch_B_ComboBox_CommShort1
                    secondCombo = My.Forms.MainForm.Switch_B_ComboBox_CommShort2
                    value = CommandSet.InputDeviceTable(slot).BlockThreeValues(channel * 4 + i)
                    linkValue = CommandSet.InputDeviceTable(slot).BlockFourValues(channel * 4 + i)
                Else
                    combo = My.Forms.MainForm.Switch_B_ComboBox_CommShort3
                    secondCombo = My.Forms.MainForm.Switch_B_ComboBox_CommShort4
                    value = CommandSet.InputDeviceTable(slot).BlockThreeValues(channel * 4 + 2)
                    linkValue = CommandSet.InputDeviceTable(slot).BlockFourValues(channel * 4 + 2)
                End If
                combo.Items.Clear()
                secondCombo.Items.Clear()
                ' Bit &H8 is tested before &H4, so a mode of &HC is shown as the &H8 choice.
                If (value And &H8) > 0 Then
                    combo.Items.Add(StringTable.GetString(36282))
                    combo.SelectedIndex = 0
                    ' Under the &H8 mode, the value box gets an item only for link values above
                    ' zero. With zero it stays empty but visible.
                    If linkValue > 0 Then
                        secondCombo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(36650), linkValue))
                        secondCombo.SelectedIndex = 0
                    End If
                    secondCombo.Visible = True
                ElseIf (value And &H4) > 0 Then
                    combo.Items.Add(StringTable.GetString(36292))
                    combo.SelectedIndex = 0
                    ' The &H4 mode also accepts zero as a value, unlike the &H8 mode above.
                    If linkValue >= 0 Then
                        secondCombo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(36664), linkValue))
                        secondCombo.SelectedIndex = 0
                    End If
                    secondCombo.Visible = True
                Else
                    ' Unless the mode is exactly &H2, the value is replaced by &HFF before
                    ' conversion. A mode of 0 therefore passes 255 to ConvertCodeToDisplay with
                    ' string 38128, and the value box is hidden.
                    If value <> &H2 Then linkValue = &HFF

                    combo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(38128), linkValue))
                    combo.SelectedIndex = 0
                    secondCombo.Visible = False
                End If
            Next

            'Command 2 (Long)
            For i As Byte = 0 To 1
                ' Long commands use the odd entries: (i << 1) + 1 gives 1 for i = 0 and 3 for i =
                ' 1, matching the offsets SaveSwitchBSettings writes from CommLong1 and CommLong3.
                If i = 0 Then
                    combo = My.Forms.MainForm.Switch_B_ComboBox_CommLong1
                    secondCombo = My.Forms.MainForm.Switch_B_ComboBox_CommLong2
                Else
                    combo = My.Forms.MainForm.Switch_B_ComboBox_CommLong3
                    secondCombo = My.Forms.MainForm.Switch_B_ComboBox_CommLong4
                End If
                value = CommandSet.InputDeviceTable(slot).BlockThreeValues(channel * 4 + (i << 1) + 1)
                linkValue = CommandSet.InputDeviceTable(slot).BlockFourValues(channel * 4 + (i << 1) + 1)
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
            Next

        Catch ex As Exception
        End Try
    End Sub
    '---------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------
    Sub SaveSwitchBSettings()
        ' An exception ends the save, possibly after some blocks were written, and is logged.
        Try
            ' Every write targets the group in SelectedSourceIndex, which the last LoadSwitchBPage
            ' took from the selected sub-tab, and uses the texts the boxes hold at this moment.
            MainFormHelper.SendChannelLevel(CommandSet.SelectedAddress)
            ' Progress runs through 10, 40, 50, 70, 90 and 100 as each stage ends.
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10

            ' Destinations go to entries SelectedSourceIndex * 4 + 0 to 3 of block two, the same
            ' entries RefreshSwitchBComboBoxes reads for DesAddr1 to DesAddr4.
            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 0, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_B_ComboBox_DesAddr1.Text))
            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 1, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_B_ComboBox_DesAddr2.Text))
            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 2, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_B_ComboBox_DesAddr3.Text))
            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 3, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_B_ComboBox_DesAddr4.Text))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 40

            ' Rebuilds the block-one word from the two checkboxes: ToggleAB adds &H1 and ToggleCD
            ' adds &H2, so both ticked gives 3 and neither gives 0.
            Dim toggleBits As Integer
            If My.Forms.MainForm.Switch_B_CheckBox_ToggleAB.Checked Then
                toggleBits = &H1
            Else
                toggleBits = 0
            End If
            If My.Forms.MainForm.Switch_B_CheckBox_ToggleCD.Checked Then
                toggleBits += &H2
            Else
                toggleBits += 0
            End If
            ' The toggle word is written at the channel index itself, matching LoadWideBlockOne.
            CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex, toggleBits)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 50

            ' Mode codes come from the command box texts in entry order Short1, Long1, Short3,
            ' Long3, matching offsets 0 to 3 as the refresh reads them.
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 0, MainFormHelper.GetModeCode(My.Forms.MainForm.Switch_B_ComboBox_CommShort1.Text))
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 1, MainFormHelper.GetModeCode(My.Forms.MainForm.Switch_B_ComboBox_CommLong1.Text))
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 2, MainFormHelper.GetModeCode(My.Forms.MainForm.Switch_B_ComboBox_CommShort3.Text))
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 3, MainFormHelper.GetModeCode(My.Forms.MainForm.Switch_B_ComboBox_CommLong3.Text))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 70

            ' Each block-four value is built from a command box and its value box together, so a
            ' hidden value box still supplies its text.
            CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 0,
                                  MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.Switch_B_ComboBox_CommShort1.Text, My.Forms.MainForm.Switch_B_ComboBox_CommShort2.Text))
            CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 1,
                                  MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.Switch_B_ComboBox_CommLong1.Text, My.Forms.MainForm.Switch_B_ComboBox_CommLong2.Text))
            CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 2,
                                  MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.Switch_B_ComboBox_CommShort3.Text, My.Forms.MainForm.Switch_B_ComboBox_CommShort4.Text))
            CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 3,
                                  MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.Switch_B_ComboBox_CommLong3.Text, My.Forms.MainForm.Switch_B_ComboBox_CommLong4.Text))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 90

            ' The pauses around ResetOutputs separate the writes from the read-back that follows.
            Call DeviceIO.WaitMilliseconds(500)
            Call MainFormHelper.ResetOutputs()
            Call DeviceIO.WaitMilliseconds(100)

            ' Passing 1 as refreshMode reads the saved group back before the boxes are redrawn from the
            ' table.
            Call ReadSwitchBChannel(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex, 1)
            ' Redraws from the tables the read-back just filled, so the boxes show the values read
            ' back.
            Call RefreshSwitchBComboBoxes(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100

        Catch ex As Exception
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try
    End Sub
    '---------------------------------------------------------------------------------

End Module
End Namespace
