' Handles the device configuration form's clicks and combo-box entries by turning them into bus
' commands through CommandSet, then keeping the form's tables, tree and controls in step with the
' replies. Most handlers read the shared selection state in CommandSet.SelectedAddress,
' CurrentSlot and SelectedNodeKind, send one or more commands, and then read
' CommandSet.LastResult, which the preceding query leaves behind. Level, fade and scene combo
' boxes are rebuilt each time they gain focus, and the text shown before the rebuild is matched
' against the new items to reselect it. Group membership, address changes and address removals
' update ChannelStates or InputDeviceTable and the DeviceTreeHelper nodes only when the follow-up
' query reply passes the handler's test.
Imports App.DeviceTree
Imports App.Localization
Imports App.Panels
Imports Dali
Imports DaliCommissioning
Imports Device
Imports Device.Protocol
Imports Dialogs
Imports Sync.Workflows
Imports TextResources

Namespace LightingControl
Partial Public Class DeviceConfigForm
    Inherits Form

    ''' <summary>
    ''' Rebuilds a level combo box with 256 entries whose index equals the level code 0 to 255, so
    ''' the selected index can be read back as the level. Every event in the Handles list is a
    ''' ComboBox Enter, so sender is always a ComboBox here.
    ''' </summary>
    Private Sub FillLevelList(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T207_ComboBox_Maxlevel.Enter, T207_ComboBox_SystemFailureLevel.Enter, T207_ComboBox_MinLevel.Enter, T207_ComboBox_PowerOnLevel.Enter, T207_ComboBox_Scene0.Enter, _
        T207_ComboBox_Scene1.Enter, T207_ComboBox_Scene2.Enter, T207_ComboBox_Scene3.Enter, T207_ComboBox_Scene4.Enter, T207_ComboBox_Scene5.Enter, T207_ComboBox_Scene6.Enter, _
        T207_ComboBox_Scene7.Enter, T207_ComboBox_Scene8.Enter, T207_ComboBox_Scene9.Enter, T207_ComboBox_Scene10.Enter, T207_ComboBox_Scene11.Enter, _
        T207_ComboBox_Scene12.Enter, T207_ComboBox_Scene13.Enter, T207_ComboBox_Scene14.Enter, T207_ComboBox_Scene15.Enter, _
        Ctrl_ComboBox_T102MaxLevel.Enter, Ctrl_ComboBox_T102MinLevel.Enter, Ctrl_ComboBox_T102PowerOnlevel.Enter, Ctrl_ComboBox_T102SystemFailureLevel.Enter, _
        T209_ComboBox_MaxLevel.Enter, T209_ComboBox_MinLevel.Enter, T209_ComboBox_PowerOnLevel.Enter, T209_ComboBox_SystemFailureLevel.Enter, _
        T209_ComboBox_Scene0.Enter, T209_ComboBox_Scene1.Enter, T209_ComboBox_Scene2.Enter, T209_ComboBox_Scene3.Enter, T209_ComboBox_Scene4.Enter, _
        T209_ComboBox_Scene5.Enter, T209_ComboBox_Scene6.Enter, T209_ComboBox_Scene7.Enter, T209_ComboBox_Scene8.Enter, T209_ComboBox_Scene9.Enter, _
        T209_ComboBox_Scene10.Enter, T209_ComboBox_Scene11.Enter, T209_ComboBox_Scene12.Enter, T209_ComboBox_Scene13.Enter, _
        T209_ComboBox_Scene14.Enter, T209_ComboBox_Scene15.Enter, _
        G102_ComboBox_T102MaxLevel.Enter, G102_ComboBox_T102MinLevel.Enter, G102_ComboBox_T102PowerOnlevel.Enter, G102_ComboBox_T102SystemFailureLevel.Enter
        Dim curText As String
        Dim curInt As Integer
        Dim cmb As ComboBox
        cmb = sender
        ' The text is saved before Items.Clear so that the earlier choice can be found again in
        ' the rebuilt list.
        curText = cmb.Text
        cmb.Items.Clear()
        Dim text As String
        With cmb
            For i As Integer = 0 To 255
                ' Only slots below 64 read their curve type from ChannelLevelTable. For slot 64
                ' and above, curve type 0 is used, so slot 70 gives BuildDescription(0, i).
                If CommandSet.CurrentSlot < 64 Then
                    text = MainFormHelper.BuildDescription(CommandSet.ChannelLevelTable(CommandSet.CurrentSlot).CurveType, i)
                Else
                    text = MainFormHelper.BuildDescription(0, i)
                End If
                cmb.Items.Add(text)
                ' When two levels produce the same text, the later index wins because the loop
                ' keeps overwriting curInt.
                If text = curText Then
                    curInt = i
                End If
            Next
        End With
        ' With no match, curInt is still 0, so level 0 is shown. Setting SelectedIndex also
        ' replaces whatever text the user had typed.
        cmb.SelectedIndex = curInt
    End Sub

    ''' <summary>
    ''' Fills 16 entries, codes 0 to 15, from BuildCodeText and keeps the previous choice the same
    ''' way as FillLevelList.
    ''' </summary>
    Private Sub FillFadeTimeList(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T207_ComboBox_FadeTime.Enter, Ctrl_ComboBox_T102FadeTime.Enter, T209_ComboBox_FadeTime.Enter, G102_ComboBox_T102FadeTime.Enter
        Dim curText As String
        Dim curInt As Integer
        Dim cmb As ComboBox
        cmb = sender
        Dim i As Integer
        Dim text As String
        curText = cmb.Text
        cmb.Items.Clear()
        With cmb
            ' The item index equals the code passed to BuildCodeText, so index 5 in the box stands
            ' for code 5.
            For i = 0 To 15
                text = MainFormHelper.BuildCodeText(i)
                cmb.Items.Add(text)
                If text = curText Then
                    curInt = i
                End If
            Next
        End With
        cmb.SelectedIndex = curInt
    End Sub

    ''' <summary>
    ''' Same as FillFadeTimeList but uses BuildCodeTextInverse. An unmatched text again falls back
    ''' to index 0.
    ''' </summary>
    Private Sub FillFadeRateList(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T207_ComboBox_FadeRate.Enter, Ctrl_ComboBox_T102FadeRate.Enter, T209_ComboBox_FadeRate.Enter, G102_ComboBox_T102FadeRate.Enter
        Dim curText As String
        Dim curInt As Integer
        Dim cmb As ComboBox
        cmb = sender
        Dim text As String
        Dim i As Integer
        curText = cmb.Text
        cmb.Items.Clear()
        With cmb
            For i = 0 To 15
                text = MainFormHelper.BuildCodeTextInverse(i)
                cmb.Items.Add(text)
                ' Matching uses exact string equality, so text that differs only in case or
                ' spacing counts as unmatched.
                If text = curText Then curInt = i
            Next
        End With
        cmb.SelectedIndex = curInt
    End Sub

    ''' <summary>
    ''' Toggles the current slot's membership in group i, where i is the clicked button's position
    ''' in Tab102Buttons. Any colour other than Gainsboro takes the RemoveFromGroup path, which
    ''' expects the bit to clear. Gainsboro takes the AddToGroup path, which expects it to
    ''' set.
    ''' </summary>
    Private Sub ToggleGearGroupMembership(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T102_Button_Group0.Click, T102_Button_Group1.Click, T102_Button_Group2.Click, T102_Button_Group3.Click, T102_Button_Group4.Click, T102_Button_Group5.Click, _
        T102_Button_Group6.Click, T102_Button_Group7.Click, T102_Button_Group8.Click, T102_Button_Group9.Click, T102_Button_Group10.Click, _
        T102_Button_Group11.Click, T102_Button_Group12.Click, T102_Button_Group13.Click, T102_Button_Group14.Click, T102_Button_Group15.Click
        Dim i As Byte
        Dim groupBit As Byte
        ' The clicked button is found by comparing sender with all 16 entries of Tab102Buttons.
        ' The loop does not stop at the match, so the remaining buttons are still compared, but
        ' none of them matches.
        For i = 0 To 15
            If sender.Equals(MainFormHelper.Tab102Buttons(i)) Then
                ' The button colour is the form's record of membership. Gainsboro is set when the
                ' group is removed, and SkyBlue when it is added.
                If MainFormHelper.Tab102Buttons(i).BackColor <> Color.Gainsboro Then
                    ' The command goes out first, and only the reply to the query that follows
                    ' decides whether the colour, tree and GroupMask change. A device that does
                    ' not confirm leaves all three as they were.
                    CommandSet.RemoveFromGroup(CommandSet.SelectedAddress, i)
                    ' Groups 0 to 7 are read back with QueryGroups0To7 using bit i, and groups 8
                    ' to 15 with QueryGroups8To15 using bit i - 8. For example, i = 10 uses
                    ' QueryGroups8To15 and mask 2^(10-8) = 4.
                    If i < 8 Then
                        CommandSet.QueryGroups0To7(CommandSet.SelectedAddress)
                        groupBit = CommandSet.LastResult And Math.Pow(2, i)
                    Else
                        CommandSet.QueryGroups8To15(CommandSet.SelectedAddress)
                        groupBit = CommandSet.LastResult And Math.Pow(2, i - 8)
                    End If
                    ' A zero bit means the device no longer reports the group. Only then are the
                    ' group's child node under this slot removed, the button reset, and bit i of
                    ' GroupMask cleared.
                    If groupBit = 0 Then
                        DeviceTreeHelper.RemoveMatchingNodes(StringTable.GetString(38352) & CommandSet.CurrentSlot, StringTable.GetString(38360) & i)
                        MainFormHelper.Tab102Buttons(i).BackColor = Color.Gainsboro
                        ' GroupMask holds all 16 groups in one value, with bit i for group i,
                        ' unlike the two 8-bit replies. For example, i = 10 clears 1024 and i = 3
                        ' clears 8.
                        CommandSet.ChannelStates(CommandSet.CurrentSlot).GroupMask = CommandSet.ChannelStates(CommandSet.CurrentSlot).GroupMask And Not Math.Pow(2, i)
                    End If
                Else
                    CommandSet.AddToGroup(CommandSet.SelectedAddress, i)
                    If i < 8 Then
                        CommandSet.QueryGroups0To7(CommandSet.SelectedAddress)
                        groupBit = CommandSet.LastResult And Math.Pow(2, i)
                    Else
                        CommandSet.QueryGroups8To15(CommandSet.SelectedAddress)
                        groupBit = CommandSet.LastResult And Math.Pow(2, i - 8)
                    End If
                    ' A nonzero groupBit means bit i is set in the reply.
                    If groupBit <> 0 And CommandSet.LastResult >= 0 Then
                        ' The parent key is the slot prefix plus CurrentSlot, the child key is the
                        ' group prefix plus i, and the channel's Caption is passed with them.
                        DeviceTreeHelper.EnsureNodeAdded(StringTable.GetString(38352) & CommandSet.CurrentSlot, StringTable.GetString(38360) & i, CommandSet.ChannelStates(CommandSet.CurrentSlot).Caption)
                        MainFormHelper.Tab102Buttons(i).BackColor = Color.SkyBlue
                        ' Sets bit i of GroupMask, so adding group 10 ORs in 1024.
                        CommandSet.ChannelStates(CommandSet.CurrentSlot).GroupMask = CommandSet.ChannelStates(CommandSet.CurrentSlot).GroupMask Or Math.Pow(2, i)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs SyncModule.RunFullSync only when the dialog returns OK, and any other result does
    ''' nothing. The dialog uses the same four string-table entries as the commissioning
    ''' confirmation in CommissionCheckedTypes.
    ''' </summary>
    Private Sub ConfirmAndRunFullSync(ByVal sender As Object, ByVal e As EventArgs) Handles _
        App_Button_TitleScan.Click
        Dim answer As DialogResult
        answer = MessageDialog.ShowConfirmDialog(UiTextLocalizer.TranslateText(StringTable.GetString(97820)), UiTextLocalizer.TranslateText(StringTable.GetString(97842)), UiTextLocalizer.TranslateText(StringTable.GetString(98142)), UiTextLocalizer.TranslateText(StringTable.GetString(98154)), Me)
        If answer = DialogResult.OK Then
            SyncModule.RunFullSync()
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected device from its current short address to the one chosen in the box. Only
    ''' values 1 to 127 in SelectedAddress are handled, and any other value returns without a message.
    ''' </summary>
    Private Sub AssignShortAddress(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T102_Button_SetShortAddr.Click, T103_Button_SetShortAddr.Click
        Dim oldSlot As Byte
        Dim shortaddr As Byte
        Dim newAddress As Byte
        Dim oldAddress As Byte
        Dim addressSuffix As String
        Dim addressCode As String
        If CommandSet.SelectedNodeKind = 102 Then
            If CommandSet.SelectedAddress >= 1 And CommandSet.SelectedAddress <= 127 Then
                ' addressSuffix is everything from the last occurrence of a string-table separator
                ' to the end of the box text. It must equal a fixed string-table entry before any
                ' command is sent; otherwise the error box further down is shown.
                addressSuffix = T102_ComboBox_ShortAddr.Text.Substring(T102_ComboBox_ShortAddr.Text.LastIndexOf(StringTable.GetString(40408)))
                addressCode = MainFormHelper.ExtractCode(102, T102_ComboBox_ShortAddr.Text)
                If addressSuffix = StringTable.GetString(36218) Then
                    ' Val reads only the leading number of the extracted code, so text with no
                    ' leading digits gives shortaddr 0 and newAddress 1.
                    shortaddr = Val(addressCode)
                    ' newAddress is always odd. A shortaddr of 5 gives 11, and 63 gives 127. The result
                    ' fits a Byte only for shortaddr up to 127.
                    newAddress = shortaddr * 2 + 1
                    oldSlot = CommandSet.CurrentSlot
                    oldAddress = CommandSet.SelectedAddress
                    ' The order matters: DTR0 is loaded with the new value before SetShortAddress
                    ' is sent to the old address, and only then is the new address queried to see
                    ' whether the device now answers there.
                    CommandSet.SetDtr0(newAddress)
                    CommandSet.SetShortAddress(oldAddress)
                    CommandSet.QueryControlGearPresent(newAddress)
                    ' Only a reply of exactly 255 counts as confirmation in this branch. Any other
                    ' value, including a negative one, takes the restore path.
                    If CommandSet.LastResult = 255 Then
                        ' On confirmation the record is copied to the new slot, and the old slot
                        ' is marked free with ShortAddress -1 and empty texts. Tree node keys,
                        ' CurrentSlot and SelectedAddress then move to the new address.
                        CommandSet.ChannelStates(shortaddr).ShortAddress = shortaddr
                        ' For example, moving from slot 5 to shortaddr 10 copies ChannelStates(5)
                        ' into ChannelStates(10), clears slot 5, and leaves CurrentSlot at 10 and
                        ' SelectedAddress at 21.
                        CommandSet.ChannelStates(shortaddr).TypeName = CommandSet.ChannelStates(oldSlot).TypeName
                        CommandSet.ChannelStates(shortaddr).Caption = CommandSet.ChannelStates(oldSlot).Caption
                        CommandSet.ChannelStates(shortaddr).StatusText = CommandSet.ChannelStates(oldSlot).StatusText
                        CommandSet.ChannelStates(oldSlot).ShortAddress = -1
                        CommandSet.ChannelStates(oldSlot).TypeName = ""
                        CommandSet.ChannelStates(oldSlot).Caption = ""
                        CommandSet.ChannelStates(oldSlot).StatusText = ""
                        ' The box is cut down to one entry describing the new slot and then
                        ' selected, so its text matches the moved address.
                        T102_ComboBox_ShortAddr.Items.Clear()
                        T102_ComboBox_ShortAddr.Items.Add(MainFormHelper.DescribeChannel(CommandSet.SelectedNodeKind, shortaddr))
                        T102_ComboBox_ShortAddr.SelectedIndex = 0
                        DeviceTreeHelper.RenameNodes(StringTable.GetString(38352) & oldSlot, StringTable.GetString(38352) & shortaddr)
                        CommandSet.CurrentSlot = shortaddr
                        CommandSet.SelectedAddress = newAddress
                    Else
                        ' CurrentSlot and SelectedAddress are written back from the copies taken
                        ' before the commands. The box is rebuilt for the old slot, so the form
                        ' still shows the unchanged address.
                        CommandSet.CurrentSlot = oldSlot
                        CommandSet.SelectedAddress = oldAddress
                        T102_ComboBox_ShortAddr.Items.Clear()
                        T102_ComboBox_ShortAddr.Items.Add(MainFormHelper.DescribeChannel(CommandSet.SelectedNodeKind, CommandSet.CurrentSlot))
                        T102_ComboBox_ShortAddr.SelectedIndex = 0
                    End If
                Else
                    ' Shown when the suffix does not match. Nothing has been sent to the device at
                    ' this point.
                    MessageBox.Show(StringTable.GetString(98166), StringTable.GetString(98216), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        ElseIf CommandSet.SelectedNodeKind = 103 Then
            If CommandSet.SelectedAddress >= 1 And CommandSet.SelectedAddress <= 127 Then
                addressSuffix = T103_ComboBox_ShortAddr.Text.Substring(T103_ComboBox_ShortAddr.Text.LastIndexOf(StringTable.GetString(98230)))
                addressCode = MainFormHelper.ExtractCode(103, T103_ComboBox_ShortAddr.Text)
                ' Same sequence as the 102 branch, with two differences: shortaddr itself, not
                ' newAddress, is sent first, and any reply of 0 or more counts as confirmation.
                If addressSuffix = StringTable.GetString(36226) Then
                    shortaddr = Val(addressCode)
                    newAddress = shortaddr * 2 + 1
                    oldSlot = CommandSet.CurrentSlot
                    oldAddress = CommandSet.SelectedAddress
                    CommandSet.DeviceSetDtr0(shortaddr)
                    CommandSet.DeviceSetShortAddress(oldAddress)
                    CommandSet.DeviceQueryStatus(newAddress)
                    If CommandSet.LastResult >= 0 Then
                        ' Input devices keep ProductType, ProductName and ProductFileName in
                        ' InputDeviceTable instead of the ChannelStates fields, and the
                        ' copy-then-clear order is the same.
                        CommandSet.InputDeviceTable(shortaddr).ShortAddress = shortaddr
                        CommandSet.InputDeviceTable(shortaddr).ProductType = CommandSet.InputDeviceTable(oldSlot).ProductType
                        CommandSet.InputDeviceTable(shortaddr).ProductName = CommandSet.InputDeviceTable(oldSlot).ProductName
                        CommandSet.InputDeviceTable(shortaddr).ProductFileName = CommandSet.InputDeviceTable(oldSlot).ProductFileName
                        CommandSet.InputDeviceTable(oldSlot).ShortAddress = -1
                        CommandSet.InputDeviceTable(oldSlot).ProductType = ""
                        CommandSet.InputDeviceTable(oldSlot).ProductName = ""
                        CommandSet.InputDeviceTable(oldSlot).ProductFileName = ""
                        T103_ComboBox_ShortAddr.Items.Clear()
                        T103_ComboBox_ShortAddr.Items.Add(MainFormHelper.DescribeChannel(CommandSet.SelectedNodeKind, shortaddr))
                        T103_ComboBox_ShortAddr.SelectedIndex = 0
                        ' Tree keys for these devices use a different string-table prefix from the
                        ' 102 branch, so only their nodes are renamed.
                        DeviceTreeHelper.RenameNodes(StringTable.GetString(38442) & oldSlot, StringTable.GetString(38442) & shortaddr)
                        CommandSet.CurrentSlot = shortaddr
                        CommandSet.SelectedAddress = newAddress
                    Else
                        CommandSet.CurrentSlot = oldSlot
                        CommandSet.SelectedAddress = oldAddress
                        T103_ComboBox_ShortAddr.Items.Clear()
                        T103_ComboBox_ShortAddr.Items.Add(MainFormHelper.DescribeChannel(CommandSet.SelectedNodeKind, CommandSet.CurrentSlot))
                        T103_ComboBox_ShortAddr.SelectedIndex = 0
                    End If
                Else
                    MessageBox.Show(StringTable.GetString(98166), StringTable.GetString(98216), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the selected device's short address by loading 255 into DTR0, sending SetShortAddress
    ''' to the current address, and then querying that same address. The local record and tree node
    ''' are cleared only when the query leaves a negative LastResult; a reply of 0 or more leaves
    ''' everything as it was. Addresses outside 1 to 127 do nothing and show no message.
    ''' </summary>
    Private Sub RemoveShortAddress(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T102_Button_DelShortAddr.Click, T103_Button_DelShortAddr.Click
        Dim oldAddress As Byte
        Dim slot As Byte
        If CommandSet.SelectedNodeKind = 102 Then
            If CommandSet.SelectedAddress >= 1 And CommandSet.SelectedAddress <= 127 Then
                slot = CommandSet.CurrentSlot
                oldAddress = CommandSet.SelectedAddress
                ' DTR0 must hold the value before SetShortAddress is sent, because that command is
                ' sent straight after with no other command in between.
                CommandSet.SetDtr0(255)
                CommandSet.SetShortAddress(CommandSet.SelectedAddress)
                CommandSet.QueryControlGearPresent(CommandSet.SelectedAddress)
                If CommandSet.LastResult < 0 Then
                    CommandSet.ChannelStates(slot).ShortAddress = -1
                    CommandSet.ChannelStates(slot).TypeName = ""
                    CommandSet.ChannelStates(slot).Caption = ""
                    CommandSet.ChannelStates(slot).StatusText = ""
                    DeviceTreeHelper.RemoveNodeByKey(StringTable.GetString(38352) & slot)
                    ' The Home tab is selected because the page for the removed slot now refers to
                    ' an empty record.
                    MainFormHelper.SelectTab(App_TabPage_Home)
                End If
            End If
        ElseIf CommandSet.SelectedNodeKind = 103 Then
            If CommandSet.SelectedAddress >= 1 And CommandSet.SelectedAddress <= 127 Then
                slot = CommandSet.CurrentSlot
                oldAddress = CommandSet.SelectedAddress
                CommandSet.DeviceSetDtr0(255)
                CommandSet.DeviceSetShortAddress(CommandSet.SelectedAddress)
                CommandSet.DeviceQueryStatus(CommandSet.SelectedAddress)
                ' Same rule for 103 devices, using InputDeviceTable and the 103 node prefix.
                If CommandSet.LastResult < 0 Then
                    CommandSet.InputDeviceTable(slot).ShortAddress = -1
                    CommandSet.InputDeviceTable(slot).ProductType = ""
                    CommandSet.InputDeviceTable(slot).ProductName = ""
                    CommandSet.InputDeviceTable(slot).ProductFileName = ""
                    DeviceTreeHelper.RemoveNodeByKey(StringTable.GetString(38442) & slot)
                    MainFormHelper.SelectTab(App_TabPage_Home)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the scene number from the button caption, not from which button was clicked. The
    ''' caption is cut at the last occurrence of a string-table separator, and Val reads the leading
    ''' number. Only values below 16 are sent with GoToScene, so a caption starting "3" recalls
    ''' scene 3 on the selected address.
    ''' </summary>
    Private Sub RecallSceneFromButton(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T207_Button_Scene0.Click, T207_Button_Scene1.Click, T207_Button_Scene2.Click, T207_Button_Scene3.Click, T207_Button_Scene4.Click, _
        T207_Button_Scene5.Click, T207_Button_Scene6.Click, T207_Button_Scene7.Click, T207_Button_Scene8.Click, T207_Button_Scene9.Click, _
        T207_Button_Scene10.Click, T207_Button_Scene11.Click, T207_Button_Scene12.Click, T207_Button_Scene13.Click, _
        T207_Button_Scene14.Click, T207_Button_Scene15.Click, _
        T209_Button_Scene0.Click, T209_Button_Scene1.Click, T209_Button_Scene2.Click, T209_Button_Scene3.Click, T209_Button_Scene4.Click, _
        T209_Button_Scene5.Click, T209_Button_Scene6.Click, T209_Button_Scene7.Click, T209_Button_Scene8.Click, T209_Button_Scene9.Click, _
        T209_Button_Scene10.Click, T209_Button_Scene11.Click, T209_Button_Scene12.Click, T209_Button_Scene13.Click, _
        T209_Button_Scene14.Click, T209_Button_Scene15.Click
        Dim scene As Byte
        Dim btn As Button
        Dim sceneText As String
        btn = sender
        sceneText = btn.Text.Remove(btn.Text.LastIndexOf(StringTable.GetString(36644)))
        scene = Val(sceneText)
        If scene < 16 Then
            CommandSet.GoToScene(CommandSet.SelectedAddress, scene)
        End If
    End Sub

    ''' <summary>
    ''' Sends level 254, then shows the cached MaxLevel of the current slot rather than a queried
    ''' value. The label is set before the track bar, so if setting the bar throws, for example for
    ''' a value outside its range, the label has already changed. The exception is then dropped.
    ''' </summary>
    Private Sub RecallMaximumLevel(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T207_Button_Max.Click
        Try
            CommandSet.DirectArcPower(CommandSet.SelectedAddress, 254)
            T207_Label_Level.Text = MainFormHelper.FormatValue(CommandSet.ChannelLevelTable(CommandSet.CurrentSlot).CurveType, CommandSet.ChannelStates(CommandSet.CurrentSlot).MaxLevel)
            T207_TrackBar_Level.Value = CommandSet.ChannelStates(CommandSet.CurrentSlot).MaxLevel
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends level 1 and shows the cached MinLevel. It follows the same order and exception
    ''' handling as RecallMaximumLevel.
    ''' </summary>
    Private Sub RecallMinimumLevel(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T207_Button_Min.Click
        Try
            CommandSet.DirectArcPower(CommandSet.SelectedAddress, 1)
            T207_Label_Level.Text = MainFormHelper.FormatValue(CommandSet.ChannelLevelTable(CommandSet.CurrentSlot).CurveType, CommandSet.ChannelStates(CommandSet.CurrentSlot).MinLevel)
            T207_TrackBar_Level.Value = CommandSet.ChannelStates(CommandSet.CurrentSlot).MinLevel
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends 0 and shows level 0. Unlike FillLevelList, the curve type is read without the below-64
    ''' slot check, and any exception from that lookup is caught after the command has already gone
    ''' out.
    ''' </summary>
    Private Sub SetLevelOff(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T207_Button_Off.Click
        Try
            CommandSet.DirectArcPower(CommandSet.SelectedAddress, 0)
            T207_Label_Level.Text = MainFormHelper.FormatValue(CommandSet.ChannelLevelTable(CommandSet.CurrentSlot).CurveType, 0)
            T207_TrackBar_Level.Value = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetLevelFromTrackBar(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T207_Button_Send.Click
        ' Sends the bar's current value as a direct level. The label already matches it through
        ' UpdateLevelLabel, which runs while the bar is dragged.
        CommandSet.DirectArcPower(CommandSet.SelectedAddress, T207_TrackBar_Level.Value)
    End Sub

    Private Sub UpdateLevelLabel(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T207_TrackBar_Level.Scroll
        ' Only the label changes while scrolling; nothing is sent until the Send button is
        ' clicked.
        Try
            T207_Label_Level.Text = MainFormHelper.FormatValue(CommandSet.ChannelLevelTable(CommandSet.CurrentSlot).CurveType, T207_TrackBar_Level.Value)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes 1 for the linear option and 0 for the log option, applies it with
    ''' LedSelectDimmingCurve, then queries with LedQueryDimmingCurve. Level settings reload
    ''' only on a reply of 0 or more.
    ''' </summary>
    Private Sub ApplyDimmingCurve(ByVal sender As Object, ByVal e As EventArgs) Handles _
        T207_RadioButton_Linear.Click, T207_RadioButton_Log.Click
        ' The wait circle stays up across all four commands and is hidden only after the optional
        ' reload.
        MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))
        If T207_RadioButton_Linear.Checked Then
            CommandSet.SetDtr0(1)
        Else
            CommandSet.SetDtr0(0)
        End If
        ' EnableDeviceType(6) is sent once in front of each of the next two calls, not once for
        ' both.
        CommandSet.EnableDeviceType(6)
        CommandSet.LedSelectDimmingCurve(CommandSet.SelectedAddress)
        CommandSet.EnableDeviceType(6)
        CommandSet.LedQueryDimmingCurve(CommandSet.SelectedAddress)
        If CommandSet.LastResult >= 0 Then
            ' If LastResult is negative, the form keeps its old level settings even though the
            ' curve command has already been sent.
            DaliOperations.LoadLevelSettings(1, 6)
        End If
        MainFormHelper.HideWaitCircle()
    End Sub

    ''' <summary>
    ''' Re-reads the selected device only for addresses 1 to 127, through the module that matches
    ''' its SelectedNodeKind type.
    ''' </summary>
    Private Sub ReadSelectedDevice(ByVal sender As Object, ByVal e As EventArgs) Handles _
        App_Button_TitleRead.Click
        If CommandSet.SelectedAddress >= 1 And CommandSet.SelectedAddress <= 127 Then
            If CommandSet.SelectedNodeKind = 102 Then
                ' Both modules receive the address and 1, the same pair ResetSelectedDevice passes
                ' when it re-reads a device after a reset.
                DaliOperations.RefreshDeviceView(CommandSet.SelectedAddress, 1)
            ElseIf CommandSet.SelectedNodeKind = 103 Then
                CommissioningModule.ShowSelectedDeviceDetails(CommandSet.SelectedAddress, 1)
            End If
        End If
    End Sub

    Private Sub ShowTreeMenuAtButton(ByVal sender As Object, ByVal e As EventArgs) Handles _
        App_Button_Collapse.Click
        Dim menuLocation As Point
        ' A property of sender, named by a string-table entry, is read and converted to Integer to
        ' become the Y of a Point whose X is 0. A method of sender, named by another entry, is
        ' then called late-bound with that point, and its result is where the menu opens.
        ' ContextMenuStrip.Show(Point) takes screen coordinates.
        menuLocation = CallByName(sender, StringTable.GetString(98236), CallType.Method, New Point(0, CInt(CallByName(sender, StringTable.GetString(98266), CallType.Get))))
        ContextMenuStrip1.Show(menuLocation)
    End Sub

    ''' <summary>
    ''' Collapses only nodes whose Name begins with one of two two-character string-table prefixes.
    ''' The first prefix is the one used for group child keys in ToggleGearGroupMembership, and the
    ''' second is the one used for the 103 child key in ResetSelectedDevice.
    ''' </summary>
    Private Sub CollapseAllNodes(ByVal sender As Object, ByVal e As EventArgs) Handles _
        ToolStripMenuItem_Collapse.Click
        Dim node As TreeNode
        For Each node In DeviceTreeHelper.GetAllNodes()
            If Strings.Left(node.Name, 2) = StringTable.GetString(38360) Or Strings.Left(node.Name, 2) = StringTable.GetString(38450) Then
                node.Collapse()
            End If
            ' DoEvents after each node lets the form repaint and handle input during a long walk,
            ' which also means other handlers can run before the loop ends.
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Uses the same prefix test and DoEvents loop as CollapseAllNodes, but expands the matching
    ''' nodes.
    ''' </summary>
    Private Sub ExpandAllNodes(ByVal sender As Object, ByVal e As EventArgs) Handles _
        ToolStripMenuItem_Expand.Click
        Dim node As TreeNode
        For Each node In DeviceTreeHelper.GetAllNodes()
            If Strings.Left(node.Name, 2) = StringTable.GetString(38360) Or Strings.Left(node.Name, 2) = StringTable.GetString(38450) Then
                node.Expand()
            End If
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Despite the menu item's name, the handler only switches to the Home tab page.
    ''' </summary>
    Private Sub GoToHomePage(ByVal sender As Object, ByVal e As EventArgs) Handles _
        ToolStripMenuItem_About.Click
        MainFormHelper.SelectTab(App_TabPage_Home)
    End Sub

    ''' <summary>
    ''' Runs the same loop as ExpandAllNodes, but is bound to a button instead of the menu.
    ''' </summary>
    Private Sub ExpandAllGroups(ByVal sender As Object, ByVal e As EventArgs) Handles _
        App_Button_Expand.Click
        Dim node As TreeNode
        For Each node In DeviceTreeHelper.GetAllNodes()
            If Strings.Left(node.Name, 2) = StringTable.GetString(38360) Or Strings.Left(node.Name, 2) = StringTable.GetString(38450) Then
                node.Expand()
            End If
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' After confirmation, sends the reset command to the selected device and waits 1000 ms. It
    ''' then removes the matching tree nodes and re-reads the device. Any exception is logged, and
    ''' a failure partway leaves the tree as far as it got.
    ''' </summary>
    Private Sub ResetSelectedDevice(ByVal sender As Object, ByVal e As EventArgs) Handles _
        App_Button_TitleReset.Click
        Try
            Dim answer As DialogResult
            answer = MessageDialog.ShowConfirmDialog(UiTextLocalizer.TranslateText(StringTable.GetString(97820)), UiTextLocalizer.TranslateText(StringTable.GetString(98282)), UiTextLocalizer.TranslateText(StringTable.GetString(98142)), UiTextLocalizer.TranslateText(StringTable.GetString(98154)), Me)
            If answer = DialogResult.OK Then
                If CommandSet.SelectedAddress >= 1 And CommandSet.SelectedAddress <= 127 Then
                    If CommandSet.SelectedNodeKind = 102 Then
                        CommandSet.ResetGear(CommandSet.SelectedAddress)
                        ' The one-second wait sits between the reset command and the tree change
                        ' and re-read, so the re-read happens after the device has had that time
                        ' to act on the reset.
                        DeviceIO.WaitMilliseconds(1000)
                        DeviceTreeHelper.RemoveMatchingNodes(StringTable.GetString(38352) & CommandSet.CurrentSlot, StringTable.GetString(38360) & 255)
                        DaliOperations.RefreshDeviceView(CommandSet.SelectedAddress, 1)
                    ElseIf CommandSet.SelectedNodeKind = 103 Then
                        CommandSet.DeviceReset(CommandSet.SelectedAddress)
                        DeviceIO.WaitMilliseconds(1000)
                        DeviceTreeHelper.RemoveMatchingNodes(StringTable.GetString(38442) & CommandSet.CurrentSlot, StringTable.GetString(38450) & 255)
                        CommissioningModule.ShowSelectedDeviceDetails(CommandSet.SelectedAddress, 1)
                    End If
                Else
                    ' The out-of-range message appears only after the user has confirmed, because
                    ' the address is checked inside the OK branch.
                    MessageBox.Show(StringTable.GetString(98350), StringTable.GetString(98216), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, commissions each checked device family in the chosen radio mode and runs
    ''' a full sync if the calls together report at least one device. The argument depends on the
    ''' mode and family: the new-only mode passes 255 to DaliOperations and 127 to
    ''' CommissioningModule, and the all mode passes 0 and 255. If neither radio button is checked,
    ''' nothing is commissioned.
    ''' </summary>
    Private Sub CommissionCheckedTypes(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_Button_Address.Click
        Dim answer As DialogResult
        Dim gearCount As Byte
        Dim deviceCount As Byte
        answer = MessageDialog.ShowConfirmDialog(UiTextLocalizer.TranslateText(StringTable.GetString(97820)), UiTextLocalizer.TranslateText(StringTable.GetString(97842)), UiTextLocalizer.TranslateText(StringTable.GetString(98142)), UiTextLocalizer.TranslateText(StringTable.GetString(98154)), Me)
        If answer = DialogResult.OK Then
            MainFormHelper.ShowWaitCircle(False, "")
            Try
                If Ctrl_RadioButton_AddressNew.Checked Then
                    If Ctrl_CheckBox_AddressT102.Checked Then
                        gearCount = DaliOperations.CommissionDevices(255)
                    End If
                    If Ctrl_CheckBox_AddressT103.Checked Then
                        deviceCount = CommissioningModule.CommissionDevices(127)
                    End If
                ElseIf Ctrl_RadioButton_AddressAll.Checked Then
                    If Ctrl_CheckBox_AddressT102.Checked Then
                        gearCount = DaliOperations.CommissionDevices(0)
                    End If
                    If Ctrl_CheckBox_AddressT103.Checked Then
                        deviceCount = CommissioningModule.CommissionDevices(255)
                    End If
                End If
                ' Both counters start at 0, so an unchecked family adds nothing. For example, 3
                ' gear units and no devices gives 3, which triggers the sync.
                If gearCount + deviceCount > 0 Then
                    SyncModule.RunFullSync()
                End If
            Catch ex As Exception
                DeviceIO.AppendDebugLog(StringTable.GetString(38112) & ex.ToString)
            End Try
            ' The wait circle is hidden outside the Try, so it is hidden even when commissioning
            ' throws and the exception is only logged.
            MainFormHelper.HideWaitCircle()
        End If
    End Sub

    ''' <summary>
    ''' Follows the rebuild-and-reselect pattern of FillLevelList with 16 entries, each a
    ''' string-table prefix followed by 0 to 15, so the index equals the scene number.
    ''' </summary>
    Private Sub FillSceneNumbers(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_ComboBox_T102Scene.Enter
        Dim curText As String
        Dim curInt As Integer
        Dim text As String
        Dim i As Integer
        curText = Ctrl_ComboBox_T102Scene.Text
        Ctrl_ComboBox_T102Scene.Items.Clear()
        With Ctrl_ComboBox_T102Scene
            For i = 0 To 15
                text = StringTable.GetString(98418) & i
                Ctrl_ComboBox_T102Scene.Items.Add(text)
                If text = curText Then
                    curInt = i
                End If
            Next
        End With
        Ctrl_ComboBox_T102Scene.SelectedIndex = curInt
    End Sub

    ''' <summary>
    ''' The address box must be non-empty and must not contain the StringTable marker, or nothing is
    ''' sent. The handlers down to SetAddressLevelOff share this guard and differ only in the
    ''' command and value sent.
    ''' </summary>
    Private Sub SendUpToAddress(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_Button_T102Up.Click
        Dim addressText As String
        Dim address As Byte
        addressText = Ctrl_ComboBox_T102Addr.Text
        If addressText <> "" And addressText.Contains(StringTable.GetString(36306)) = False Then
            ' The address is taken from the box text by ParseCodeByte with kind 102, not from
            ' CommandSet.SelectedAddress, so these buttons can reach an address other than the
            ' selected tree node.
            address = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
            CommandSet.Up(address)
        End If
    End Sub

    Private Sub SendDownToAddress(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_Button_T102Down.Click
        Dim addressText As String
        Dim address As Byte
        addressText = Ctrl_ComboBox_T102Addr.Text
        If addressText <> "" And addressText.Contains(StringTable.GetString(36306)) = False Then
            address = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
            ' Uses the same guard and parsing as SendUpToAddress, and differs only in sending
            ' Down.
            CommandSet.Down(address)
        End If
    End Sub

    Private Sub SendStepUpToAddress(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_Button_T102StepUp.Click
        Dim addressText As String
        Dim address As Byte
        addressText = Ctrl_ComboBox_T102Addr.Text
        If addressText <> "" And addressText.Contains(StringTable.GetString(36306)) = False Then
            address = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
            ' Sends StepUp to the parsed address, and nothing on the form is updated afterwards.
            CommandSet.StepUp(address)
        End If
    End Sub

    Private Sub SendStepDownToAddress(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_Button_T102StepDown.Click
        Dim addressText As String
        Dim address As Byte
        addressText = Ctrl_ComboBox_T102Addr.Text
        If addressText <> "" And addressText.Contains(StringTable.GetString(36306)) = False Then
            address = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
            CommandSet.StepDown(address)
        End If
    End Sub

    Private Sub SendOnAndStepUpToAddress(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_Button_T102OnAndStepUp.Click
        Dim addressText As String
        Dim address As Byte
        addressText = Ctrl_ComboBox_T102Addr.Text
        If addressText <> "" And addressText.Contains(StringTable.GetString(36306)) = False Then
            address = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
            ' Sends OnAndStepUp to the parsed address; no reply is read.
            CommandSet.OnAndStepUp(address)
        End If
    End Sub

    Private Sub SendStepDownAndOffToAddress(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_Button_T102StepDownAndOff.Click
        Dim addressText As String
        Dim address As Byte
        addressText = Ctrl_ComboBox_T102Addr.Text
        If addressText <> "" And addressText.Contains(StringTable.GetString(36306)) = False Then
            address = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
            ' Sends StepDownAndOff to the parsed address. Like the other address-box handlers, it
            ' changes no label or track bar.
            CommandSet.StepDownAndOff(address)
        End If
    End Sub

    ''' <summary>
    ''' Sends 254 through DirectArcPower, the same value the T207 maximum button sends.
    ''' </summary>
    Private Sub SetAddressLevelMax(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_Button_T102Max.Click
        Dim addressText As String
        Dim address As Byte
        addressText = Ctrl_ComboBox_T102Addr.Text
        If addressText <> "" And addressText.Contains(StringTable.GetString(36306)) = False Then
            address = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
            CommandSet.DirectArcPower(address, 254)
        End If
    End Sub

    ''' <summary>
    ''' Sends level 1, the same value as the T207 minimum button, but unlike that button it shows
    ''' nothing afterwards.
    ''' </summary>
    Private Sub SetAddressLevelMin(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_Button_T102Min.Click
        Dim addressText As String
        Dim address As Byte
        addressText = Ctrl_ComboBox_T102Addr.Text
        If addressText <> "" And addressText.Contains(StringTable.GetString(36306)) = False Then
            address = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
            CommandSet.DirectArcPower(address, 1)
        End If
    End Sub

    ''' <summary>
    ''' Sends level 0 to the parsed address, and with an empty or marked box text nothing is sent.
    ''' </summary>
    Private Sub SetAddressLevelOff(ByVal sender As Object, ByVal e As EventArgs) Handles _
        Ctrl_Button_T102Off.Click
        Dim addressText As String

        Dim address As Byte
        addressText = Ctrl_ComboBox_T102Addr.Text
        If addressText <> "" And addressText.Contains(StringTable.GetString(36306)) = False Then
            address = MainFormHelper.ParseCodeByte(102, Ctrl_ComboBox_T102Addr.Text)
            CommandSet.DirectArcPower(address, 0)
        End If
    End Sub

End Class
End Namespace
