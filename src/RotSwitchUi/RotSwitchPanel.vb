Imports TextResources
Imports App.Panels
Imports DaliCommissioning
Imports Device
Imports Device.Protocol

Namespace RotSwitchUi
Module RotSwitchPanel
    '---------------------------------------------------------------------------
    ' This module holds the RotSwitchPanel.LoadRotSwitch() subroutine and its sub routine.

    ' Revision history:
    ' 15.04.2014 File created


    Dim sourceCount As Byte ' Holds the number of SDA present

    ''' <summary>
    ''' Fills the rotary switch tab. It reads master source 0, then one tab per extra source, with 9
    ''' sources at most. Finally it sets FirstSourceIndex and SelectedSourceIndex, which SaveToDevice uses as
    ''' write offsets. refreshMode reaches only the source 0 read.
    ''' </summary>
    Sub LoadRotSwitch(ByVal refreshMode As Byte) 'DisplayRotSwitch
        Try
            'Select the correct tab
            My.Forms.MainForm.TabControlT103.SelectedTab = My.Forms.MainForm.TabControlT103_RotSwitch

            'Read the DALI GTIP parameters
            If (CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits >= 0) Then

                'Get the app control param
                If (CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits And 8) Then
                    ' Only bit 8 of StatusBits drives this box. A negative StatusBits is taken as not read and
                    ' clears it.
                    My.Forms.MainForm.RotSwitch_CheckBox_AppCtrlEnable.Checked = True
                Else
                    My.Forms.MainForm.RotSwitch_CheckBox_AppCtrlEnable.Checked = False
                End If

            Else
                'Default
                My.Forms.MainForm.RotSwitch_CheckBox_AppCtrlEnable.Checked = False
            End If

            'Read the power cycle time
            CommandSet.DeviceQueryPowerCycleNotification(CommandSet.SelectedAddress)

            CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = CommandSet.LastResult

            ' Only exactly 255 ticks the power cycle box. Every other result clears it.
            If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = 255 Then
                My.Forms.MainForm.RotSwitch_CheckBox_PowerCycEnable.Checked = True
            Else
                My.Forms.MainForm.RotSwitch_CheckBox_PowerCycEnable.Checked = False
            End If

            'Enquire the number of sources
            'Extracts the number of sources from the DALI-2 passive node

            'Split on the space so we can extract the sc value from the passive node
            sourceCount = Asc(Split(CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType, StringTable.GetString(38010))(1))

            ' The count is the character code of the second token of ProductType. If ProductType holds no separator,
            ' the index 1 lookup throws. A code above 255 overflows the Byte. Either way the catch
            ' at the end logs it and no tab or field is updated. The log shows the count before
            ' the clamp below, so it can exceed 9.
            DeviceIO.AppendDebugLog(StringTable.GetString(38016) & sourceCount)

            'The maximum source is limited due to GUI space
            If (sourceCount > 9) Then
                ' Capping at 9 keeps tab labels within 1 to 8 and source indices within 2 to 9.
                sourceCount = 9
            End If

            'Always display the first source from the memory
            'Always display the rest of the enabled sources

            ' As the firmware V1075.5.26,only master app or first app be use
            For source As Byte = 0 To 0 Step 1
                ' This loop reads only source 0, and (0 + 1) * 100 / 10 sets the bar to 10.
                My.Forms.MainForm.WaitCircle_ProgressBar.Value = (source + 1) * 100 / 10
                ReadSourceSettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot, source, refreshMode)
            Next


            ''if NoOfSources > 1, The first source must show on the GUI already presenting the first
            ''i.e., no tab(0) to create
            If sourceCount > 1 Then

                ' Tab label n holds source n + 1, so the tabs cover sources 2 to sourceCount and
                ' source 1 is never read here. For example, sourceCount 4 gives labels 1 to 3 for
                ' sources 2 to 4. The literal 2 makes this Integer arithmetic, and the If above
                ' keeps it at 0 or more.
                For tabIndex As Byte = Byte.MinValue To (sourceCount - 2) Step 1

                    Dim matchCount As Byte = 0

                    ' Check the TabPages is exist or not
                    For Each page As System.Windows.Forms.TabPage In My.Forms.MainForm.TabControlT103RotSwitchApp.TabPages

                        If page.Text = StringTable.GetString(38040) & (tabIndex + 1) Then
                            matchCount += 1
                        End If
                    Next

                    ' Matching by label lets repeated calls reuse an existing tab instead of
                    ' adding a duplicate. Only a count of zero matters.
                    If matchCount = 0 Then
                        My.Forms.MainForm.TabControlT103RotSwitchApp.TabPages.Add(StringTable.GetString(38040) & (tabIndex + 1))
                    End If

                    ' Using tabIndex + 2 keeps the bar past the 10 set for source 0. With sourceCount
                    ' capped at 9 it peaks at (7 + 2) * 100 / 10 = 90.
                    My.Forms.MainForm.WaitCircle_ProgressBar.Value = (tabIndex + 2) * 100 / 10

                    ' Extra sources always use refreshMode 0, whatever this call was given. Only
                    ' the source 0 read above uses the caller's value.
                    ReadSourceSettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot, tabIndex + 2, 0)
                Next

                'When there is a pulled out we must remove the tab out
                ' Size of the TabPages

                'If the device remove some source then the source count will less than 9
                If sourceCount < 9 Then

                    'Remove the tab out
                    'As the instrunment change to trigger mode will bring the GUI to master tab

                    For tabIndex As Byte = (sourceCount - 1) To (9 - 2) Step 1

                        ' This removes the tabs labelled sourceCount to 8, which lie beyond those
                        ' created above. For example, sourceCount 4 keeps labels 1 to 3 and
                        ' removes 4 to 8. A count of 9 skips this block because all eight labels
                        ' are in use.
                        DeviceIO.AppendDebugLog(StringTable.GetString(38060) & tabIndex)

                        For Each page As System.Windows.Forms.TabPage In My.Forms.MainForm.TabControlT103RotSwitchApp.TabPages

                            If page.Text = StringTable.GetString(38040) & (tabIndex + 1) Then
                                My.Forms.MainForm.TabControlT103RotSwitchApp.TabPages.Remove(page)
                            End If
                        Next

                        DeviceIO.AppendDebugLog(StringTable.GetString(38086) & tabIndex)
                    Next

                End If

                My.Forms.MainForm.GroupBoxRotSwitchApp2.Visible = True

            Else
                'Only one source
                My.Forms.MainForm.GroupBoxRotSwitchApp2.Visible = False

                'Clear the tab pages
                My.Forms.MainForm.TabControlT103RotSwitchApp.TabPages.Clear()
            End If


            'Set the address index to the first dynamic
            CommandSet.FirstSourceIndex = 0

            'Update the pointer to the source control value registers
            CommandSet.SelectedSourceIndex = My.Forms.MainForm.TabControlT103RotSwitchApp.SelectedIndex + 2

            'Update the GUI to reflect the destination address for the selected source
            RefreshFields(CommandSet.CurrentSlot, CommandSet.FirstSourceIndex)

            'Update the GUI to reflect the destination address for the selected source
            RefreshFields(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)

        Catch ex As Exception
            ' Any failure, a bad source count included, skips the remaining tab updates and the
            ' final redraw. The error is only logged.
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try
    End Sub 'DisplayRotSwitch

    ''' <summary>
    ''' This subroutine reads the destination addresses, lux Vs tc mode, sync dim speed, sync level and tc  
    ''' </summary>
    ''' <param name="address"></param>
    ''' <param name="slot"></param>
    ''' <param name="source"></param>
    ''' <param name="refreshMode"></param>
    ''' <remarks>ComProtocal</remarks>
    Public Sub ReadSourceSettings(ByVal address As Byte, ByVal slot As Byte, ByVal source As Byte, ByVal refreshMode As Byte) 'ReadRotSwitchSourceParam

        Try
            ' When IsRefreshNeeded returns 0 nothing is read, and the table entries keep their
            ' previous values.
            If CommissioningModule.IsRefreshNeeded(slot, refreshMode) <> 0 Then
                '------------------------------------------------------
                'App definition

                'Reading the rotary switch configuration parameters
                CommissioningModule.LoadStatusRegister(address, slot)

                'The source=0, it present master app (bus power supply/indepent supply) config
                'The source=1..9, it present slave app (bus powered supply only) config
                'As the firmware V1075.5.26 only bus power and indepent power will be use, and the dali-2 GUI doing only master app be use

                If (source < 2) Then

                    ' Both master sources read block one entries 0 to 7. These are the same
                    ' indices SaveToDevice writes with SaveCompactBlockOne.
                    CommissioningModule.LoadWideBlockOne(address, slot, 0)
                    CommissioningModule.LoadWideBlockOne(address, slot, 1)
                    CommissioningModule.LoadWideBlockOne(address, slot, 2)
                    CommissioningModule.LoadWideBlockOne(address, slot, 3)
                    CommissioningModule.LoadWideBlockOne(address, slot, 4)
                    CommissioningModule.LoadWideBlockOne(address, slot, 5)
                    CommissioningModule.LoadWideBlockOne(address, slot, 6)
                    CommissioningModule.LoadWideBlockOne(address, slot, 7)

                    ' Only two destination entries are read here, source * 4 and source * 4 + 1.
                    ' That is 0 and 1 for source 0, and 4 and 5 for source 1.
                    CommissioningModule.LoadWideBlockTwo(address, slot, source * 4 + 0)

                    CommissioningModule.LoadWideBlockTwo(address, slot, source * 4 + 1)


                ElseIf (source < 12) Then

                    'Display the GUI for the long addr field selection

                    CommissioningModule.LoadWideBlockTwo(address, slot, source * 4 + 0)

                    ' Sources 2 to 11 use entries source * 4 to source * 4 + 3. For example,
                    ' source 2 reads 8 to 11 and source 9 reads 36 to 39. A source of 12 or more
                    ' reads only the status register.
                    CommissioningModule.LoadWideBlockTwo(address, slot, source * 4 + 1)

                    CommissioningModule.LoadWideBlockTwo(address, slot, source * 4 + 2)

                    CommissioningModule.LoadWideBlockTwo(address, slot, source * 4 + 3)

                    CommissioningModule.LoadWideBlockThree(address, slot, source * 4 + 0)

                    CommissioningModule.LoadWideBlockThree(address, slot, source * 4 + 1)

                    CommissioningModule.LoadWideBlockFour(address, slot, source * 4 + 0)

                    CommissioningModule.LoadWideBlockFour(address, slot, source * 4 + 1)

                    CommissioningModule.LoadWideBlockFive(address, slot, source * 4 + 0)

                    CommissioningModule.LoadWideBlockFive(address, slot, source * 4 + 1)

                End If

            End If


        Catch ex As Exception
            ' Errors are logged and swallowed, so a caller's loop goes on with the next source.
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try


    End Sub 'ReadRotSwitchSourceParam

    ''' <summary>
    ''' Copies one source's table entries into the form. Sources 0 and 1 fill DesAddr1 to DesAddr4
    ''' and the shared value combos. Sources above 1 fill DesAddr5 to DesAddr8 and the address
    ''' status combos. Each combo is cleared and given at most one item, and that item's text is
    ''' what SaveToDevice parses.
    ''' </summary>
    Sub RefreshFields(ByVal slot As Byte, ByVal source As Byte) ' dispRotSwitchSourceParam
        Dim combo As ComboBox
        Dim secondCombo As ComboBox
        Dim idx As Byte
        Dim value As System.Int32

        Try
            If source <= 1 Then
                For idx = 0 To 3 Step 1
                    'Display
                    If (idx = 0) Then
                        combo = My.Forms.MainForm.RotSwitch_ComboBox_DesAddr1
                    ElseIf (idx = 1) Then
                        combo = My.Forms.MainForm.RotSwitch_ComboBox_DesAddr2
                    ElseIf (idx = 2) Then
                        combo = My.Forms.MainForm.RotSwitch_ComboBox_DesAddr3
                    Else
                        combo = My.Forms.MainForm.RotSwitch_ComboBox_DesAddr4
                    End If

                    ' Each source owns four consecutive BlockTwoValues entries; for example, source 1 with idx
                    ' 2 reads BlockTwoValues(6).
                    value = CommandSet.InputDeviceTable(slot).BlockTwoValues((source * 4) + idx)

                    combo.Items.Clear()
                    combo.Items.Add(MainFormHelper.DescribeValue(102, value))
                    combo.SelectedIndex = 0
                Next

                ' A negative OptionFlags leaves the radio buttons and check boxes as they were.
                If (CommandSet.InputDeviceTable(slot).OptionFlags >= 0) Then

                    'Check the lux Vs temp control mode
                    If (CommandSet.InputDeviceTable(slot).OptionFlags And 1) Then
                        ' luxT/temp
                        My.Forms.MainForm.RotSwitch_Radio_PressOnOff.Checked = False
                        ' Bits 1, 2 and 4 of OptionFlags match the modeFlags built in SaveToDevice, so the
                        ' two must change together.
                        My.Forms.MainForm.RotSwitch_Radio_PressLuxTc.Checked = True
                    Else
                        'on/off
                        My.Forms.MainForm.RotSwitch_Radio_PressLuxTc.Checked = False
                        My.Forms.MainForm.RotSwitch_Radio_PressOnOff.Checked = True
                    End If

                    If (CommandSet.InputDeviceTable(slot).OptionFlags And 2) Then
                        My.Forms.MainForm.RotSwitch_CheckBox_SyncDimSpeed.Checked = True
                    Else
                        My.Forms.MainForm.RotSwitch_CheckBox_SyncDimSpeed.Checked = False
                    End If

                    If (CommandSet.InputDeviceTable(slot).OptionFlags And 4) Then
                        My.Forms.MainForm.RotSwitch_CheckBox_SyncLevelTc.Checked = True
                    Else
                        My.Forms.MainForm.RotSwitch_CheckBox_SyncLevelTc.Checked = False
                    End If

                End If

                combo = My.Forms.MainForm.RotSwitch_ComboBox_TcStep
                value = CommandSet.InputDeviceTable(slot).BlockOneValues(0)
                combo.Items.Clear()

                If value >= 0 Then
                    ' The value is shown as value * 100, so 65 shows as 6500. SaveToDevice writes
                    ' back Val of this text divided by 100. A negative value leaves the combo
                    ' empty. An entry whose text lacks the unit text is not written.
                    combo.Items.Add(StringTable.GetString(36658) & (value * 100) & StringTable.GetString(36632))
                    combo.SelectedIndex = 0
                End If


                'Display the coolest
                combo = My.Forms.MainForm.RotSwitch_ComboBox_Coolest
                value = CommandSet.InputDeviceTable(slot).BlockOneValues(1)
                combo.Items.Clear()

                If value >= 0 Then
                    combo.Items.Add(StringTable.GetString(36658) & (value * 100) & StringTable.GetString(36632))
                    combo.SelectedIndex = 0
                End If

                'Display the Warmest
                combo = My.Forms.MainForm.RotSwitch_ComboBox_Warmest
                value = CommandSet.InputDeviceTable(slot).BlockOneValues(2)
                combo.Items.Clear()

                If value >= 0 Then
                    combo.Items.Add(StringTable.GetString(36658) & (value * 100) & StringTable.GetString(36632))
                    combo.SelectedIndex = 0
                End If

                'Display the sync speed fade time
                combo = My.Forms.MainForm.RotSwitch_ComboBox_SyncFadetime
                value = CommandSet.InputDeviceTable(slot).BlockOneValues(3)
                combo.Items.Clear()

                If value >= 0 Then
                    ' The fade time uses its own unit text, and SaveToDevice checks for that same
                    ' text before writing index 3.
                    combo.Items.Add(StringTable.GetString(36658) & (value * 100) & StringTable.GetString(38002))
                    combo.SelectedIndex = 0
                End If

                'Display the Level step
                combo = My.Forms.MainForm.RotSwitch_ComboBox_LevelStep
                value = CommandSet.InputDeviceTable(slot).BlockOneValues(4)
                combo.Items.Clear()

                ' The level step is shown only for 1 to 100 and is written back unscaled. A value
                ' of 0 or above 100 leaves the combo empty.
                If value <= 100 And value >= 1 Then
                    combo.Items.Add(StringTable.GetString(36658) & (value * 1) & StringTable.GetString(36638))
                    combo.SelectedIndex = 0
                End If

                'Display the Minimun Level
                combo = My.Forms.MainForm.RotSwitch_ComboBox_MinLevel
                value = CommandSet.InputDeviceTable(slot).BlockOneValues(5)
                combo.Items.Clear()

                ' Unlike the level step, 0 is accepted here.
                If value <= 100 And value >= 0 Then
                    combo.Items.Add(StringTable.GetString(36658) & (value * 1) & StringTable.GetString(36638))
                    combo.SelectedIndex = 0
                End If

                'Display the Sync tc
                combo = My.Forms.MainForm.RotSwitch_ComboBox_SyncTc
                value = CommandSet.InputDeviceTable(slot).BlockOneValues(6)
                combo.Items.Clear()

                If value >= 0 Then
                    combo.Items.Add(StringTable.GetString(36658) & (value * 100) & StringTable.GetString(36632))
                    combo.SelectedIndex = 0
                End If

                'Display the Sync Level
                combo = My.Forms.MainForm.RotSwitch_ComboBox_SyncLevel
                value = CommandSet.InputDeviceTable(slot).BlockOneValues(7)
                combo.Items.Clear()

                ' The sync level has only a lower bound of 0.
                If value >= 0 Then
                    combo.Items.Add(StringTable.GetString(36658) & (value * 1) & StringTable.GetString(36638))
                    combo.SelectedIndex = 0

                End If

                '-----------------------------------------------------
            ElseIf source > 1 Then

                For idx = 0 To 3 Step 1
                    'Display
                    If (idx = 0) Then
                        combo = My.Forms.MainForm.RotSwitch_ComboBox_DesAddr5
                    ElseIf (idx = 1) Then
                        combo = My.Forms.MainForm.RotSwitch_ComboBox_DesAddr6
                    ElseIf (idx = 2) Then
                        combo = My.Forms.MainForm.RotSwitch_ComboBox_DesAddr7
                    Else
                        combo = My.Forms.MainForm.RotSwitch_ComboBox_DesAddr8
                    End If

                    value = CommandSet.InputDeviceTable(slot).BlockTwoValues((source * 4) + idx)

                    combo.Items.Clear()
                    combo.Items.Add(MainFormHelper.DescribeValue(102, value))
                    combo.SelectedIndex = 0
                Next

                'Display the Short Address Status
                combo = My.Forms.MainForm.RotSwitch_ComboBox_CommShort1
                secondCombo = My.Forms.MainForm.RotSwitch_ComboBox_CommShort2
                value = CommandSet.InputDeviceTable(slot).BlockThreeValues((source * 4) + 0)
                ' BlockThreeValues holds the status bits and BlockFourValues the linked value for the same index: source * 4
                ' for the short address, source * 4 + 1 for the long address.
                Dim linkValue As Int32 = CommandSet.InputDeviceTable(slot).BlockFourValues((source * 4) + 0)
                combo.Items.Clear()
                secondCombo.Items.Clear()

                ' Bit 8 is tested before bit 4, so a status with both bits set shows as the bit 8
                ' case.
                If (value And &H8) > 0 Then
                    combo.Items.Add(StringTable.GetString(36282))
                    combo.SelectedIndex = 0
                    ' Here the linked value must be above 0. In the bit 4 cases 0 is accepted too.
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
                    ' With neither bit set, the linked value goes into the first combo and the
                    ' second combo is hidden.
                    combo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(38128), linkValue))
                    combo.SelectedIndex = 0
                    secondCombo.Visible = False

                End If

                'Display the Long Address Status
                combo = My.Forms.MainForm.RotSwitch_ComboBox_CommLong1
                secondCombo = My.Forms.MainForm.RotSwitch_ComboBox_CommLong2
                value = CommandSet.InputDeviceTable(slot).BlockThreeValues((source * 4) + 1)
                linkValue = CommandSet.InputDeviceTable(slot).BlockFourValues((source * 4) + 1)
                combo.Items.Clear()
                secondCombo.Items.Clear()

                ' When bit 8 is set CommLong1 gets the same items as CommShort1, and the second
                ' combo stays hidden.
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
                    combo.Items.Add(MainFormHelper.ConvertCodeToDisplay(StringTable.GetString(38128), linkValue))
                    combo.SelectedIndex = 0
                    secondCombo.Visible = False
                End If
            End If



        Catch ex As Exception
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try


    End Sub 'dispRotSwitchSourceParam

    ''' <summary>
    ''' Writes the form back in a fixed order. First come the channel level, the mode register and
    ''' the eight block one values, then the FirstSourceIndex destination pair, then the SelectedSourceIndex
    ''' entries. A read-back and redraw follows each half. It relies on SelectedSourceIndex and FirstSourceIndex
    ''' as set by LoadRotSwitch.
    ''' </summary>
    Sub SaveToDevice() 'Set Rotary Switch 

        Try
            Dim modeFlags As Integer

            MainFormHelper.SendChannelLevel(CommandSet.SelectedAddress)

            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10

            ' As the firmware V1087,support master app only, It temporarily scalar the managerment of user level/tc through the master app
            ' As the firmware V1090,user can manage by the multi touch button under the master app or slave app
            modeFlags = 0

            If My.Forms.MainForm.RotSwitch_Radio_PressLuxTc.Checked = True Then
                modeFlags += 1
            End If

            If My.Forms.MainForm.RotSwitch_CheckBox_SyncDimSpeed.Checked = True Then
                modeFlags += 2
            End If

            If My.Forms.MainForm.RotSwitch_CheckBox_SyncLevelTc.Checked = True Then
                modeFlags += 4
            End If

            ' The mode bits are 1 for PressLuxTc, 2 for SyncDimSpeed and 4 for SyncLevelTc. For
            ' example, PressLuxTc with SyncLevelTc gives 5.
            CommissioningModule.SaveSingleRegister(CommandSet.SelectedAddress, CommandSet.CurrentSlot, modeFlags)

            '' As the firmware V1075.5.26,only master app configuration be use, the slave configuration set to "undefined" 
            '' i.e., the slave config = master config

            'Write the color tc rate
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 20


            'Write the tc step

            If (My.Forms.MainForm.RotSwitch_ComboBox_TcStep.Text.Contains(StringTable.GetString(36632))) Then

                ' Each value is written only when its combo text holds the unit text RefreshFields
                ' appends. For example, 6500 is written as 65.
                CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 0, Val(My.Forms.MainForm.RotSwitch_ComboBox_TcStep.Text) / 100)
            End If

            'Write the coolest
            If (My.Forms.MainForm.RotSwitch_ComboBox_Coolest.Text.Contains(StringTable.GetString(36632))) Then

                CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 1, Val(My.Forms.MainForm.RotSwitch_ComboBox_Coolest.Text) / 100)
            End If

            'Write the warmest
            If (My.Forms.MainForm.RotSwitch_ComboBox_Warmest.Text.Contains(StringTable.GetString(36632))) Then

                CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 2, Val(My.Forms.MainForm.RotSwitch_ComboBox_Warmest.Text) / 100)
            End If

            'Write the Sync Fading time
            If (My.Forms.MainForm.RotSwitch_ComboBox_SyncFadetime.Text.Contains(StringTable.GetString(38002))) Then

                CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 3, Val(My.Forms.MainForm.RotSwitch_ComboBox_SyncFadetime.Text) / 100)
            End If

            'Write the Level step
            If (My.Forms.MainForm.RotSwitch_ComboBox_LevelStep.Text.Contains(StringTable.GetString(36638))) Then

                CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 4, Val(My.Forms.MainForm.RotSwitch_ComboBox_LevelStep.Text) / 1)
            End If

            'Write the Minimun Level
            If (My.Forms.MainForm.RotSwitch_ComboBox_MinLevel.Text.Contains(StringTable.GetString(36638))) Then

                CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 5, Val(My.Forms.MainForm.RotSwitch_ComboBox_MinLevel.Text) / 1)
            End If

            'Write the Sync tc
            If (My.Forms.MainForm.RotSwitch_ComboBox_SyncTc.Text.Contains(StringTable.GetString(36632))) Then

                CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 6, Val(My.Forms.MainForm.RotSwitch_ComboBox_SyncTc.Text) / 100)
            End If

            'Write the Sync Level
            If (My.Forms.MainForm.RotSwitch_ComboBox_SyncLevel.Text.Contains(StringTable.GetString(36638))) Then

                CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 7, Val(My.Forms.MainForm.RotSwitch_ComboBox_SyncLevel.Text) / 1)
            End If

            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 30

            'Set the directed addr 1 and 2 registers
            CommissioningModule.SaveCompactBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 0 + (CommandSet.FirstSourceIndex * 4), MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.RotSwitch_ComboBox_DesAddr1.Text))
            ' These are entries 0 and 1 offset by FirstSourceIndex * 4. With FirstSourceIndex left at 0 by
            ' LoadRotSwitch they are entries 0 and 1.
            CommissioningModule.SaveCompactBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 1 + (CommandSet.FirstSourceIndex * 4), MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.RotSwitch_ComboBox_DesAddr2.Text))

            CommandSet.DeviceSavePersistentVariables(CommandSet.SelectedAddress)
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 40
            ' The waits are fixed times and finish before the read-back of source FirstSourceIndex
            ' below.
            DeviceIO.WaitMilliseconds(500)

            MainFormHelper.ResetOutputs()
            DeviceIO.WaitMilliseconds(100)

            '' As the firmware V1075.5.26,only master app configuration be use, the slave configuration set to "undefined" 
            '' i.e., the slave config = master config

            ReadSourceSettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.FirstSourceIndex, 1)
            ' When FirstSourceIndex is 0 or 1 this redraw replaces the DesAddr1 to DesAddr4 combos and
            ' the eight value combos with what was just read back. Every later line that reads
            ' those controls therefore sees the read-back text and not the
            ' text present when the save began.
            RefreshFields(CommandSet.CurrentSlot, CommandSet.FirstSourceIndex)

            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 50

            ' These are entries SelectedSourceIndex * 4 + 0 to + 3. SelectedSourceIndex 2, the first tab, gives 8
            ' to 11, the same range ReadSourceSettings reads for source 2.
            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 0 + (CommandSet.SelectedSourceIndex * 4), MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.RotSwitch_ComboBox_DesAddr5.Text))

            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 1 + (CommandSet.SelectedSourceIndex * 4), MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.RotSwitch_ComboBox_DesAddr6.Text))

            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 2 + (CommandSet.SelectedSourceIndex * 4), MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.RotSwitch_ComboBox_DesAddr7.Text))

            CommissioningModule.SaveWideBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 3 + (CommandSet.SelectedSourceIndex * 4), MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.RotSwitch_ComboBox_DesAddr8.Text))

            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 60
            '' Short Address and Long Address Mask

            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 0 + (CommandSet.SelectedSourceIndex * 4), MainFormHelper.GetModeCode(My.Forms.MainForm.RotSwitch_ComboBox_CommShort1.Text))
            CommissioningModule.SaveWideBlockThree(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 1 + (CommandSet.SelectedSourceIndex * 4), MainFormHelper.GetModeCode(My.Forms.MainForm.RotSwitch_ComboBox_CommLong1.Text))

            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 70
            '' Long Address Status
            CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 0 + (CommandSet.SelectedSourceIndex * 4), MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.RotSwitch_ComboBox_CommShort1.Text, My.Forms.MainForm.RotSwitch_ComboBox_CommShort2.Text))
            ' Block four combines each status combo with its second combo into one code.
            CommissioningModule.SaveWideBlockFour(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 1 + (CommandSet.SelectedSourceIndex * 4), MainFormHelper.ConvertDisplayToCode(My.Forms.MainForm.RotSwitch_ComboBox_CommLong1.Text, My.Forms.MainForm.RotSwitch_ComboBox_CommLong2.Text))

            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 90

            'Add some time
            DeviceIO.WaitMilliseconds(500)

            'Add the receive frame here
            MainFormHelper.ResetOutputs()
            DeviceIO.WaitMilliseconds(100)
            ' Read back with refreshMode 1 and redrawn as for FirstSourceIndex above, so the fields end
            ' up showing what the device returns.
            ReadSourceSettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex, 1)
            RefreshFields(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)

            My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100


        Catch ex As Exception
            ' Any exception stops the save at that step. Earlier writes are not undone, and the
            ' progress bar keeps its last value.
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try


    End Sub 'SetRotSwitch

End Module
End Namespace
