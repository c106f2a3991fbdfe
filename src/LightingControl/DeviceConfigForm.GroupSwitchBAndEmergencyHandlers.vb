' Handles the form's events for group gear, Switch B and rotary-switch pages, factory resets, gear
' info tabs, language choice and emergency tests, passing user input to CommandSet, DaliOperations
' and the panel loaders. Combo boxes are rebuilt on Enter by remembering their text, clearing,
' refilling and reselecting the item with equal text. Send handlers all target
' CommandSet.SelectedAddress, which is read at click time. Tab handlers first write
' CommandSet.SelectedSourceIndex or read into CommandSet.CurrentSlot, and only then refresh the
' display from that shared state. Longer sends are wrapped between MainFormHelper.ShowWaitCircle
' and HideWaitCircle.
Imports TextResources
Imports App.Formatting
Imports App.Localization
Imports App.Panels
Imports Dali
Imports Device
Imports Device.Protocol
Imports RotSwitchUi
Imports SwitchBUi

Namespace LightingControl
Partial Public Class DeviceConfigForm
    Inherits Form

    ''' <summary>
    ''' Rebuilds 256 level entries (0 to 255) each time the box gets focus, each made of string
    ''' 36658, the number and string 37924. For example, if the box showed the entry built for level
    ''' 40, selectedIndex becomes 40 and that entry is selected again. The box comes from sender, so
    ''' this handler depends on being wired to a ComboBox.
    ''' </summary>
    Private Sub PopulateLevelItems(sender As Object, e As EventArgs) Handles Pir_ComboBox_LihtControl.Enter
        Dim box As ComboBox = CType(sender, ComboBox)
        Dim previousText As String
        Dim levelText As String
        Dim level As Integer
        Dim selectedIndex As Integer

        ' The earlier text is taken before Items.Clear so that it can be matched against the
        ' rebuilt entries.
        previousText = box.Text
        box.Items.Clear()
        For level = 0 To 255 Step 1
            levelText = StringTable.GetString(36658) & CStr(level) & StringTable.GetString(37924)
            box.Items.Add(levelText)
            ' Each level gives a distinct text, so at most one entry can match and selectedIndex
            ' is never overwritten by a second match.
            If levelText = previousText Then
                selectedIndex = level
            End If
        Next
        ' With no exact match, such as typed or empty text, selectedIndex stays 0 and the first
        ' item replaces the text.
        box.SelectedIndex = selectedIndex
    End Sub

    ''' <summary>
    ''' Fills the gear address list through the shared helper with 102, the same code the Switch B
    ''' and rotary destination boxes pass; the T103 box passes 103 instead.
    ''' </summary>
    Private Sub FillControllerGearAddresses(sender As Object, e As EventArgs) Handles Ctrl_ComboBox_T102Addr.Enter
        MainFormHelper.FillComboBoxExtended(102, sender)
    End Sub

    ''' <summary>
    ''' Sends every group setting whose combo box has text to the selected group, converting each
    ''' text to a byte with ParseByteBeforeMarker and string 36644 before it is sent.
    ''' </summary>
    Private Sub SaveGroupParameters(sender As Object, e As EventArgs) Handles G102_Button_T102Save.Click
        Dim groupAddress As Byte

        MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38974))
        ' The address is read once, so all six pairs below go to the same address.
        groupAddress = CommandSet.SelectedAddress
        ' Only a SelectedAddress from 129 to 159 sends anything. Outside that range the wait circle
        ' still opens and closes, but nothing goes on the bus.
        If groupAddress >= 129 And groupAddress <= 159 Then
            ' The progress bar is set to 100 once before sending and is not advanced per setting.
            WaitCircle_ProgressBar.Value = 100
            ' The settings are checked in a fixed order: max, min, power-on, system failure, fade
            ' time, fade rate. For example, with only MinLevel and FadeRate filled, two pairs go
            ' out, the min pair first.
            If G102_ComboBox_T102MaxLevel.Text <> "" Then
                ' Each setting goes out as a pair: the parsed value first, then the command for
                ' groupAddress. Keep each pair together and in this order. An empty combo skips its
                ' pair, so that setting is not sent.
                CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(G102_ComboBox_T102MaxLevel.Text, StringTable.GetString(36644)))
                CommandSet.SetMaxLevel(groupAddress)
            End If
            If G102_ComboBox_T102MinLevel.Text <> "" Then
                CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(G102_ComboBox_T102MinLevel.Text, StringTable.GetString(36644)))
                CommandSet.SetMinLevel(groupAddress)
            End If
            If G102_ComboBox_T102PowerOnlevel.Text <> "" Then
                CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(G102_ComboBox_T102PowerOnlevel.Text, StringTable.GetString(36644)))
                CommandSet.SetPowerOnLevel(groupAddress)
            End If
            If G102_ComboBox_T102SystemFailureLevel.Text <> "" Then
                CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(G102_ComboBox_T102SystemFailureLevel.Text, StringTable.GetString(36644)))
                CommandSet.SetSystemFailureLevel(groupAddress)
            End If
            If G102_ComboBox_T102FadeTime.Text <> "" Then
                CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(G102_ComboBox_T102FadeTime.Text, StringTable.GetString(36644)))
                CommandSet.SetFadeTime(groupAddress)
            End If
            If G102_ComboBox_T102FadeRate.Text <> "" Then
                CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(G102_ComboBox_T102FadeRate.Text, StringTable.GetString(36644)))
                CommandSet.SetFadeRate(groupAddress)
            End If
        End If
        MainFormHelper.HideWaitCircle()
    End Sub

    ''' <summary>
    ''' These step and up/down handlers send one command each to SelectedAddress with no range
    ''' check, unlike SaveGroupParameters, so any address value is sent as it stands.
    ''' </summary>
    Private Sub SendUpToGroup(sender As Object, e As EventArgs) Handles G102_Button_T102Up.Click
        CommandSet.Up(CommandSet.SelectedAddress)
    End Sub

    Private Sub SendDownToGroup(sender As Object, e As EventArgs) Handles G102_Button_T102Down.Click
        CommandSet.Down(CommandSet.SelectedAddress)
    End Sub

    Private Sub SendStepUpToGroup(sender As Object, e As EventArgs) Handles G102_Button_T102StepUp.Click
        CommandSet.StepUp(CommandSet.SelectedAddress)
    End Sub

    Private Sub SendStepDownToGroup(sender As Object, e As EventArgs) Handles G102_Button_T102StepDown.Click
        CommandSet.StepDown(CommandSet.SelectedAddress)
    End Sub

    Private Sub SendOnAndStepUpToGroup(sender As Object, e As EventArgs) Handles G102_Button_T102OnAndStepUp.Click
        CommandSet.OnAndStepUp(CommandSet.SelectedAddress)
    End Sub

    Private Sub SendStepDownAndOffToGroup(sender As Object, e As EventArgs) Handles G102_Button_T102StepDownAndOff.Click
        CommandSet.StepDownAndOff(CommandSet.SelectedAddress)
    End Sub

    ''' <summary>
    ''' &amp;HFE is 254, the highest entry of the level list that PopulateSecondaryItems builds (0
    ''' to 254); SetGroupLevelMin sends 1 and SetGroupLevelOff sends 0.
    ''' </summary>
    Private Sub SetGroupLevelMax(sender As Object, e As EventArgs) Handles G102_Button_T102Max.Click
        CommandSet.DirectArcPower(CommandSet.SelectedAddress, &HFE)
    End Sub

    Private Sub SetGroupLevelMin(sender As Object, e As EventArgs) Handles G102_Button_T102Min.Click
        CommandSet.DirectArcPower(CommandSet.SelectedAddress, 1)
    End Sub

    Private Sub SetGroupLevelOff(sender As Object, e As EventArgs) Handles G102_Button_T102Off.Click
        CommandSet.DirectArcPower(CommandSet.SelectedAddress, 0)
    End Sub

    ''' <summary>
    ''' Sends the track bar's current value. The label next to it is only updated by the Scroll
    ''' handler, so it reflects the bar only after the user has moved it.
    ''' </summary>
    Private Sub ApplyLevelToGroup(sender As Object, e As EventArgs) Handles G102_Button_T102Send.Click
        CommandSet.DirectArcPower(CommandSet.SelectedAddress, G102_TrackBar_T102Level.Value)
    End Sub

    Private Sub RecallGroupScene(sender As Object, e As EventArgs) Handles G102_Button_T102Recall.Click
        Dim scene As Byte

        ' Takes the two characters from position 8, so the scene number is read correctly only
        ' while the prefix used in FillGroupSceneNumbers fills exactly seven characters. Val stops at
        ' the end of the digits, so "3" and "12" both work. An empty box gives scene 0.
        scene = Val(Mid(G102_ComboBox_T102Scene.Text, 8, 2))
        ' The scene goes out without a range check; the list from FillGroupSceneNumbers offers
        ' only 0 to 15.
        CommandSet.GoToScene(CommandSet.SelectedAddress, scene)
    End Sub

    Private Sub UpdateGroupLevelLabel(sender As Object, e As EventArgs) Handles G102_TrackBar_T102Level.Scroll
        G102_Label_T102Level.Text = MainFormHelper.FormatValue(0, G102_TrackBar_T102Level.Value)
    End Sub

    ''' <summary>
    ''' Builds 16 scene entries from string 98418 followed by the number 0 to 15, using the same
    ''' match-and-reselect pattern as PopulateLevelItems. For example, if the earlier text was the
    ''' entry for 12, index 12 is selected again; any other text selects entry 0.
    ''' </summary>
    Private Sub FillGroupSceneNumbers(sender As Object, e As EventArgs) Handles G102_ComboBox_T102Scene.Enter
        Dim previousText As String
        Dim sceneText As String
        Dim scene As Integer
        Dim selectedIndex As Integer

        previousText = G102_ComboBox_T102Scene.Text
        G102_ComboBox_T102Scene.Items.Clear()
        For scene = 0 To 15 Step 1
            sceneText = StringTable.GetString(98418) & CStr(scene)
            G102_ComboBox_T102Scene.Items.Add(sceneText)
            If sceneText = previousText Then
                selectedIndex = scene
            End If
        Next
        G102_ComboBox_T102Scene.SelectedIndex = selectedIndex
    End Sub

    Private Sub SwitchBAppTabChanged(sender As Object, e As TabControlEventArgs) Handles TabControlT103SwitchBApp.Selected
        ' SelectedSourceIndex is shared with the rotary-switch tabs, which add 2 to their index; this tab
        ' writes its own index unchanged.
        CommandSet.SelectedSourceIndex = TabControlT103SwitchBApp.SelectedIndex
        ' The loader gets the index that was just written, so the assignment above must come
        ' first.
        SwitchBPageLoader.RefreshSwitchBComboBoxes(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
        DeviceIO.AppendDebugLog(StringTable.GetString(98436) & CStr(CommandSet.SelectedSourceIndex))
    End Sub

    ''' <summary>
    ''' Four destination boxes share this handler, and sender decides which of them is filled.
    ''' </summary>
    Private Sub FillSwitchBDestinationAddresses(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_DesAddr4.Enter, Switch_B_ComboBox_DesAddr3.Enter,
                                                                       Switch_B_ComboBox_DesAddr2.Enter, Switch_B_ComboBox_DesAddr1.Enter
        MainFormHelper.FillComboBoxExtended(102, sender)
    End Sub

    ''' <summary>
    ''' Fills a command box according to commandKind. String 50884 gives 28 entries (0 to 27),
    ''' string 53866 gives 29 entries, the last being string 36282, and any other kind gives one
    ''' entry. The position of an entry is its index, which the reselect step relies on.
    ''' PopulateSecondaryItems and UpdateVisibility key on the texts of these entries.
    ''' </summary>
    Private Sub PopulateModeItems(ByVal commandKind As String, ByVal commandBox As ComboBox)
        Dim itemText As String = ""
        Dim previousText As String
        Dim index As Integer
        Dim selectedIndex As Integer

        previousText = commandBox.Text
        commandBox.Items.Clear()

        If commandKind.Equals(StringTable.GetString(50884)) Then
            For index = 0 To 27 Step 1
                If index = 0 Then
                    itemText = StringTable.GetString(36306)
                ElseIf index = 1 Then
                    itemText = StringTable.GetString(36402)
                ElseIf index = 2 Then
                    itemText = StringTable.GetString(36414)
                ElseIf index = 3 Then
                    itemText = StringTable.GetString(36424)
                ElseIf index = 4 Then
                    itemText = StringTable.GetString(36438)
                ElseIf index = 5 Then
                    itemText = StringTable.GetString(36458)
                ElseIf index = 6 Then
                    itemText = StringTable.GetString(36482)
                ElseIf index = 7 Then
                    itemText = StringTable.GetString(36520)
                ElseIf index = 8 Then
                    itemText = StringTable.GetString(36558)
                ElseIf index = 9 Then
                    itemText = StringTable.GetString(36598)
                ElseIf index = 10 Then
                    itemText = StringTable.GetString(36350)
                ElseIf index >= 11 And index <= 26 Then
                    itemText = StringTable.GetString(36320) & CStr(index - 11)
                ElseIf index = 27 Then
                    itemText = StringTable.GetString(36292)
                End If
                commandBox.Items.Add(itemText)
                If itemText = previousText Then
                    selectedIndex = index
                End If
            Next
            ' If the earlier text matches no entry, selectedIndex stays 0 and entry 0, string
            ' 36306, replaces it.
            commandBox.SelectedIndex = selectedIndex
        ElseIf commandKind.Equals(StringTable.GetString(53866)) Then
            For index = 0 To 28 Step 1
                If index = 0 Then
                    itemText = StringTable.GetString(36306)
                ElseIf index = 1 Then
                    itemText = StringTable.GetString(36402)
                ElseIf index = 2 Then
                    itemText = StringTable.GetString(36414)
                ElseIf index = 3 Then
                    itemText = StringTable.GetString(36424)
                ElseIf index = 4 Then
                    itemText = StringTable.GetString(36438)
                ElseIf index = 5 Then
                    itemText = StringTable.GetString(36458)
                ElseIf index = 6 Then
                    itemText = StringTable.GetString(36482)
                ElseIf index = 7 Then
                    itemText = StringTable.GetString(36520)
                ElseIf index = 8 Then
                    itemText = StringTable.GetString(36558)
                ElseIf index = 9 Then
                    itemText = StringTable.GetString(36598)
                ElseIf index = 10 Then
                    itemText = StringTable.GetString(36350)
                ElseIf index >= 11 And index <= 26 Then
                    itemText = StringTable.GetString(36320) & CStr(index - 11)
                ElseIf index = 27 Then
                    itemText = StringTable.GetString(36292)
                ElseIf index = 28 Then
                    ' Only the 53866 list has this entry, so only boxes filled with that kind can
                    ' reach the second branch of PopulateSecondaryItems.
                    itemText = StringTable.GetString(36282)
                End If
                commandBox.Items.Add(itemText)
                If itemText = previousText Then
                    selectedIndex = index
                End If
            Next
            commandBox.SelectedIndex = selectedIndex
        Else
            ' Any other commandKind leaves a single item and selects it.
            itemText = StringTable.GetString(36306)
            commandBox.Items.Add(itemText)
            commandBox.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills valueBox according to the text now in kindBox. The text of entry 27 (string 36292)
    ''' gives 255 entries from BuildLevelText(0 to 254). The text of entry 28 (string 36282) gives
    ''' 71 entries from (index + 20) * 100, that is 2000 to 9000 in steps of 100; for example, index
    ''' 5 gives 2500. Without a match, index 0 is selected in both cases.
    ''' </summary>
    Private Sub PopulateSecondaryItems(ByVal kindBox As ComboBox, ByVal valueBox As ComboBox)
        Dim previousText, itemText As String
        Dim index, selectedIndex As Integer

        ' Only the two texts matched here refill valueBox; for any other selection its items stay
        ' as they were.
        If kindBox.Text = StringTable.GetString(36292) Then
            previousText = valueBox.Text
            valueBox.Items.Clear()
            For index = 0 To 254 Step 1
                itemText = MainFormHelper.BuildLevelText(index)
                valueBox.Items.Add(itemText)
                If itemText = previousText Then
                    selectedIndex = index
                End If
            Next
            valueBox.SelectedIndex = selectedIndex
        ElseIf kindBox.Text = StringTable.GetString(36282) Then
            previousText = valueBox.Text
            valueBox.Items.Clear()
            For index = 0 To 70 Step 1
                itemText = StringTable.GetString(36658) & CStr((index + 20) * 100) & StringTable.GetString(36632)
                valueBox.Items.Add(itemText)
                If itemText = previousText Then
                    selectedIndex = index
                End If
            Next
            valueBox.SelectedIndex = selectedIndex
        End If
    End Sub

    ''' <summary>
    ''' The kindBox text is tested with Contains, with string 36664 tested first, so any entry whose
    ''' text includes one of these strings affects visibility, not only an exact item. Any
    ''' commandKind other than the two kinds always hides valueBox.
    ''' </summary>
    Private Sub UpdateVisibility(ByVal commandKind As String, ByVal kindBox As ComboBox, ByVal valueBox As ComboBox)
        ' Long-press boxes pass 50884 and show valueBox for one text only. Short-press boxes pass
        ' 53866 and also show it for a second text. commandKind is matched with Contains here and with
        ' Equals in PopulateModeItems.
        If commandKind.Contains(StringTable.GetString(50884)) Then
            If kindBox.Text.Contains(StringTable.GetString(36664)) Then
                valueBox.Visible = True
            ElseIf kindBox.Text.Contains(StringTable.GetString(36650)) Then
                valueBox.Visible = False
            Else
                valueBox.Visible = False
            End If
        ElseIf commandKind.Contains(StringTable.GetString(53866)) Then
            If kindBox.Text.Contains(StringTable.GetString(36664)) Then
                valueBox.Visible = True
            ElseIf kindBox.Text.Contains(StringTable.GetString(36650)) Then
                valueBox.Visible = True
            Else
                valueBox.Visible = False
            End If
        Else
            valueBox.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Short boxes 1 and 3 hold the mode, and boxes 2 and 4 hold its value. Box 1 pairs with box 2
    ''' and box 3 with box 4 in both the fill handlers and the visibility handlers below.
    ''' </summary>
    Private Sub PopulateModeShortItems(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_CommShort1.Enter, Switch_B_ComboBox_CommShort3.Enter
        PopulateModeItems(StringTable.GetString(53866), sender)
    End Sub

    ''' <summary>
    ''' PopulateSecondaryItems reads box 1's text at the moment box 2 gets focus, so box 2's entries
    ''' follow whatever mode box 1 then shows.
    ''' </summary>
    Private Sub PopulateCommShort2Items(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_CommShort2.Enter
        PopulateSecondaryItems(Switch_B_ComboBox_CommShort1, sender)
    End Sub

    Private Sub PopulateCommShort4Items(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_CommShort4.Enter
        PopulateSecondaryItems(Switch_B_ComboBox_CommShort3, sender)
    End Sub

    ''' <summary>
    ''' TextChanged on the mode box shows or hides the value box at once, while the value box's
    ''' entries are only rebuilt when it gets focus.
    ''' </summary>
    Private Sub UpdateCommShort2Visibility(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_CommShort1.TextChanged
        UpdateVisibility(StringTable.GetString(53866), sender, Switch_B_ComboBox_CommShort2)
    End Sub

    Private Sub UpdateCommShort4Visibility(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_CommShort3.TextChanged
        UpdateVisibility(StringTable.GetString(53866), sender, Switch_B_ComboBox_CommShort4)
    End Sub

    ''' <summary>
    ''' The long-press boxes mirror the short-press wiring but pass string 50884, so their lists
    ''' lack entry 28 and their value boxes show for one text only.
    ''' </summary>
    Private Sub PopulateModeLongItems(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_CommLong1.Enter, Switch_B_ComboBox_CommLong3.Enter
        PopulateModeItems(StringTable.GetString(50884), sender)
    End Sub

    Private Sub PopulateCommLong2Items(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_CommLong2.Enter
        PopulateSecondaryItems(Switch_B_ComboBox_CommLong1, sender)
    End Sub

    Private Sub PopulateCommLong4Items(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_CommLong4.Enter
        PopulateSecondaryItems(Switch_B_ComboBox_CommLong3, sender)
    End Sub

    Private Sub UpdateCommLong2Visibility(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_CommLong1.TextChanged
        UpdateVisibility(StringTable.GetString(50884), sender, Switch_B_ComboBox_CommLong2)
    End Sub

    Private Sub UpdateCommLong4Visibility(sender As Object, e As EventArgs) Handles Switch_B_ComboBox_CommLong3.TextChanged
        UpdateVisibility(StringTable.GetString(50884), sender, Switch_B_ComboBox_CommLong4)
    End Sub

    Private Sub RotSwitchAppTabChanged(sender As Object, e As TabControlEventArgs) Handles TabControlT103RotSwitchApp.Selected
        ' Rotary-switch indices are shifted by 2 in the shared SelectedSourceIndex, so the first rotary
        ' tab gives 2.
        CommandSet.SelectedSourceIndex = TabControlT103RotSwitchApp.SelectedIndex + 2
        ' As in the Switch B handler, the shared index is written before the panel refreshes from
        ' it.
        RotSwitchPanel.RefreshFields(CommandSet.CurrentSlot, CommandSet.SelectedSourceIndex)
        DeviceIO.AppendDebugLog(StringTable.GetString(98436) & CStr(CommandSet.SelectedSourceIndex))
    End Sub

    ''' <summary>
    ''' All eight rotary destination boxes share one handler and are filled with the same code 102
    ''' as the Switch B boxes.
    ''' </summary>
    Private Sub FillRotSwitchDestinationAddresses(sender As Object, e As EventArgs) Handles RotSwitch_ComboBox_DesAddr8.Enter, RotSwitch_ComboBox_DesAddr7.Enter, RotSwitch_ComboBox_DesAddr6.Enter, RotSwitch_ComboBox_DesAddr5.Enter,
                                                                     RotSwitch_ComboBox_DesAddr4.Enter, RotSwitch_ComboBox_DesAddr3.Enter, RotSwitch_ComboBox_DesAddr2.Enter, RotSwitch_ComboBox_DesAddr1.Enter
        MainFormHelper.FillComboBoxExtended(102, sender)
    End Sub

    ''' <summary>
    ''' After clearing, the list holds one entry, string 97586, rather than being empty.
    ''' </summary>
    Private Sub ClearLocalizeList(sender As Object, e As EventArgs) Handles Localize_Button_Clear.Click
        Localize_ListBox.Items.Clear()
        Localize_ListBox.Items.Add(StringTable.GetString(97586))
    End Sub

    Private Sub HighlightCancelButton(sender As Object, e As EventArgs) Handles WaitCircle_Button_Cancel.Click
        WaitCircle_Button_Cancel.ForeColor = Color.Red
    End Sub

    Private Sub OnToggleABClick(sender As Object, e As EventArgs) Handles Switch_B_CheckBox_ToggleAB.Click

    End Sub

    Private Sub OnToggleCDClick(sender As Object, e As EventArgs) Handles Switch_B_CheckBox_ToggleCD.Click

    End Sub

    ''' <summary>
    ''' Panel B is enabled exactly while ToggleAB is checked; CheckedChanged also fires when code
    ''' changes Checked, so the panel follows those changes as well.
    ''' </summary>
    Private Sub ToggleCommandBPanel(sender As Object, e As EventArgs) Handles Switch_B_CheckBox_ToggleAB.CheckedChanged
        If Switch_B_CheckBox_ToggleAB.Checked Then
            Switch_B_Panel_CommandB.Enabled = True
        Else
            Switch_B_Panel_CommandB.Enabled = False
        End If
    End Sub

    Private Sub ToggleCommandDPanel(sender As Object, e As EventArgs) Handles Switch_B_CheckBox_ToggleCD.CheckedChanged
        If Switch_B_CheckBox_ToggleCD.Checked Then
            Switch_B_Panel_CommandD.Enabled = True
        Else
            Switch_B_Panel_CommandD.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only digit and control keys such as Backspace pass. Pasted text does not go through
    ''' KeyPress, and the TextChanged handler below clamps it to 0 to 65535 in any case.
    ''' </summary>
    Private Sub AcceptLightControlDigitsOnly(sender As Object, e As KeyPressEventArgs) Handles Pir_TextBox_LihtControl.KeyPress
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ClampLightControlValue(sender As Object, e As EventArgs) Handles Pir_TextBox_LihtControl.TextChanged
        ValueFormatter.ClampTextToRange(Pir_TextBox_LihtControl, 0, 65535)
    End Sub

    Private Sub CheckAppCtrlState(sender As Object, e As EventArgs) Handles Pir_CheckBox_AppCtrlEnable.CheckedChanged
        If Not (Pir_CheckBox_AppCtrlEnable.Checked) Then

        End If
    End Sub

    ''' <summary>
    ''' Resets the gear whose address text is in the T102 box. Empty text or text containing string
    ''' 36306 does nothing at all. For example, with both boxes checked and text parsing to 5, the
    ''' calls are ResetGear(5), LogAndWait(700), SetDtr0(255) and SetShortAddress(5). The wait
    ''' circle opens only if a box is checked, but HideWaitCircle is called on every path past the
    ''' text check.
    ''' </summary>
    Private Sub ResetGearToFactorySettings(sender As Object, e As EventArgs) Handles Ctrl_Button_T102FactorySetting.Click
        Dim addressText As String = Ctrl_ComboBox_T102Addr.Text
        Dim address As Byte
        If addressText <> "" And Not addressText.Contains(StringTable.GetString(36306)) Then
            If Ctrl_CheckBox_ResetNvmT102.Checked Or Ctrl_CheckBox_DelectAddrT102.Checked Then
                MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38974))
            End If
            ' An address of 0 sends nothing.
            address = MainFormHelper.ParseCodeByte(102, addressText)
            If address > 0 And address <= 255 Then
                WaitCircle_ProgressBar.Value = 100
                If Ctrl_CheckBox_ResetNvmT102.Checked Then
                    CommandSet.ResetGear(address)
                    ' The wait sits between the reset and the address pair, so when both boxes are
                    ' checked, the pair goes out only after the LogAndWait(700) call returns.
                    DeviceIO.LogAndWait(700)
                End If
                If Ctrl_CheckBox_DelectAddrT102.Checked Then
                    ' 255 is sent as the value just before the command for this address; keep this order.
                    CommandSet.SetDtr0(255)
                    CommandSet.SetShortAddress(address)
                End If
            End If
            MainFormHelper.HideWaitCircle()
        End If
    End Sub

    Private Sub FillControllerDeviceAddresses(sender As Object, e As EventArgs) Handles Ctrl_ComboBox_T103Addr.Enter
        MainFormHelper.FillComboBoxExtended(103, sender)
    End Sub

    ''' <summary>
    ''' Follows the same steps as ResetGearToFactorySettings, but for the T103 box: it parses with
    ''' code 103 and sends the Device-prefixed commands.
    ''' </summary>
    Private Sub ResetDeviceToFactorySettings(sender As Object, e As EventArgs) Handles Ctrl_Button_T103FactorySetting.Click
        Dim addressText As String = Ctrl_ComboBox_T103Addr.Text
        Dim address As Byte
        If addressText <> "" And Not addressText.Contains(StringTable.GetString(36306)) Then
            If Ctrl_CheckBox_ResetNvmT103.Checked Or Ctrl_CheckBox_DelectAddrT103.Checked Then
                MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38974))
            End If
            address = MainFormHelper.ParseCodeByte(103, addressText)
            If address > 0 And address <= 255 Then
                WaitCircle_ProgressBar.Value = 100
                If Ctrl_CheckBox_ResetNvmT103.Checked Then
                    CommandSet.DeviceReset(address)
                    DeviceIO.LogAndWait(700)
                End If
                If Ctrl_CheckBox_DelectAddrT103.Checked Then
                    ' 255 goes out before the address command for this address, as in the T102 path.
                    CommandSet.DeviceSetDtr0(255)
                    CommandSet.DeviceSetShortAddress(address)
                End If
            End If
            MainFormHelper.HideWaitCircle()
        End If
    End Sub

    ''' <summary>
    ''' Tab pages not named in this chain trigger no read. Each Read and Show pair must use the same
    ''' CurrentSlot, because Show displays whatever the Read left there.
    ''' </summary>
    Private Sub ReadSelectedGearTab(sender As Object, e As TabControlEventArgs) Handles TabControlT102A.Selected
        ' Each tab reads its block for SelectedAddress into CurrentSlot before showing it, so the
        ' display reflects the read just made.
        If e.TabPage Is TabControlT102A_Status Then
            DaliOperations.ReadDeviceStatus(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
            DaliOperations.ShowStatusFlags(CommandSet.CurrentSlot)
        ElseIf e.TabPage Is TabControlT102A_B250 Then
            DaliOperations.ReadPowerSupplyBlock(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
            DaliOperations.ShowPowerSupplyBlock(CommandSet.CurrentSlot)
        ElseIf e.TabPage Is TabControlT102A_B251 Then
            DaliOperations.ReadLuminaireBlock(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
            DaliOperations.ShowLuminaireBlock(CommandSet.CurrentSlot)
        ElseIf e.TabPage Is TabControlT102A_B252 Then
            DaliOperations.ReadMeasurementBlock(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
            DaliOperations.ShowMeasurementBlock(CommandSet.CurrentSlot)
        ElseIf e.TabPage Is TabControlT102A_B253 Then
            DaliOperations.ReadOperatingBlock(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
            DaliOperations.ShowOperatingBlock(CommandSet.CurrentSlot)
        ElseIf e.TabPage Is TabControlT102A_EM Then
            DaliOperations.ReadEmergencySettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
            DaliOperations.ShowEmergencySettings(CommandSet.CurrentSlot)
        ElseIf e.TabPage Is TabControlT102A_Relais Then
            DaliOperations.ReadSwitchStatus(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
            DaliOperations.ShowSwitchStatus(CommandSet.CurrentSlot)
        End If
    End Sub

    Private Sub ShowLanguageMenuAtControl(sender As Object, e As EventArgs) Handles APP_Button_Language.Click
        ' The menu position comes from two members of sender whose names are strings 98236 and
        ' 98266, looked up at run time with CallByName. The result is cast to Point, so the
        ' members must exist on sender and give values of those types.
        ContextMenuStrip_Language.Show(CType(CallByName(sender, StringTable.GetString(98236), CallType.Get, New System.Drawing.Point(0, CInt(CallByName(sender, StringTable.GetString(98266), CallType.Get)))), System.Drawing.Point))
    End Sub

    ''' <summary>
    ''' The two language items differ only in the string passed to ApplyLanguageToUi: 95864 here and
    ''' 98492 below.
    ''' </summary>
    Private Sub ApplyFirstLanguage(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        UiTextLocalizer.ApplyLanguageToUi(StringTable.GetString(95864))
    End Sub

    Private Sub ApplySecondLanguage(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        UiTextLocalizer.ApplyLanguageToUi(StringTable.GetString(98492))
    End Sub

    Private Sub ResetLampBurningHours(sender As Object, e As EventArgs) Handles T202_Button_ResetLampBurningHours.Click
        ' Each emergency button sends EnableDeviceType(1) just before its channel command; keep the
        ' two together and in this order.
        CommandSet.EnableDeviceType(1)
        CommandSet.EmergencyResetLampTime(CommandSet.SelectedAddress)
    End Sub

    Private Sub StartFunctionTest(sender As Object, e As EventArgs) Handles T202_Button_FunctionStart.Click
        CommandSet.EnableDeviceType(1)
        CommandSet.EmergencyStartFunctionTest(CommandSet.SelectedAddress)
    End Sub

    ''' <summary>
    ''' StopFunctionTest and StopDurationTest send the same EmergencyStopTest command, so either
    ''' button stops whichever test is running.
    ''' </summary>
    Private Sub StopFunctionTest(sender As Object, e As EventArgs) Handles T202_Button_FunctionStop.Click
        CommandSet.EnableDeviceType(1)
        CommandSet.EmergencyStopTest(CommandSet.SelectedAddress)
    End Sub

    Private Sub StartDurationTest(sender As Object, e As EventArgs) Handles T202_Button_DurationStart.Click
        CommandSet.EnableDeviceType(1)
        CommandSet.EmergencyStartDurationTest(CommandSet.SelectedAddress)
    End Sub

    Private Sub StopDurationTest(sender As Object, e As EventArgs) Handles T202_Button_DurationStop.Click
        CommandSet.EnableDeviceType(1)
        CommandSet.EmergencyStopTest(CommandSet.SelectedAddress)
    End Sub

    Private Sub GotoInhibitMode(sender As Object, e As EventArgs) Handles T202_Button_GotoInhibitMode.Click
        CommandSet.EnableDeviceType(1)
        CommandSet.EmergencyInhibit(CommandSet.SelectedAddress)
    End Sub

    Private Sub GotoRestMode(sender As Object, e As EventArgs) Handles T202_Button_GotoRestMode.Click
        CommandSet.EnableDeviceType(1)
        CommandSet.EmergencyRest(CommandSet.SelectedAddress)
    End Sub

    Private Sub TerminateInhibitRestMode(sender As Object, e As EventArgs) Handles T202_Button_TerminateInhibitRestMode.Click
        CommandSet.EnableDeviceType(1)
        CommandSet.EmergencyReLightResetInhibit(CommandSet.SelectedAddress)
    End Sub

    Private Sub StartIdentification(sender As Object, e As EventArgs) Handles T202_Button_Identify.Click
        CommandSet.EnableDeviceType(1)
        CommandSet.EmergencyStartIdentification(CommandSet.SelectedAddress)
    End Sub

    ''' <summary>
    ''' One key filter serves all seven emergency text boxes. The TextChanged handlers then clamp
    ''' four of them: ProlongTime to 0 to 255, FunctionInterval to 1 to 255, DurationInterval to 1
    ''' to 97 and TestDelayTime to 0 to 255 unless its value is 0.
    ''' </summary>
    Private Sub AcceptEmergencyDigitsOnly(sender As Object, e As KeyPressEventArgs) Handles T202_TextBox_ProlongTime.KeyPress, T202_TextBox_TestDelayTime.KeyPress, T202_TextBox_FunctionInterval.KeyPress,
                                                                              T202_TextBox_EmergencyMaxLevel.KeyPress, T202_TextBox_EmergencyMinLevel.KeyPress, T202_TextBox_EmergencyLevel.KeyPress, T202_TextBox_DurationInterval.KeyPress
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then  'the Char only can be number & Control
            e.Handled = True
        End If
    End Sub

    Private Sub ConfigureProlongTime(sender As Object, e As EventArgs) Handles T202_TextBox_ProlongTime.TextChanged
        ' Clamps to 0 to 255 and has ValueFormatter write the label from the value with the
        ' arguments 0.5 and 1, and a suffix made of string 36658 and the translated string 74760.
        ValueFormatter.ClampAndFormatText(T202_TextBox_ProlongTime, 0, 255, T202_Label_ProlongTime, 0.5, 1, (StringTable.GetString(36658) & UiTextLocalizer.TranslateText(StringTable.GetString(74760))))
    End Sub

    Private Sub ValidateFunctionInterval(sender As Object, e As EventArgs) Handles T202_TextBox_FunctionInterval.TextChanged
        ValueFormatter.ClampTextToRange(T202_TextBox_FunctionInterval, 1, 255)
    End Sub

    Private Sub ValidateDurationInterval(sender As Object, e As EventArgs) Handles T202_TextBox_DurationInterval.TextChanged
        ValueFormatter.ClampTextToRange(T202_TextBox_DurationInterval, 1, 97)
    End Sub

    Private Sub ConfigureTestDelay(sender As Object, e As EventArgs) Handles T202_TextBox_TestDelayTime.TextChanged
        Try
            ' Val gives 0 for empty text too, so clearing the box also shows this fixed label and
            ' skips the clamp.
            If Val(T202_TextBox_TestDelayTime.Text) = 0 Then
                T202_Label_TestDelayTime.Text = StringTable.GetString(98500) & UiTextLocalizer.TranslateText(StringTable.GetString(74760))
                Exit Sub
            End If
            ' The format arguments are 1 and 0 here against 0.5 and 1 in ConfigureProlongTime, and
            ' the suffix uses the translated string 76676. Any exception here is caught and
            ' ignored, so the label keeps its earlier text.
            ValueFormatter.ClampAndFormatText(T202_TextBox_TestDelayTime, 0, 255, T202_Label_TestDelayTime, 1, 0, (StringTable.GetString(36658) & UiTextLocalizer.TranslateText(StringTable.GetString(76676))))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The level-1 bar and its label are enabled exactly while DimUpSwitchOn is checked, both
    ''' together.
    ''' </summary>
    Private Sub ToggleLevelOneControls(sender As Object, e As EventArgs) Handles T208_CheckBox_DimUpSwitchOn.CheckedChanged
        If T208_CheckBox_DimUpSwitchOn.Checked Then
            T208_TrackBar_Level_1.Enabled = True
            T208_Label_Level_1.Enabled = True
        Else
            T208_TrackBar_Level_1.Enabled = False
            T208_Label_Level_1.Enabled = False
        End If
    End Sub
End Class
End Namespace
