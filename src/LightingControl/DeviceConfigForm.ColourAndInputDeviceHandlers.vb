' Event handlers for a device configuration form that drive lighting devices through the
' CommandSet command layer. They cover direct levels, scenes and stored parameters for one
' address, colour temperature, group membership and settings for switch and sensor input devices.
' Commands that store a value first load it into DTR registers and then send the store command.
' Many handlers then query the device and let CommandSet.LastResult decide what the UI shows.
' Shared selection state (SelectedAddress, CurrentSlot, SelectedSourceIndex) and the per-slot
' caches ChannelStates and InputDeviceTable all live in CommandSet; the list handlers here rebuild
' their combo box on each Enter and reselect the item whose text equals the previous text.
Imports TextResources
Imports App.DeviceTree
Imports App.Panels
Imports DaliCommissioning
Imports Device
Imports Device.Protocol
Imports SwitchUi

Namespace LightingControl
Partial Public Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the track bar level as a direct arc power to the address chosen in the address combo.
    ''' Nothing is sent when the combo is empty or its text contains the string-table marker; the
    ''' address byte comes from ParseCodeByte with code 102.
    ''' </summary>
    Private Sub ApplyLevelToAddress(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ctrl_Button_T102Send.Click
        Dim iT102Addr As Byte
        Dim sT102Value As String

        sT102Value = Ctrl_ComboBox_T102Addr.Text
        If sT102Value <> "" And Not sT102Value.Contains(StringTable.GetString(36306)) Then
            iT102Addr = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
            CommandSet.DirectArcPower(iT102Addr, Ctrl_TrackBar_T102Level.Value)
        End If
    End Sub

    ''' <summary>
    ''' Only the label changes while scrolling; the level reaches the device when the send button is
    ''' clicked.
    ''' </summary>
    Private Sub UpdateAddressLevelLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ctrl_TrackBar_T102Level.Scroll
        Ctrl_Label_T102Level.Text = MainFormHelper.FormatValue(0, Ctrl_TrackBar_T102Level.Value)
    End Sub

    ''' <summary>
    ''' Recalls the typed scene on the chosen address, using the same empty-text and marker guard as
    ''' ApplyLevelToAddress.
    ''' </summary>
    Private Sub RecallAddressScene(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ctrl_Button_T102Recall.Click
        Try
            Dim iT102Addr, iT102Scene As Byte
            Dim sT102Value As String

            sT102Value = Ctrl_ComboBox_T102Addr.Text
            If sT102Value <> "" And Not sT102Value.Contains(StringTable.GetString(36306)) Then
                iT102Addr = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
                ' The scene number comes from characters 8 and 9 of the scene text, and text that
                ' does not parse gives scene 0. Any exception in this handler is logged, with no
                ' message box.
                iT102Scene = Val(Mid(Ctrl_ComboBox_T102Scene.Text, 8, 2))
                CommandSet.GoToScene(iT102Addr, iT102Scene)
            End If
        Catch ex As Exception
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes each filled-in parameter combo to the chosen address. Each setting is a pair: SetDtr0
    ''' loads the number parsed from the text before the marker, then the matching Set command
    ''' stores it. The pair must stay together and in this order, or a command would store whatever
    ''' DTR0 held before. Empty combos are skipped, and the wait circle is shown around the whole
    ''' sequence.
    ''' </summary>
    Private Sub SaveAddressParameters(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ctrl_Button_T102Save.Click
        Dim iT102Addr As Byte
        Dim sT102Value As String

        sT102Value = Ctrl_ComboBox_T102Addr.Text
        If sT102Value <> "" And Not sT102Value.Contains(StringTable.GetString(36306)) Then
            MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38974))
            iT102Addr = MainFormHelper.ParseCodeByte(102, sT102Value)
            ' Address 0 is skipped; because the address is a Byte, the upper bound always holds,
            ' so every other parsed address passes.
            If iT102Addr > 0 And iT102Addr <= 255 Then
                WaitCircle_ProgressBar.Value = 100
                If Not Ctrl_ComboBox_T102MaxLevel.Text = "" Then
                    CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(Ctrl_ComboBox_T102MaxLevel.Text, StringTable.GetString(36644)))
                    CommandSet.SetMaxLevel(iT102Addr)
                End If
                If Not Ctrl_ComboBox_T102MinLevel.Text = "" Then
                    CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(Ctrl_ComboBox_T102MinLevel.Text, StringTable.GetString(36644)))
                    CommandSet.SetMinLevel(iT102Addr)
                End If
                If Not Ctrl_ComboBox_T102PowerOnlevel.Text = "" Then
                    CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(Ctrl_ComboBox_T102PowerOnlevel.Text, StringTable.GetString(36644)))
                    CommandSet.SetPowerOnLevel(iT102Addr)
                End If
                If Not Ctrl_ComboBox_T102SystemFailureLevel.Text = "" Then
                    CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(Ctrl_ComboBox_T102SystemFailureLevel.Text, StringTable.GetString(36644)))
                    CommandSet.SetSystemFailureLevel(iT102Addr)
                End If
                If Not Ctrl_ComboBox_T102FadeTime.Text = "" Then
                    CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(Ctrl_ComboBox_T102FadeTime.Text, StringTable.GetString(36644)))
                    CommandSet.SetFadeTime(iT102Addr)
                End If
                If Not Ctrl_ComboBox_T102FadeRate.Text = "" Then
                    CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(Ctrl_ComboBox_T102FadeRate.Text, StringTable.GetString(36644)))
                    CommandSet.SetFadeRate(iT102Addr)
                End If

            End If
            ' Reached whether or not the address passed the check, so the wait circle is hidden on
            ' both paths.
            MainFormHelper.HideWaitCircle()
        End If
    End Sub

    ''' <summary>
    ''' Sends level 254 to the selected address, then shows the cached MaxLevel of the current slot
    ''' in the label and track bar instead of 254. The cache is not re-read from the device here.
    ''' </summary>
    Private Sub SetLevelToMaximum(ByVal sender As Object, ByVal e As System.EventArgs) Handles T209_Button_Max.Click
        CommandSet.DirectArcPower(CommandSet.SelectedAddress, 254)
        T209_Label_Level.Text = MainFormHelper.FormatValue(0, CommandSet.ChannelStates(CommandSet.CurrentSlot).MaxLevel)
        T209_TrackBar_Level.Value = CommandSet.ChannelStates(CommandSet.CurrentSlot).MaxLevel
    End Sub

    Private Sub SetLevelToMinimum(ByVal sender As Object, ByVal e As System.EventArgs) Handles T209_Button_Min.Click
        ' Sends level 1; as with the maximum button, the UI shows the cached MinLevel of the
        ' current slot, not the value sent.
        CommandSet.DirectArcPower(CommandSet.SelectedAddress, 1)
        T209_Label_Level.Text = MainFormHelper.FormatValue(0, CommandSet.ChannelStates(CommandSet.CurrentSlot).MinLevel) 'refresh the lable as SC4will set the level as its)(>0xFE)
        T209_TrackBar_Level.Value = CommandSet.ChannelStates(CommandSet.CurrentSlot).MinLevel
    End Sub
    Private Sub SetLevelToOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles T209_Button_Off.Click
        ' Level 0 is shown directly, without consulting the cache.
        CommandSet.DirectArcPower(CommandSet.SelectedAddress, 0)
        T209_Label_Level.Text = MainFormHelper.FormatValue(0, 0)    'refresh the lable as SC4will set the level as its 0)
        T209_TrackBar_Level.Value = 0
    End Sub

    ''' <summary>
    ''' Sends the level first, then a colour temperature. The track bar value is turned into mirek
    ''' by integer division, and the 16-bit mirek goes high byte to DTR1 and low byte to DTR0.
    ''' Example: 2700 gives 1000000 \ 2700 = 370, so DTR1 = 1 and DTR0 = 114; 4000 gives 250, so
    ''' DTR1 = 0 and DTR0 = 250. EnableDeviceType(8) comes before the colour commands, and the
    ''' temporary value takes effect only with ColourActivate.
    ''' </summary>
    Private Sub SendColorTemperature(ByVal sender As Object, ByVal e As System.EventArgs) Handles T209_Button_Send.Click
        Dim mirek As Integer

        CommandSet.DirectArcPower(CommandSet.SelectedAddress, T209_TrackBar_Level.Value)
        mirek = 1000000 \ T209_TrackBar_Tc.Value
        CommandSet.SetDtr1(mirek \ 256)
        CommandSet.SetDtr0(mirek Mod 256)
        CommandSet.EnableDeviceType(8)
        CommandSet.ColourSetTemporaryColourTemperature(CommandSet.SelectedAddress)
        CommandSet.ColourActivate(CommandSet.SelectedAddress)
    End Sub

    ''' <summary>
    ''' Rebuilds the list on each Enter with 390 entries from FormatPeriod(111) to
    ''' FormatPeriod(500), plus one entry for &amp;HFFFF, then reselects the previous text. The
    ''' index is the value minus 111, so 111 is index 0, 500 is index 389 and the &amp;HFFFF entry
    ''' is index 390. If the previous text matches nothing, the index stays 0 and the first entry is
    ''' selected.
    ''' </summary>
    Private Sub FillColourTemperatureList(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                T209_ComboBox_WarmLed.Enter, T209_ComboBox_Scene30.Enter, T209_ComboBox_Warmest.Enter, _
                T209_ComboBox_Scene31.Enter, T209_ComboBox_Scene24.Enter, T209_ComboBox_Scene23.Enter, _
                T209_ComboBox_Scene22.Enter, T209_ComboBox_Scene21.Enter, T209_ComboBox_Scene20.Enter, _
                T209_ComboBox_Scene29.Enter, T209_ComboBox_Scene28.Enter, T209_ComboBox_Scene27.Enter, _
                T209_ComboBox_Scene26.Enter, T209_ComboBox_Scene25.Enter, T209_ComboBox_Scene19.Enter, _
                T209_ComboBox_Scene18.Enter, T209_ComboBox_Scene17.Enter, T209_ComboBox_Scene16.Enter, _
                T209_ComboBox_CoolLed.Enter, T209_ComboBox_Coolest.Enter, _
                T209_ComboBox_PowerOnTc.Enter, T209_ComboBox_SystemFailureTc.Enter

        Dim i As Integer
        Dim sT209ColorValue As String
        Dim sOrgColorValue As String
        Dim iIndexOfOrgColor As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgColorValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 111 To 500  '（111～500）；
            sT209ColorValue = MainFormHelper.FormatPeriod(i)
            ThisComboBox.Items.Add(sT209ColorValue)
            If sT209ColorValue = sOrgColorValue Then
                iIndexOfOrgColor = i - 111
            End If
        Next
        sT209ColorValue = MainFormHelper.FormatPeriod(&HFFFF)
        ThisComboBox.Items.Add(sT209ColorValue)
        If sT209ColorValue = sOrgColorValue Then
            iIndexOfOrgColor = 390  ' (500 - 111)+1
        End If

        ThisComboBox.SelectedIndex = iIndexOfOrgColor
    End Sub

    Private Sub UpdateLevelLabelFromTrackBar(ByVal sender As Object, ByVal e As System.EventArgs) Handles T209_TrackBar_Level.Scroll
        T209_Label_Level.Text = MainFormHelper.FormatValue(0, T209_TrackBar_Level.Value)
    End Sub
    Private Sub UpdateTcLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles T209_TrackBar_Tc.Scroll
        T209_Label_Tc.Text = T209_TrackBar_Tc.Value
    End Sub

    ''' <summary>
    ''' T103事件
    ''' </summary>
    Private Sub OnTabSelectedRefresh(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControlT103Switch.Selected
        ' Resets the switch page layout each time a tab of this control is selected.
        SwitchPageLoader.ResetLayout()
    End Sub

    ''' <summary>
    ''' The short-address list is built by FillComboBox with code 103.
    ''' </summary>
    Private Sub FillDeviceShortAddresses(ByVal sender As Object, ByVal e As System.EventArgs) Handles T103_ComboBox_ShortAddr.Enter
        MainFormHelper.FillComboBox(103, sender)
    End Sub

    ''' <summary>
    ''' Adds the selected device to, or removes it from, the group whose button was clicked, then
    ''' confirms by reading the group state back. Tab103Buttons index i is the group number 0 to 31.
    ''' A button coloured other than Gainsboro counts as a member and is removed; a Gainsboro button
    ''' is added.
    ''' </summary>
    Private Sub ToggleDeviceGroupMembership(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
       T103_Button_Group0.Click, T103_Button_Group1.Click, T103_Button_Group2.Click, T103_Button_Group3.Click, _
    T103_Button_Group4.Click, T103_Button_Group5.Click, T103_Button_Group6.Click, T103_Button_Group7.Click, _
    T103_Button_Group8.Click, T103_Button_Group9.Click, T103_Button_Group10.Click, T103_Button_Group11.Click, _
    T103_Button_Group12.Click, T103_Button_Group13.Click, T103_Button_Group14.Click, T103_Button_Group15.Click, _
    T103_Button_Group16.Click, T103_Button_Group17.Click, T103_Button_Group18.Click, T103_Button_Group19.Click, _
    T103_Button_Group20.Click, T103_Button_Group21.Click, T103_Button_Group22.Click, T103_Button_Group23.Click, _
    T103_Button_Group24.Click, T103_Button_Group25.Click, T103_Button_Group26.Click, T103_Button_Group27.Click, _
    T103_Button_Group28.Click, T103_Button_Group29.Click, T103_Button_Group30.Click, T103_Button_Group31.Click


        Dim i As Byte
        Dim groupBits As Long

        For i = 0 To 31

            If sender.Equals(MainFormHelper.Tab103Buttons(i)) Then
                If MainFormHelper.Tab103Buttons(i).BackColor <> Color.Gainsboro Then
                    ' The 16-bit group mask goes high byte to DTR2 and low byte to DTR1, with
                    ' groups 16 to 31 shifted down by 16. Example: group 10 gives 1024, so DTR2 =
                    ' 4 and DTR1 = 0; group 20 gives 2 ^ 4 = 16, so DTR2 = 0 and DTR1 = 16.
                    If i < 16 Then
                        groupBits = 2 ^ i
                        CommandSet.DeviceSetDtr2(CByte(groupBits \ 256))
                        CommandSet.DeviceSetDtr1(CByte(groupBits Mod 256))  '16位的寻址指令,G0-G15
                        CommandSet.DeviceRemoveFromGroups0To15(CommandSet.SelectedAddress)
                    Else
                        groupBits = 2 ^ (i - 16) '16位的寻址指令,G16-G31
                        CommandSet.DeviceSetDtr2(CByte(groupBits \ 256))
                        CommandSet.DeviceSetDtr1(CByte(groupBits Mod 256))
                        CommandSet.DeviceRemoveFromGroups16To31(CommandSet.SelectedAddress)
                    End If
                    ' Group state is read back one byte of eight groups at a time, and the bit
                    ' tested is the group number modulo 8 within that byte. Example: group 10
                    ' queries groups 8 to 15 and tests 2 ^ 2 = 4.
                    If i < 8 Then
                        CommandSet.DeviceQueryGroups0To7(CommandSet.SelectedAddress)  '读取组的状态
                        groupBits = CommandSet.LastResult And 2 ^ i
                    ElseIf i < 16 Then
                        CommandSet.DeviceQueryGroups8To15(CommandSet.SelectedAddress)
                        groupBits = CommandSet.LastResult And 2 ^ (i - 8)
                    ElseIf i < 24 Then
                        CommandSet.DeviceQueryGroups16To23(CommandSet.SelectedAddress)
                        groupBits = CommandSet.LastResult And 2 ^ (i - 16)
                    Else
                        CommandSet.DeviceQueryGroups24To31(CommandSet.SelectedAddress)
                        groupBits = CommandSet.LastResult And 2 ^ (i - 24)
                    End If
                    ' The tree node, the button colour and the cached GroupMask change only when
                    ' the read-back shows the bit cleared; otherwise the UI keeps showing
                    ' membership.
                    If groupBits = 0 Then
                        DeviceTreeHelper.RemoveMatchingNodes(StringTable.GetString(38442) & CommandSet.CurrentSlot, StringTable.GetString(38450) & i)
                        MainFormHelper.Tab103Buttons(i).BackColor = Color.Gainsboro
                        CommandSet.InputDeviceTable(CommandSet.CurrentSlot).GroupMask = CommandSet.InputDeviceTable(CommandSet.CurrentSlot).GroupMask And Not 2 ^ i
                    End If
                Else

                    If i < 16 Then
                        groupBits = 2 ^ i
                        CommandSet.DeviceSetDtr2(CByte(groupBits \ 256))
                        CommandSet.DeviceSetDtr1(CByte(groupBits Mod 256)) '16位的寻址指令,G0-G15
                        CommandSet.DeviceAddToGroups0To15(CommandSet.SelectedAddress)
                    Else
                        groupBits = 2 ^ (i - 16) '16位的寻址指令,G16-G31
                        CommandSet.DeviceSetDtr2(CByte(groupBits \ 256))
                        CommandSet.DeviceSetDtr1(CByte(groupBits Mod 256))
                        CommandSet.DeviceAddToGroups16To31(CommandSet.SelectedAddress)
                    End If
                    If i < 8 Then
                        CommandSet.DeviceQueryGroups0To7(CommandSet.SelectedAddress)  '读取组的状态
                        groupBits = CommandSet.LastResult And 2 ^ i
                    ElseIf i < 16 Then
                        CommandSet.DeviceQueryGroups8To15(CommandSet.SelectedAddress)
                        groupBits = CommandSet.LastResult And 2 ^ (i - 8)
                    ElseIf i < 24 Then
                        CommandSet.DeviceQueryGroups16To23(CommandSet.SelectedAddress)
                        groupBits = CommandSet.LastResult And 2 ^ (i - 16)
                    Else
                        CommandSet.DeviceQueryGroups24To31(CommandSet.SelectedAddress)
                        groupBits = CommandSet.LastResult And 2 ^ (i - 24)
                    End If
                    ' On adding, the UI and GroupMask update only when the reply is non-negative
                    ' and has the bit set, so a failed query leaves the button Gainsboro.
                    If groupBits <> 0 And CommandSet.LastResult >= 0 Then
                        DeviceTreeHelper.EnsureNodeAdded(StringTable.GetString(38442) & CommandSet.CurrentSlot, StringTable.GetString(38450) & i, CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductName)
                        MainFormHelper.Tab103Buttons(i).BackColor = Color.SkyBlue
                        CommandSet.InputDeviceTable(CommandSet.CurrentSlot).GroupMask = CommandSet.InputDeviceTable(CommandSet.CurrentSlot).GroupMask Or 2 ^ i
                    End If

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shared by the application-controller checkboxes on every input-device page. After sending
    ''' enable or disable, the status byte is queried and cached in StatusBits, and the checkbox is
    ''' set from that reply rather than from the click.
    ''' </summary>
    Private Sub ApplyAppCtrlEnable(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
     Switch_CheckBox_AppCtrlEnable.Click, Switch_B_CheckBox_AppCtrlEnable.Click, RotSwitch_CheckBox_AppCtrlEnable.Click, _
     Pir_CheckBox_AppCtrlEnable.Click, Rot_CheckBox_AppCtrlEnable.Click, T3x_CheckBox_AppCtrlEnable.Click

        Dim ThisCheckbox As CheckBox = CType(sender, CheckBox)

        If ThisCheckbox.Checked Then
            CommandSet.DeviceEnableApplicationController(CommandSet.SelectedAddress)
        Else
            CommandSet.DeviceDisableApplicationController(CommandSet.SelectedAddress)
        End If

        CommandSet.DeviceQueryStatus(CommandSet.SelectedAddress) '1表示禁止;0表示不禁止
        CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits = CommandSet.LastResult
        ' A negative reply unchecks the box. Otherwise only bit 3 (value 8) decides: status 8 or 9
        ' checks it, while status 0 or 1 unchecks it.
        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits >= 0 Then '0b-00001000, 
            If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).StatusBits And 2 ^ 3 Then
                ThisCheckbox.Checked = True
            Else
                ThisCheckbox.Checked = False
            End If
        Else
            ThisCheckbox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' As in ApplyAppCtrlEnable, the checkbox ends up showing the device's reply, not the click.
    ''' The reply is cached in PowerCycleFlag, and only an exact 255 checks the box; every other
    ''' value, including a failed query, unchecks it.
    ''' </summary>
    Private Sub ApplyPowerCycleEnable(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Switch_CheckBox_PowerCycEnable.Click, Switch_B_CheckBox_PowerCycEnable.Click, RotSwitch_CheckBox_PowerCycEnable.Click, _
    Pir_CheckBox_PowerCycEnable.Click, Rot_CheckBox_PowerCycEnable.Click, T3x_CheckBox_PowerCycEnable.Click

        Dim ThisCheckbox As CheckBox = CType(sender, CheckBox)

        If ThisCheckbox.Checked Then
            CommandSet.DeviceEnablePowerCycleNotification(CommandSet.SelectedAddress)
        Else
            CommandSet.DeviceDisablePowerCycleNotification(CommandSet.SelectedAddress)
        End If
        CommandSet.DeviceQueryPowerCycleNotification(CommandSet.SelectedAddress) '电源循环，1启用，0禁用
        CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = CommandSet.LastResult
        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).PowerCycleFlag = 255 Then
            ThisCheckbox.Checked = True
        Else
            ThisCheckbox.Checked = False
        End If
    End Sub

    Private Sub SwitchAppTab(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControlT103SwitchApp.Selected
        SwitchPageLoader.ResetLayout()
        ' The tab index becomes SelectedSourceIndex before the combo boxes are refreshed for it.
        CommandSet.SelectedSourceIndex = TabControlT103SwitchApp.SelectedIndex
        SwitchPageLoader.RefreshSwitchComboBoxes(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
        DeviceIO.AppendDebugLog(StringTable.GetString(98436) & CommandSet.SelectedSourceIndex)
    End Sub

    ''' <summary>
    ''' Destination lists on the switch page are filled by FillComboBoxExtended with code 102, the
    ''' same code ParseCodeByte uses for the address combo above.
    ''' </summary>
    Private Sub FillSwitchDestinationAddresses(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Switch_ComboBox_DesAddr1.Enter, Switch_ComboBox_DesAddr2.Enter, Switch_ComboBox_DesAddr3.Enter, _
        Switch_ComboBox_DesAddr4.Enter

        MainFormHelper.FillComboBoxExtended(102, sender)
    End Sub


    ''' <summary>
    ''' The command list for the first short-press combo of both the switch and rotary-switch pages
    ''' comes from PopulateModeItems with a string-table key.
    ''' </summary>
    Private Sub FillShortPressCommands(ByVal sender As Object, ByVal e As System.EventArgs) Handles Switch_ComboBox_CommShort1.Enter, RotSwitch_ComboBox_CommShort1.Enter
        PopulateModeItems(StringTable.GetString(53866), CType(sender, ComboBox))
    End Sub

    ''' <summary>
    ''' Fills the second short-press combo according to the kind chosen in the first one, keeping
    ''' the previous selection when its text is still in the new list.
    ''' </summary>
    Private Sub FillShortPressValues(ByVal sender As Object, ByVal e As System.EventArgs) Handles Switch_ComboBox_CommShort2.Enter, RotSwitch_ComboBox_CommShort2.Enter
        Dim i As Integer
        Dim sOrgValue As String
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)
        Dim sValue As String
        Dim iIndexOfOrgValue As Integer
        Dim KindComboBox As ComboBox = If(ThisComboBox Is RotSwitch_ComboBox_CommShort2, RotSwitch_ComboBox_CommShort1, Switch_ComboBox_CommShort1)

        ' The list kind is taken from the first combo of the sender's page. If its text
        ' matches neither entry, the list is left unchanged.
        If KindComboBox.Text = StringTable.GetString(36292) Then
            sOrgValue = ThisComboBox.Text
            ThisComboBox.Items.Clear()

            ' Level list: 255 entries from BuildLevelText(0) to BuildLevelText(254), with the
            ' index equal to the level.
            For i = 0 To 254
                sValue = MainFormHelper.BuildLevelText(i)
                ThisComboBox.Items.Add(sValue)
                If sValue = sOrgValue Then
                    iIndexOfOrgValue = i
                End If
            Next

            ThisComboBox.SelectedIndex = iIndexOfOrgValue
        ElseIf KindComboBox.Text = StringTable.GetString(36282) Then
            sOrgValue = ThisComboBox.Text
            ThisComboBox.Items.Clear()

            ' Hundreds list: 71 entries with value (i + 20) * 100, so 2000 is index 0, 4000 is
            ' index 20 and 9000 is index 70.
            For i = 0 To 70
                sValue = StringTable.GetString(36658) & ((i + 20) * 100) & StringTable.GetString(36632)
                ThisComboBox.Items.Add(sValue)
                If sValue = sOrgValue Then
                    iIndexOfOrgValue = i
                End If
            Next

            ThisComboBox.SelectedIndex = iIndexOfOrgValue
        End If
    End Sub

    ''' <summary>
    ''' Same as the short-press command list but with a different string-table key, for the
    ''' long-press combos of both pages.
    ''' </summary>
    Private Sub FillLongPressCommands(ByVal sender As Object, ByVal e As System.EventArgs) Handles Switch_ComboBox_CommLong1.Enter, RotSwitch_ComboBox_CommLong1.Enter
        PopulateModeItems(StringTable.GetString(50884), CType(sender, ComboBox))
    End Sub

    ''' <summary>
    ''' Only the switch page handles this. Its second short-press combo is shown when the first
    ''' combo's text contains either of two string-table markers, and hidden otherwise.
    ''' </summary>
    Private Sub ToggleCommShort2Visibility(ByVal sender As Object, ByVal e As System.EventArgs) Handles Switch_ComboBox_CommShort1.TextChanged
        Dim ThisComboBox As ComboBox

        ThisComboBox = CType(sender, ComboBox)
        If ThisComboBox.Text.Contains(StringTable.GetString(36664)) Then
            Switch_ComboBox_CommShort2.Visible = True
        ElseIf ThisComboBox.Text.Contains(StringTable.GetString(36650)) Then
            Switch_ComboBox_CommShort2.Visible = True
        Else
            Switch_ComboBox_CommShort2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' 本地化配置
    ''' </summary>
    Private Sub LocalizeSelectedItem(ByVal sender As Object, ByVal e As System.EventArgs) Handles Localize_Button_Goto.Click

        ' Jumps to the device named in the selected list text. The character right after the first
        ' occurrence of a string-table marker is the type, and the next two characters are the
        ' address. InStr returns 0 when the marker is absent, so the type is then read from the
        ' first character.
        Dim addressText, sType As String
        Dim markerPosition, iAddr As Integer

        markerPosition = InStr(Localize_ListBox.Text, StringTable.GetString(98486))
        sType = Mid(Localize_ListBox.Text, markerPosition + 1, 1)
        addressText = Mid(Localize_ListBox.Text, markerPosition + 2, 2)
        ' Any other type gives 255, which fails the check below, so only items of that type with
        ' an address under 40 are followed. Val returns 0 for non-numeric text, so such text leads
        ' to slot 0.
        If sType = StringTable.GetString(90528) Then
            iAddr = Val(addressText)
        Else
            iAddr = 255
        End If
        If iAddr < 40 Then
            If App_CheckBox_TitleLocalize.Checked Then

                ' The slot selects the device, and the address sent to it is slot * 2 + 1; for
                ' example, slot 5 gives address 11.
                CommandSet.CurrentSlot = iAddr
                CommandSet.SelectedAddress = CommandSet.CurrentSlot * 2 + 1
                CommandSet.SelectedNodeKind = 103

                ' Clearing the checkbox allows one jump per check; later clicks do nothing until
                ' it is checked again.
                App_CheckBox_TitleLocalize.Checked = False

                'go to appointed address
                CommissioningModule.ShowSelectedDeviceDetails(CommandSet.SelectedAddress, 0)
                ' The tree node is found by name: a string-table prefix followed by the address
                ' formatted with a string-table format.
                DeviceTreeHelper.SelectNodeByName(StringTable.GetString(38442) & Format(iAddr, StringTable.GetString(40294)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the query with address 255; this handler does not read the reply.
    ''' </summary>
    Private Sub QueryAllGearPresent(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDebug1.Click
        CommandSet.QueryControlGearPresent(255)
    End Sub

    Private Sub ClearDebugLog(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        RichTextBoxDebug.Text = ""
    End Sub

    ''' <summary>
    ''' Rotary page destination lists use the same builder and code as the switch page.
    ''' </summary>
    Private Sub FillRotDestinationAddresses(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
       Rot_ComboBox_DesAddr1.Enter, Rot_ComboBox_DesAddr2.Enter, Rot_ComboBox_DesAddr3.Enter, Rot_ComboBox_DesAddr4.Enter
        MainFormHelper.FillComboBoxExtended(102, sender)
    End Sub

    ''' <summary>
    ''' Ten entries from 100 to 1000 in steps of 100, with index = value / 100 - 1. A previous text
    ''' not in the list selects index 0.
    ''' </summary>
    Private Sub FillHundredsList(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rot_ComboBox_TcStep.Enter, RotSwitch_ComboBox_TcStep.Enter
        Dim i As Integer
        Dim sValue As String
        Dim sOrgValue As String
        Dim iIndexOfOrgValue As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 1 To 10
            sValue = StringTable.GetString(36658) & (i * 100) & StringTable.GetString(36632)
            ThisComboBox.Items.Add(sValue)
            If sValue = sOrgValue Then
                iIndexOfOrgValue = i - 1
            End If
        Next

        ThisComboBox.SelectedIndex = iIndexOfOrgValue
    End Sub


    ''' <summary>
    ''' 71 entries from 2000 to 9000 in steps of 100, with index = value / 100 - 20, so 3500 is
    ''' index 15.
    ''' </summary>
    Private Sub FillTwentyToNinetyList(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
     Rot_ComboBox_Warmest.Enter, Rot_ComboBox_Coolest.Enter, Rot_ComboBox_SyncTc.Enter, _
     RotSwitch_ComboBox_Warmest.Enter, RotSwitch_ComboBox_Coolest.Enter, RotSwitch_ComboBox_SyncTc.Enter

        Dim i As Integer
        Dim sValue As String
        Dim sOrgValue As String
        Dim iIndexOfOrgValue As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 20 To 90
            sValue = StringTable.GetString(36658) & (i * 100) & StringTable.GetString(36632)
            ThisComboBox.Items.Add(sValue)
            If sValue = sOrgValue Then
                iIndexOfOrgValue = i - 20
            End If
        Next

        ThisComboBox.SelectedIndex = iIndexOfOrgValue
    End Sub


    ''' <summary>
    ''' Ten entries 1 to 10 with index equal to the value minus 1, using a different suffix string
    ''' from the hundreds lists.
    ''' </summary>
    Private Sub FillOneToTenList(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rot_ComboBox_LevelStep.Enter, RotSwitch_ComboBox_LevelStep.Enter
        Dim i As Integer
        Dim sValue As String
        Dim sOrgValue As String
        Dim iIndexOfOrgValue As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 1 To 10
            sValue = StringTable.GetString(36658) & (i * 1) & StringTable.GetString(36638)
            ThisComboBox.Items.Add(sValue)
            If sValue = sOrgValue Then
                iIndexOfOrgValue = i - 1
            End If
        Next

        ThisComboBox.SelectedIndex = iIndexOfOrgValue
    End Sub


    ''' <summary>
    ''' 101 entries from 0 to 100, with the index equal to the value.
    ''' </summary>
    Private Sub FillZeroToHundredList(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
     Rot_ComboBox_MinLevel.Enter, Rot_ComboBox_SyncLevel.Enter, RotSwitch_ComboBox_MinLevel.Enter, RotSwitch_ComboBox_SyncLevel.Enter

        Dim i As Integer
        Dim sValue As String
        Dim sOrgValue As String
        Dim iIndexOfOrgValue As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 0 To 100
            sValue = StringTable.GetString(36658) & (i * 1) & StringTable.GetString(36638)
            ThisComboBox.Items.Add(sValue)
            If sValue = sOrgValue Then
                iIndexOfOrgValue = i
            End If
        Next

        ThisComboBox.SelectedIndex = iIndexOfOrgValue
    End Sub


    ''' <summary>
    ''' Seven entries from 100 to 700 in steps of 100 with their own suffix string, and index =
    ''' value / 100 - 1.
    ''' </summary>
    Private Sub FillSevenHundredsList(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rot_ComboBox_SyncFadetime.Enter, RotSwitch_ComboBox_SyncFadetime.Enter
        Dim i As Integer
        Dim sValue As String
        Dim sOrgValue As String
        Dim iIndexOfOrgValue As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 1 To 7
            sValue = StringTable.GetString(36658) & (i * 100) & StringTable.GetString(38002)
            ThisComboBox.Items.Add(sValue)
            If sValue = sOrgValue Then
                iIndexOfOrgValue = i - 1
            End If
        Next

        ThisComboBox.SelectedIndex = iIndexOfOrgValue
    End Sub


    Private Sub HandleNoOp(ByVal sender As Object, ByVal e As System.EventArgs) Handles T209_ComboBox_SystemFailureLevel.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' PIR destination lists use the same builder and code as the switch and rotary pages.
    ''' </summary>
    Private Sub FillPirDestinationAddresses(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pir_ComboBox_DesAddr1.Enter, Pir_ComboBox_DesAddr2.Enter, Pir_ComboBox_DesAddr3.Enter, Pir_ComboBox_DesAddr4.Enter
        MainFormHelper.FillComboBoxExtended(102, sender)
    End Sub

    ''' <summary>
    ''' 17 entries: indexes 0 to 15 come from BuildCodeText(i) and index 16 is a fixed string-table
    ''' text, so the index equals the code for the first sixteen.
    ''' </summary>
    Private Sub FillPirFadeTimeList(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pir_ComboBox_Fadetime.Enter
        Dim i As Integer
        Dim sValue As String
        Dim sOrgValue As String
        Dim iIndexOfOrgValue As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 0 To 16
            If i = 16 Then
                sValue = StringTable.GetString(37846)
            Else
                sValue = MainFormHelper.BuildCodeText(i)
            End If
            ThisComboBox.Items.Add(sValue)
            If sValue = sOrgValue Then
                iIndexOfOrgValue = i
            End If
        Next

        ThisComboBox.SelectedIndex = iIndexOfOrgValue
    End Sub

    ''' <summary>
    ''' 42 entries for values 0 to 41, with the index equal to the value.
    ''' </summary>
    Private Sub FillZeroToFortyOne(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pir_ComboBox_RunOnTime_Min.Enter, Pir_ComboBox_DelayOffTime_Min.Enter
        Dim i As Integer
        Dim sValue As String
        Dim sOrgValue As String
        Dim iIndexOfOrgValue As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 0 To 41
            sValue = StringTable.GetString(36658) & i & StringTable.GetString(37822)
            ThisComboBox.Items.Add(sValue)
            If sValue = sOrgValue Then
                iIndexOfOrgValue = i
            End If
        Next

        ThisComboBox.SelectedIndex = iIndexOfOrgValue
    End Sub

    ''' <summary>
    ''' Six entries 0, 10, …, 50, with index = value / 10, so 30 is index 3.
    ''' </summary>
    Private Sub FillTensList(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pir_ComboBox_RunOnTime_Sec.Enter, Pir_ComboBox_DelayOffTime_Sec.Enter
        Dim i As Integer
        Dim sValue As String
        Dim sOrgValue As String
        Dim iIndexOfOrgValue As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 0 To 5
            sValue = StringTable.GetString(36658) & (i * 10) & StringTable.GetString(37834)
            ThisComboBox.Items.Add(sValue)
            If sValue = sOrgValue Then
                iIndexOfOrgValue = i
            End If
        Next
        ThisComboBox.SelectedIndex = iIndexOfOrgValue
    End Sub

    ''' <summary>
    ''' The same 255-entry level list as FillShortPressValues, with the index equal to the level.
    ''' </summary>
    Private Sub FillPirLevelList(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pir_ComboBox_AbsenceLevel.Enter, Pir_ComboBox_PresenceLevel.Enter
        Dim i As Integer
        Dim sValue As String
        Dim sOrgValue As String
        Dim iIndexOfOrgValue As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 0 To 254
            sValue = MainFormHelper.BuildLevelText(i)
            ThisComboBox.Items.Add(sValue)
            If sValue = sOrgValue Then
                iIndexOfOrgValue = i
            End If
        Next

        ThisComboBox.SelectedIndex = iIndexOfOrgValue
    End Sub

    ''' <summary>
    ''' Reads a light level from the first input instance of type 4 on the current slot and shows it
    ''' shifted right. The first query gives the high byte and the latch query the low byte,
    ''' combined as high * 256 + low. The shift comes from BlockOneValues(8), clamped to 0..12.
    ''' Example: high 18 and low 52 give 4660, and a shift of 4 shows 291.
    ''' </summary>
    Private Sub UpdatePirLightLevel(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pir_Button_RefreshLightLevel.Click
        Dim iNewLightLevel As Integer
        Dim i As Byte
        Dim levelShift As Integer

        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).InstanceCount > 0 Then
            For i = 0 To CommandSet.InputDeviceTable(CommandSet.CurrentSlot).InstanceCount - 1
                If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).InstanceTypes(i) = 4 Then
                    levelShift = CommandSet.InputDeviceTable(CommandSet.CurrentSlot).BlockOneValues(8)
                    If levelShift < 0 Then levelShift = 0 Else If levelShift > 12 Then levelShift = 12
                    CommandSet.QueryInputValue(CommandSet.SelectedAddress, i)
                    If CommandSet.LastResult >= 0 Then
                        iNewLightLevel = CommandSet.LastResult
                        CommandSet.QueryInputValueLatch(CommandSet.SelectedAddress, i)
                        ' If the latch query fails, only the high byte is shifted and shown.
                        If CommandSet.LastResult >= 0 Then iNewLightLevel = iNewLightLevel * 256 + CommandSet.LastResult
                        Pir_Label_LightLevel.Text = StringTable.GetString(36658) & (iNewLightLevel >> levelShift)
                    Else
                        Pir_Label_LightLevel.Text = StringTable.GetString(36658)
                    End If
                    ' Only the first type-4 instance is read; later ones are ignored.
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 102 entries: index 0 is a fixed string-table text and index i holds value i - 1, so value 0
    ''' is index 1 and value 100 is index 101.
    ''' </summary>
    Private Sub FillPercentListWithOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pir_ComboBox_Sensitivity.Enter
        Dim i As Integer
        Dim sValue As String
        Dim sOrgValue As String
        Dim iIndexOfOrgValue As Integer
        Dim ThisComboBox As ComboBox = CType(sender, ComboBox)

        sOrgValue = ThisComboBox.Text
        ThisComboBox.Items.Clear()

        For i = 0 To 101
            If i = 0 Then
                sValue = StringTable.GetString(37988)
            Else
                sValue = StringTable.GetString(36658) & (i - 1) & StringTable.GetString(36638)
            End If
            ThisComboBox.Items.Add(sValue)
            If sValue = sOrgValue Then
                iIndexOfOrgValue = i
            End If
        Next

        ThisComboBox.SelectedIndex = iIndexOfOrgValue
    End Sub

End Class

End Namespace
