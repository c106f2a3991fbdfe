' Shows and saves the rotary settings on the main form's rotary tab for the input device at
' CommandSet.SelectedAddress, held in InputDeviceTable(CommandSet.CurrentSlot). LoadRotaryPage
' switches to the tab and sets the two enable checkboxes. It then calls ReadRotarySettings for
' pages 0 and 1, which run CommissioningModule's load routines, and has RefreshRotaryControls show
' page 0. RefreshRotaryControls only reads the table and fills controls. SaveRotarySettings turns
' control states and combo texts back into values, writes them, then reads back and redisplays
' page SelectedSourceIndex. WaitCircle_ProgressBar tracks both the load and the save.
Imports App.Panels
Imports Device
Imports Device.Protocol
Imports DaliCommissioning
Imports TextResources

Namespace RotaryPanel
Module RotaryPanelView


    ''' <summary>
    ''' refreshMode is passed unchanged to each ReadRotarySettings call, where IsRefreshNeeded
    ''' decides whether anything is loaded. Both pages are read before anything is shown.
    ''' </summary>
    Sub LoadRotaryPage(ByVal refreshMode As Byte)

        My.Forms.MainForm.TabControlT103.SelectedTab = My.Forms.MainForm.TabControlT103_Rot

        ' A negative StatusBits is treated as not read, so the box is cleared rather than tested.
        ' Otherwise bit &H8 drives the box.
        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits >= 0 Then
            If (CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits And &H8) Then
                My.Forms.MainForm.Rot_CheckBox_AppCtrlEnable.Checked = True
            Else
                My.Forms.MainForm.Rot_CheckBox_AppCtrlEnable.Checked = False
            End If
        Else
            My.Forms.MainForm.Rot_CheckBox_AppCtrlEnable.Checked = False
        End If

        ' The query goes to SelectedAddress, but its answer is stored under CurrentSlot, so the
        ' two must refer to the same device.
        CommandSet.DeviceQueryPowerCycleNotification(CommandSet.SelectedAddress)

        ' The query returns its answer through LastResult. It is kept in PowerCycleFlag so the table matches
        ' the checkbox.
        CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = CommandSet.LastResult
        ' Only 255 ticks the box; 0 or any other answer clears it.
        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = 255 Then
            My.Forms.MainForm.Rot_CheckBox_PowerCycEnable.Checked = True
        Else
            My.Forms.MainForm.Rot_CheckBox_PowerCycEnable.Checked = False
        End If

        For pageIndex As Byte = 0 To 1
            ' The bar is set before each read: (0+1)*100/2 = 50 before page 0 and (1+1)*100/2 =
            ' 100 before page 1, so it is already full while the last read runs.
            My.Forms.MainForm.WaitCircle_ProgressBar.Value = ((pageIndex + 1) * 100) / 2
            ReadRotarySettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot, pageIndex, refreshMode)
        Next pageIndex

        ' The display always starts on page 0 after a load. The save writes the target entries of
        ' page SelectedSourceIndex.
        CommandSet.SelectedSourceIndex = 0
        RefreshRotaryControls(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
    End Sub


    ''' <summary>
    ''' Returns at once when IsRefreshNeeded gives 0. Otherwise it loads the single register, all
    ''' eight block-one entries and two block-two entries for the page. Block one does not depend on
    ''' page, so it is loaded again for each page.
    ''' </summary>
    Sub ReadRotarySettings(ByVal address As Byte, ByVal slot As Byte, ByVal page As Byte, ByVal refreshMode As Byte)

        If CommissioningModule.IsRefreshNeeded(slot, refreshMode) = 0 Then
            Exit Sub
        End If

        CommissioningModule.LoadSingleRegister(address, slot)
        CommissioningModule.LoadCompactBlockOne(address, slot, 0)
        CommissioningModule.LoadCompactBlockOne(address, slot, 1)
        CommissioningModule.LoadCompactBlockOne(address, slot, 2)
        CommissioningModule.LoadCompactBlockOne(address, slot, 3)
        CommissioningModule.LoadCompactBlockOne(address, slot, 4)
        CommissioningModule.LoadCompactBlockOne(address, slot, 5)
        CommissioningModule.LoadCompactBlockOne(address, slot, 6)
        CommissioningModule.LoadCompactBlockOne(address, slot, 7)
        ' Block-two entries are grouped four per page: page 0 loads entries 0 and 1, page 1 loads
        ' entries 4 and 5.
        CommissioningModule.LoadCompactBlockTwo(address, slot, page * 4 + 0)
        CommissioningModule.LoadCompactBlockTwo(address, slot, page * 4 + 1)

    End Sub

    ''' <summary>
    ''' Reads only InputDeviceTable(slot) and sends nothing. Each combo is rebuilt with at most one
    ''' item, the stored value, so its list holds just the current setting.
    ''' </summary>
    Sub RefreshRotaryControls(ByVal slot As Byte, ByVal page As Byte)

        Dim combo As ComboBox
        Dim i As Integer = 0
        Dim value As Integer

        For i = 0 To 1

            If i = 0 Then
                combo = My.Forms.MainForm.Rot_ComboBox_DesAddr1
            ElseIf i = 1 Then
                combo = My.Forms.MainForm.Rot_ComboBox_DesAddr2
            ElseIf i = 2 Then
                combo = My.Forms.MainForm.Rot_ComboBox_DesAddr3
            Else
                combo = My.Forms.MainForm.Rot_ComboBox_DesAddr4
            End If

            ' Uses the same page*4+i layout as ReadRotarySettings: page 1 with i = 1 reads
            ' BlockTwoValues(5).
            value = CommandSet.InputDeviceTable(slot).BlockTwoValues(page * 4 + i)

            combo.Items.Clear()
            ' SaveRotarySettings parses this text with ParseCodeByte and the same code 102.
            combo.Items.Add(MainFormHelper.DescribeValue(102, value))
            combo.SelectedIndex = 0

        Next i

        ' A negative OptionFlags leaves the radios and sync boxes as they were. Bits &H1, &H2 and &H4 match
        ' the bits SaveRotarySettings adds up.
        If CommandSet.InputDeviceTable(slot).OptionFlags >= 0 Then

            If (CommandSet.InputDeviceTable(slot).OptionFlags And &H1) Then
                My.Forms.MainForm.Rot_Radio_PressOnOff.Checked = False
                My.Forms.MainForm.Rot_Radio_PressLuxTc.Checked = True
            Else
                My.Forms.MainForm.Rot_Radio_PressLuxTc.Checked = False
                My.Forms.MainForm.Rot_Radio_PressOnOff.Checked = True
            End If


            If (CommandSet.InputDeviceTable(slot).OptionFlags And &H2) Then
                My.Forms.MainForm.Rot_CheckBox_SyncDimSpeed.Checked = True
            Else
                My.Forms.MainForm.Rot_CheckBox_SyncDimSpeed.Checked = False
            End If

            If (CommandSet.InputDeviceTable(slot).OptionFlags And &H4) Then
                My.Forms.MainForm.Rot_CheckBox_SyncLevelTc.Checked = True
            Else
                My.Forms.MainForm.Rot_CheckBox_SyncLevelTc.Checked = False
            End If

        End If

        ' Each block-one entry 0 to 7 feeds one combo. The text is a prefix string, the scaled
        ' value, then a unit string. Entries 0, 1, 2 and 6 are multiplied by 100 with unit 36632,
        ' entry 3 by 100 with unit 38002, and entries 4, 5 and 7 are unscaled with unit 36638. A
        ' stored 27 in entry 0 shows 2700. A negative value leaves the combo with no item.
        combo = My.Forms.MainForm.Rot_ComboBox_TcStep
        value = CommandSet.InputDeviceTable(slot).BlockOneValues(0)
        combo.Items.Clear()
        If value >= 0 Then
            combo.Items.Add(StringTable.GetString(36658) & CStr(value * 100) & StringTable.GetString(36632))
            combo.SelectedIndex = 0
        End If

        combo = My.Forms.MainForm.Rot_ComboBox_Coolest
        value = CommandSet.InputDeviceTable(slot).BlockOneValues(1)
        combo.Items.Clear()
        If value >= 0 Then
            combo.Items.Add(StringTable.GetString(36658) & CStr(value * 100) & StringTable.GetString(36632))
            combo.SelectedIndex = 0
        End If

        combo = My.Forms.MainForm.Rot_ComboBox_Warmest
        value = CommandSet.InputDeviceTable(slot).BlockOneValues(2)
        combo.Items.Clear()
        If value >= 0 Then
            combo.Items.Add(StringTable.GetString(36658) & CStr(value * 100) & StringTable.GetString(36632))
            combo.SelectedIndex = 0
        End If

        combo = My.Forms.MainForm.Rot_ComboBox_SyncFadetime
        value = CommandSet.InputDeviceTable(slot).BlockOneValues(3)
        combo.Items.Clear()
        If value >= 0 Then
            combo.Items.Add(StringTable.GetString(36658) & CStr(value * 100) & StringTable.GetString(38002))
            combo.SelectedIndex = 0
        End If

        combo = My.Forms.MainForm.Rot_ComboBox_LevelStep
        value = CommandSet.InputDeviceTable(slot).BlockOneValues(4)
        combo.Items.Clear()
        ' Level step is shown only for 1 to 100, so 0 or 101 leaves the combo empty. Min level at
        ' the next entry also accepts 0.
        If value <= 100 And value >= 1 Then
            combo.Items.Add(StringTable.GetString(36658) & CStr(value * 1) & StringTable.GetString(36638))
            combo.SelectedIndex = 0
        End If

        combo = My.Forms.MainForm.Rot_ComboBox_MinLevel
        value = CommandSet.InputDeviceTable(slot).BlockOneValues(5)
        combo.Items.Clear()
        If value <= 100 And value >= 0 Then
            combo.Items.Add(StringTable.GetString(36658) & CStr(value * 1) & StringTable.GetString(36638))
            combo.SelectedIndex = 0
        End If

        combo = My.Forms.MainForm.Rot_ComboBox_SyncTc
        value = CommandSet.InputDeviceTable(slot).BlockOneValues(6)
        combo.Items.Clear()
        If value >= 0 Then
            combo.Items.Add(StringTable.GetString(36658) & CStr(value * 100) & StringTable.GetString(36632))
            combo.SelectedIndex = 0
        End If

        combo = My.Forms.MainForm.Rot_ComboBox_SyncLevel
        value = CommandSet.InputDeviceTable(slot).BlockOneValues(7)
        combo.Items.Clear()
        If value >= 0 Then
            combo.Items.Add(StringTable.GetString(36658) & CStr(value * 1) & StringTable.GetString(36638))
            combo.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Writes in this order: channel level, option register, block-one entries, two block-two
    ''' entries, then DeviceSavePersistentVariables. After that it resets outputs, reads back and
    ''' redisplays. The progress bar steps through 10, 20, 70, 90 and 100.
    ''' </summary>
    Sub SaveRotarySettings()

        Dim value As Integer

        MainFormHelper.SendChannelLevel(CommandSet.SelectedAddress)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 10

        ' The option bits are rebuilt from the controls. With LuxTc and SyncLevelTc ticked and
        ' SyncDimSpeed clear, the value is 1+4 = 5. Choosing PressOnOff adds nothing, so bit &H1
        ' stays clear.
        value = 0

        If My.Forms.MainForm.Rot_Radio_PressLuxTc.Checked = True Then
            value = value + 1
        End If

        If My.Forms.MainForm.Rot_CheckBox_SyncDimSpeed.Checked = True Then
            value = value + 2
        End If

        If My.Forms.MainForm.Rot_CheckBox_SyncLevelTc.Checked = True Then
            value = value + 4
        End If

        CommissioningModule.SaveSingleRegister(CommandSet.SelectedAddress, CommandSet.CurrentSlot, value)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 20

        ' An entry is written only if its combo text contains the unit string
        ' RefreshRotaryControls appended. A combo left without an item at refresh sends nothing
        ' for that entry. The value sent is Val of the text divided by the display scale, so text
        ' whose number reads 2700 saves 27.
        If My.Forms.MainForm.Rot_ComboBox_TcStep.Text.Contains(StringTable.GetString(36632)) Then
            CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 0, Val(My.Forms.MainForm.Rot_ComboBox_TcStep.Text) / 100)
        End If

        If My.Forms.MainForm.Rot_ComboBox_Coolest.Text.Contains(StringTable.GetString(36632)) Then
            CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 1, Val(My.Forms.MainForm.Rot_ComboBox_Coolest.Text) / 100)
        End If

        If My.Forms.MainForm.Rot_ComboBox_Warmest.Text.Contains(StringTable.GetString(36632)) Then
            CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 2, Val(My.Forms.MainForm.Rot_ComboBox_Warmest.Text) / 100)
        End If

        If My.Forms.MainForm.Rot_ComboBox_SyncFadetime.Text.Contains(StringTable.GetString(38002)) Then
            CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 3, Val(My.Forms.MainForm.Rot_ComboBox_SyncFadetime.Text) / 100)
        End If

        ' Entries 4, 5 and 7 are divided by 1, matching their unscaled display.
        If My.Forms.MainForm.Rot_ComboBox_LevelStep.Text.Contains(StringTable.GetString(36638)) Then
            CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 4, Val(My.Forms.MainForm.Rot_ComboBox_LevelStep.Text) / 1)
        End If

        If My.Forms.MainForm.Rot_ComboBox_MinLevel.Text.Contains(StringTable.GetString(36638)) Then
            CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 5, Val(My.Forms.MainForm.Rot_ComboBox_MinLevel.Text) / 1)
        End If

        If My.Forms.MainForm.Rot_ComboBox_SyncTc.Text.Contains(StringTable.GetString(36632)) Then
            CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 6, Val(My.Forms.MainForm.Rot_ComboBox_SyncTc.Text) / 100)
        End If

        If My.Forms.MainForm.Rot_ComboBox_SyncLevel.Text.Contains(StringTable.GetString(36638)) Then
            CommissioningModule.SaveCompactBlockOne(CommandSet.SelectedAddress, CommandSet.CurrentSlot, 7, Val(My.Forms.MainForm.Rot_ComboBox_SyncLevel.Text) / 1)
        End If


        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 70

        ' The entry indices match the ones RefreshRotaryControls reads for page SelectedSourceIndex.
        CommissioningModule.SaveCompactBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex * 4 + 0, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Rot_ComboBox_DesAddr1.Text))
        ' Only entries SelectedSourceIndex*4+0 and +1 are written, so page 1 writes entries 4 and
        ' 5.
        CommissioningModule.SaveCompactBlockTwo(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex * 4 + 1, MainFormHelper.ParseCodeByte(102, My.Forms.MainForm.Rot_ComboBox_DesAddr2.Text))

        ' Comes after every register and block write in this method.
        CommandSet.DeviceSavePersistentVariables(CommandSet.SelectedAddress)
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 90

        DeviceIO.WaitMilliseconds(500)
        MainFormHelper.ResetOutputs()
        DeviceIO.WaitMilliseconds(100)
        ' The read-back passes refreshMode 1 to IsRefreshNeeded and covers only page
        ' SelectedSourceIndex. That same page is redisplayed, so the controls show the table as it
        ' stands after the save.
        ReadRotarySettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex, 1)
        RefreshRotaryControls(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)

        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 100

    End Sub

End Module
End Namespace
