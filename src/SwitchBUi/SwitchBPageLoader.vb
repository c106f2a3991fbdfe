Imports TextResources
Imports App.Localization
Imports App.Panels
Imports DaliCommissioning
Imports Device
Imports Device.Protocol

Namespace SwitchBUi

''' <summary>
''' Variant of the switch page for up to eight channels, each with its own sub-tab. Each group of
''' four entries holds short commands at offsets 0 and 2 and long commands at 1 and 3. Block one
''' holds one toggle word per channel.
''' </summary>
Module SwitchBPageLoader

    ''' <summary>
    ''' Channel count from the last load, clamped to 8 and kept between calls.
    ''' </summary>
    Dim SaveChanFound As Byte

    '---------------------------------------------------------------------------------
    Sub LoadSwitchBPage(ByVal tType As String, ByVal tTg As Byte)
        Dim tNum As Byte
        Dim JApp As TabPage
        ' Any exception ends the load, leaving tabs and boxes as far as they got, and is logged.
        Try
            My.Forms.MainForm.TabControlT103.SelectedTab = My.Forms.MainForm.TabControlT103_SwitchB

            ' This ordinal, case-sensitive match decides whether the A/C labels and both toggle
            ' panels appear.
            If tType.Equals(StringTable.GetString(38148)) Then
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
            ' The query result is stored before it is tested, and only 255 counts as enabled.
            CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = CommandSet.LastResult
            If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = 255 Then
                My.Forms.MainForm.Switch_B_CheckBox_PowerCycEnable.Checked = True
            Else
                My.Forms.MainForm.Switch_B_CheckBox_PowerCycEnable.Checked = False
            End If

            ' The count is the character code of the first character after the first separator in
            ' ProductType. If that part begins with Chr(3), three channels are shown. A ProductType without
            ' the separator, or with nothing after it, throws, and the outer Catch ends the load.
            SaveChanFound = Asc(Split(CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType, StringTable.GetString(38010), , CompareMethod.Binary)(1))
            DeviceIO.AppendDebugLog(StringTable.GetString(38016) & SaveChanFound)
            ' Eight is the most sub-tabs and progress steps this page handles.
            If SaveChanFound > 8 Then SaveChanFound = 8

            ' Without this guard SaveChanFound - 1 would be -1, which does not fit the Byte loop
            ' bound.
            If SaveChanFound > 0 Then

                For t As Byte = 0 To SaveChanFound - 1

                    tNum = 0
                    For Each JApp In My.Forms.MainForm.TabControlT103SwitchBApp.TabPages
                        ' A page for this channel is kept only when its text equals the localized
                        ' title exactly. Near matches are removed, and tNum counts the exact
                        ' matches.
                        If JApp.Text.Contains(StringTable.GetString(38176) & (t + 1)) Then
                            If JApp.Text.Equals(UiTextLocalizer.TranslateText(StringTable.GetString(38182)) & StringTable.GetString(38198) & (t + 1)) Then
                                tNum += 1
                            Else
                                My.Forms.MainForm.TabControlT103SwitchBApp.TabPages.Remove(JApp)
                            End If
                        End If
                    Next

                    ' A page is added only when no exact title was found, so every channel up to
                    ' the count has at least one page.
                    If tNum = 0 Then
                        My.Forms.MainForm.TabControlT103SwitchBApp.TabPages.Add(UiTextLocalizer.TranslateText(StringTable.GetString(38182)) & StringTable.GetString(38198) & (t + 1))
                    End If

                    ' The bar is scaled to eight channels whatever the count. Three channels leave
                    ' it at 38, which is 37.5 rounded to even.
                    My.Forms.MainForm.WaitCircle_ProgressBar.Value = ((t + 1) * 100) / 8
                    WriteSwitchBSlot(CommandSet.SelectedAddress, CommandSet.CurrentSlot, t, tTg)

                Next

                If SaveChanFound < 8 Then
                    ' Pages for channels beyond the count, up to the eighth, are removed.
                    For t As Byte = SaveChanFound To 7
                        For Each JApp In My.Forms.MainForm.TabControlT103SwitchBApp.TabPages
                            If JApp.Text.Contains(StringTable.GetString(38176) & (t + 1)) Then
                                My.Forms.MainForm.TabControlT103SwitchBApp.TabPages.Remove(JApp)
                            End If
                        Next
                    Next
                End If
            Else
                ' A count of zero removes every sub-tab.
                My.Forms.MainForm.TabControlT103SwitchBApp.TabPages.Clear()
            End If

            'Refresh AppTab
            CommandSet.SelectedSourceIndex = My.Forms.MainForm.TabControlT103SwitchBApp.SelectedIndex
            ' The selected sub-tab index becomes SelectedSourceIndex and picks the group that is shown and
            ' later saved.
            RefreshSwitchBComboBoxes(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)

        Catch ex As Exception
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try
    End Sub
    '---------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------
    Sub WriteSwitchBSlot(ByVal tType As Byte, ByVal tTg As Byte, ByVal tOrderNum As Byte, ByVal tTtg As Byte)
        ' An exception is logged, and a failed read stops the remaining reads.
        Try
            If (CommissioningModule.IsRefreshNeeded(tTg, tTtg) <> 0) Then
                ' Block one is indexed by the channel itself rather than by a group of four. It
                ' holds the toggle word that SaveSwitchBSettings writes.
                CommissioningModule.LoadWideBlockOne(tType, tTg, tOrderNum)

                ' Blocks two to four read all four offsets of group tOrderNum * 4.
                CommissioningModule.LoadWideBlockTwo(tType, tTg, (tOrderNum * 4) + 0)
                CommissioningModule.LoadWideBlockTwo(tType, tTg, (tOrderNum * 4) + 1)
                CommissioningModule.LoadWideBlockTwo(tType, tTg, (tOrderNum * 4) + 2)
                CommissioningModule.LoadWideBlockTwo(tType, tTg, (tOrderNum * 4) + 3)

                CommissioningModule.LoadWideBlockThree(tType, tTg, (tOrderNum * 4) + 0)
                CommissioningModule.LoadWideBlockThree(tType, tTg, (tOrderNum * 4) + 1)
                CommissioningModule.LoadWideBlockThree(tType, tTg, (tOrderNum * 4) + 2)
                CommissioningModule.LoadWideBlockThree(tType, tTg, (tOrderNum * 4) + 3)

                CommissioningModule.LoadWideBlockFour(tType, tTg, (tOrderNum * 4) + 0)
                CommissioningModule.LoadWideBlockFour(tType, tTg, (tOrderNum * 4) + 1)
                CommissioningModule.LoadWideBlockFour(tType, tTg, (tOrderNum * 4) + 2)
                CommissioningModule.LoadWideBlockFour(tType, tTg, (tOrderNum * 4) + 3)
            End If
        Catch ex As Exception
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try
    End Sub
    '---------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------
    Sub RefreshSwitchBComboBoxes(ByVal tType As Byte, ByVal tTg As Byte)
        Dim CmbBox As ComboBox
        Dim CmbBox2 As ComboBox
        Dim tTempData As Integer
        Dim tTempData2 As Integer
        Try
            'Destination
            For t As Byte = 0 To 3
                If t = 0 Then
                    CmbBox = My.Forms.MainForm.Switch_B_ComboBox_DesAddr1
                ElseIf t = 1 Then
                    CmbBox = My.Forms.MainForm.Switch_B_ComboBox_DesAddr2
                ElseIf t = 2 Then
                    CmbBox = My.Forms.MainForm.Switch_B_ComboBox_DesAddr3
                Else
                    CmbBox = My.Forms.MainForm.Switch_B_ComboBox_DesAddr4
                End If
                tTempData = CommandSet.InputDeviceTable(tType).BlockTwoValues(tTg * 4 + t)
                CmbBox.Items.Clear()
                CmbBox.Items.Add(MainFormHelper.DescribeValue(102, tTempData))
                CmbBox.SelectedIndex = 0
            Next

            'Toggle
            If (CommandSet.InputDeviceTable(tType).BlockOneValues(tTg) And &H1) <> 0 Then
                ' Bit 0 of the toggle word drives ToggleAB and bit 1 drives ToggleCD, the same
                ' encoding used on save.
                My.Forms.MainForm.Switch_B_CheckBox_ToggleAB.Checked = True
            Else
                My.Forms.MainForm.Switch_B_CheckBox_ToggleAB.Checked = False
            End If
            If (CommandSet.InputDeviceTable(tType).BlockOneValues(tTg) And &H2) <> 0 Then
                My.Forms.MainForm.Switch_B_CheckBox_ToggleCD.Checked = True
            Else
                My.Forms.MainForm.Switch_B_CheckBox_ToggleCD.Checked = False
            End If

            'Command 1 (Short)
            For i As Byte = 0 To 1
                ' Short commands come from offsets 0 and 2.
                If i = 0 Then
                    CmbBox = My.Forms.MainForm.Switch_B_ComboBox_CommShort1
                    CmbBox2 = My.Forms.MainForm.Switch_B_ComboBox_CommShort2
                    tTempData = CommandSet.InputDeviceTable(tType).BlockThreeValues(tTg * 4 + i)
                    tTempData2 = CommandSet.InputDeviceTable(tType).BlockFourValues(tTg * 4 + i)
                Else
                    CmbBox = My.Forms.MainForm.Switch_B_ComboBox_CommShort3
                    CmbBox2 = My.Forms.MainForm.Switch_B_ComboBox_CommShort4
                    tTempData = CommandSet.InputDeviceTable(tType).BlockThreeValues(tTg * 4 + 2)
                    tTempData2 = CommandSet.InputDeviceTable(tType).BlockFourValues(tTg * 4 + 2)
                End If
                CmbBox.Items.Clear()
                CmbBox2.Items.Clear()
                ' Bit &H8 takes precedence over &H4 when both are set. Under &H8, a zero value
                ' leaves the value box empty but visible.
                If (tTempData And &H8) > 0 Then
                    CmbBox.Items.Add(StringTable.GetString(36282))
                    CmbBox.SelectedIndex = 0
                    If tTempData2 > 0 Then
                        CmbBox2.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(36650), tTempData2))
                        CmbBox2.SelectedIndex = 0
                    End If
                    CmbBox2.Visible = True
                ElseIf (tTempData And &H4) > 0 Then
                    CmbBox.Items.Add(StringTable.GetString(36292))
                    CmbBox.SelectedIndex = 0
                    If tTempData2 >= 0 Then
                        CmbBox2.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(36664), tTempData2))
                        CmbBox2.SelectedIndex = 0
                    End If
                    CmbBox2.Visible = True
                Else
                    ' Only command &H2 keeps its stored value. Any other plain command is shown
                    ' with &HFF.
                    If tTempData <> &H2 Then tTempData2 = &HFF

                    CmbBox.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(38128), tTempData2))
                    CmbBox.SelectedIndex = 0
                    CmbBox2.Visible = False
                End If
            Next

            'Command 2 (Long)
            For i As Byte = 0 To 1
                If i = 0 Then
                    CmbBox = My.Forms.MainForm.Switch_B_ComboBox_CommLong1
                    CmbBox2 = My.Forms.MainForm.Switch_B_ComboBox_CommLong2
                Else
                    CmbBox = My.Forms.MainForm.Switch_B_ComboBox_CommLong3
                    CmbBox2 = My.Forms.MainForm.Switch_B_ComboBox_CommLong4
                End If
                ' (i << 1) + 1 picks offsets 1 and 3, so group 2 with i = 1 reads entry 11.
                tTempData = CommandSet.InputDeviceTable(tType).BlockThreeValues(tTg * 4 + (i << 1) + 1)
                tTempData2 = CommandSet.InputDeviceTable(tType).BlockFourValues(tTg * 4 + (i << 1) + 1)
                CmbBox.Items.Clear()
                CmbBox2.Items.Clear()
                ' With bit &H8 the long command boxes get the same items as the short ones, and the
                ' value box stays hidden.
                If (tTempData And &H8) > 0 Then
                    CmbBox.Items.Add(StringTable.GetString(36282))
                    CmbBox.SelectedIndex = 0
                    If tTempData2 > 0 Then
                        CmbBox2.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(36650), tTempData2))
                        CmbBox2.SelectedIndex = 0
                    End If
                    CmbBox2.Visible = False
                ElseIf (tTempData And &H4) > 0 Then
                    CmbBox.Items.Add(StringTable.GetString(36292))
                    CmbBox.SelectedIndex = 0
                    If tTempData2 >= 0 Then
                        CmbBox2.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(36664), tTempData2))
                        CmbBox2.SelectedIndex = 0
                    End If
                    CmbBox2.Visible = True
                Else
                    If tTempData <> &H2 Then tTempData2 = &HFF

                    CmbBox.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(38128), tTempData2))
                    CmbBox.SelectedIndex = 0
                    CmbBox2.Visible = False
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
            ' Only the group of the selected sub-tab is written. The other channels keep their
            ' device contents.
            MainFormHelper.SendChannelLevel(CommandSet.SelectedAddress)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10

            ' Destinations go to offsets 0 to 3 and are parsed with code 102, the same code used
            ' to display them.
            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 0, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_B_ComboBox_DesAddr1.Text))
            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 1, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_B_ComboBox_DesAddr2.Text))
            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 2, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_B_ComboBox_DesAddr3.Text))
            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 3, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Switch_B_ComboBox_DesAddr4.Text))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 40

            Dim tTemp As Integer
            ' ToggleAB sets bit 0 and ToggleCD adds bit 1, so both ticked give 3.
            If My.Forms.MainForm.Switch_B_CheckBox_ToggleAB.Checked Then
                tTemp = &H1
            Else
                tTemp = 0
            End If
            If My.Forms.MainForm.Switch_B_CheckBox_ToggleCD.Checked Then
                tTemp += &H2
            Else
                tTemp += 0
            End If
            ' The toggle word is written at the channel index itself, matching LoadWideBlockOne.
            CommissioningModule.SaveWideBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex, tTemp)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 50

            ' Offsets 0 to 3 take Short1, Long1, Short3 and Long3 in turn. This mirrors the
            ' alternating layout read in RefreshSwitchBComboBoxes.
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 0, MainFormHelper.GetModeCode(My.Forms.MainForm.Switch_B_ComboBox_CommShort1.Text))
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 1, MainFormHelper.GetModeCode(My.Forms.MainForm.Switch_B_ComboBox_CommLong1.Text))
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 2, MainFormHelper.GetModeCode(My.Forms.MainForm.Switch_B_ComboBox_CommShort3.Text))
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 3, MainFormHelper.GetModeCode(My.Forms.MainForm.Switch_B_ComboBox_CommLong3.Text))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 70

            ' Each value combines the command text with the text of its value box.
            CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 0,
                                  MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.Switch_B_ComboBox_CommShort1.Text, My.Forms.MainForm.Switch_B_ComboBox_CommShort2.Text))
            CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 1,
                                  MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.Switch_B_ComboBox_CommLong1.Text, My.Forms.MainForm.Switch_B_ComboBox_CommLong2.Text))
            CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 2,
                                  MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.Switch_B_ComboBox_CommShort3.Text, My.Forms.MainForm.Switch_B_ComboBox_CommShort4.Text))
            CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, (CommandSet.SelectedSourceIndex * 4) + 3,
                                  MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.Switch_B_ComboBox_CommLong3.Text, My.Forms.MainForm.Switch_B_ComboBox_CommLong4.Text))
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 90

            ' Fixed pauses of 500 ms before and 100 ms after ResetOutputs come before the
            ' read-back.
            Call DeviceIO.WaitMilliseconds(500)
            Call MainFormHelper.ResetOutputs()
            Call DeviceIO.WaitMilliseconds(100)

            ' Passing 1 as tTtg reads the saved group back before the boxes are redrawn from the
            ' table.
            Call WriteSwitchBSlot(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex, 1)
            Call RefreshSwitchBComboBoxes(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100

        Catch ex As Exception
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try
    End Sub
    '---------------------------------------------------------------------------------

End Module
End Namespace
