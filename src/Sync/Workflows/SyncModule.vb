' Rebuilds the device tree by polling the bus, and routes tree selections and saves to the right
' handler. RunFullSync shows the wait circle and clears the tree. It then makes two passes over 64
' lamp slots, which fill CommandSet.ChannelStates and add group child nodes, and two passes over
' 64 input slots, which fill CommandSet.InputDeviceTable. The cancel button's red ForeColor is the
' stop signal for each slot loop. SelectDeviceNode splits a node name built by RunFullSync (a
' two-character prefix plus a number) and, in mode 1, stores CurrentSlot, SelectedAddress and
' SelectedNodeKind in CommandSet. SaveCurrentDevice then picks its handler from that stored
' SelectedNodeKind.
Imports Device
Imports Device.Protocol
Imports App.Panels
Imports App.DeviceTree
Imports App.Localization
Imports Dali
Imports DaliCommissioning

Namespace Sync.Workflows
    ''' <summary>
    ''' The module holds no fields; all state it reads and writes lives in CommandSet and on
    ''' MainForm.
    ''' </summary>
    Module SyncModule
        '*********************************************************************************************************************************************************

        Public Sub RunFullSync() '讀回所有面板內容
            ' Any exception lands in the Catch, which hides the wait circle and swallows the
            ' error, so the tree keeps only the nodes added before the failure.
            Try
                ' Any tab other than the Controller tab is replaced by the Home tab before the
                ' scan starts.
                If My.Forms.MainForm.TabControlForm.SelectedTab.Equals(My.Forms.MainForm.App_TabPage_Controller) = False Then
                    MainFormHelper.SelectTab(My.Forms.MainForm.App_TabPage_Home)
                End If

                MainFormHelper.ShowWaitCircle(True, "")
                DeviceIO.AppendDebugLog(StringTable.GetString(38206))

                ' Old nodes are removed first, so the tree shows only what this scan finds.
                DeviceTreeHelper.ClearDeviceNodes()

                '讀回故障指示器
                Dim lampCount As Integer = 0
                ' All counters are Byte: the largest values are slot 63, bit 31 and bus address 2
                ' * 63 + 1 = 127, which all fit.
                Dim slot, pass, lastPass, readSlot, busAddress, typeIndex, bit As Byte, highestType, groupBits As Integer

                DaliOperations.ResetDeviceMap(&HFF)
                DaliOperations.ResetSnapshots(&HFF)

                ' With lastPass = 1, the pass loop runs twice (0 and 1).
                lastPass = &H1
                ' The first pass reads all 64 slots. The second pass re-reads only slots whose
                ' ShortAddress is still negative after the first pass.
                For pass = 0 To lastPass
                    For slot = 0 To 63
                        ' Exit For leaves only the slot loop; while the colour stays red, the next
                        ' pass exits on its first slot as well.
                        If My.Forms.MainForm.WaitCircle_Button_Cancel.ForeColor = Color.Red Then Exit For
                        If pass > 0 Then
                            If CommandSet.ChannelStates(slot).ShortAddress < 0 Then readSlot = 1 Else readSlot = 0
                        Else
                            readSlot = 1
                        End If

                        If readSlot > 0 Then
                            ' The wait text shows how many lamps have been found so far.
                            MainFormHelper.SetWaitInfo(UiTextLocalizer.TranslateText(StringTable.GetString(38250)) + StringTable.GetString(38300) + CStr(lampCount))

                            ' DoEvents lets the form repaint and lets a click on the cancel button
                            ' change its colour before the query.
                            Application.DoEvents()

                            ' Lamps fill the bar from 0 to 30, 15 per pass. For example, slot = 32 on
                            ' the first pass gives 32 * 15 / 63 = 7.6, which is stored as 8.
                            My.Forms.MainForm.WaitCircle_ProgressBar.Value = ((slot) * 15 / 63) + (pass * 15)

                            ' These reset values are set before the query, so a slot that gives no
                            ' reply keeps a negative ShortAddress and is retried on the second pass.
                            CommandSet.ChannelStates(slot).ShortAddress = -1 : CommandSet.ChannelStates(slot).Caption = "" : CommandSet.ChannelStates(slot).StatusText = StringTable.GetString(38310)

                            ' Slot numbers map to odd bus addresses: slot 0 gives 1, slot 5 gives
                            ' 11 and slot 63 gives 127.
                            busAddress = ((2 * slot) + 1)
                            CommandSet.QueryDeviceType(busAddress)
                            ' Only 0 to 8 or &HFF count as a reply; any other result skips the
                            ' slot, leaving ShortAddress at -1 for the second pass.
                            If (CommandSet.LastResult >= 0 And CommandSet.LastResult < &H9) Or CommandSet.LastResult = &HFF Then '如果沒有錯誤
                                ' All nine entries are cleared first, because the single-type
                                ' branch fills only entry 0 and must not keep types from an
                                ' earlier scan.
                                For typeIndex = 0 To 8
                                    CommandSet.ChannelStates(slot).DeviceTypes(typeIndex) = -1
                                Next

                                If CommandSet.LastResult = &HFF Then '使用自動 

                                    ' Starting at -1 means that if no query returns a value below
                                    ' 9, DeviceType ends as -1.
                                    highestType = -1

                                    ' Each of the nine queries fills one DeviceTypes entry. &HFE
                                    ' stops the loop early, and highestType keeps the largest
                                    ' result below 9.
                                    For typeIndex = 0 To 8
                                        CommandSet.QueryNextDeviceType(busAddress)
                                        If CommandSet.LastResult = &HFE Then '停止使用感應器 (因為執行過程中，被改變))
                                            Exit For
                                        ElseIf highestType < CommandSet.LastResult And CommandSet.LastResult < &H9 Then
                                            highestType = CommandSet.LastResult
                                        End If
                                        ' A value of 9 or more is still stored in DeviceTypes but
                                        ' never becomes highestType. For example, results 1, 6,
                                        ' &HFE store 1 and 6, leave entries 2 to 8 at -1, and give
                                        ' highestType 6.
                                        CommandSet.ChannelStates(slot).DeviceTypes(typeIndex) = CommandSet.LastResult
                                    Next

                                    If highestType >= 0 And highestType < &H9 Then
                                        CommandSet.ChannelStates(slot).DeviceType = highestType
                                        ' The status text shows the type plus one, so type 6 is
                                        ' shown as 7.
                                        CommandSet.ChannelStates(slot).StatusText = StringTable.GetString(38330) + CStr(highestType + 1) + StringTable.GetString(38340)
                                    Else
                                        CommandSet.ChannelStates(slot).DeviceType = -1
                                    End If
                                Else '使用單一
                                    ' In this branch LastResult is between 0 and 8, so it serves
                                    ' both as DeviceType and as the only DeviceTypes entry.
                                    CommandSet.ChannelStates(slot).DeviceType = CommandSet.LastResult
                                    CommandSet.ChannelStates(slot).DeviceTypes(0) = CommandSet.LastResult

                                    If CommandSet.LastResult < &H9 Then CommandSet.ChannelStates(slot).StatusText = StringTable.GetString(38330) + CStr(CommandSet.LastResult + 1) + StringTable.GetString(38340)
                                End If

                                ' The node is created and counted only when ReadDeviceDetails
                                ' returns zero or more.
                                If DaliOperations.ReadDeviceDetails(busAddress, slot, 0) >= 0 Then
                                    ' Devices whose TypeName contains this text are labelled with
                                    ' their group name, and the others with their Caption.
                                    If CommandSet.ChannelStates(slot).TypeName.Contains(StringTable.GetString(38330)) Then
                                        ' The node key is the 38352 prefix followed by the slot
                                        ' number; SelectDeviceNode reads the slot back from it.
                                        DeviceTreeHelper.CreateNode(StringTable.GetString(37602), StringTable.GetString(38352) & CStr(slot), DaliOperations.GetGroupName(CommandSet.ChannelStates(slot).DeviceType), CommandSet.ChannelStates(slot).StatusText)
                                    Else
                                        DeviceTreeHelper.CreateNode(StringTable.GetString(37602), StringTable.GetString(38352) & CStr(slot), CommandSet.ChannelStates(slot).Caption, CommandSet.ChannelStates(slot).StatusText)
                                    End If

                                    ' lampCount only feeds the wait text.
                                    lampCount += 1

                                    '***********************
                                    'Indicate
                                    '***********************
                                    CommandSet.QueryGroups0To7(busAddress)
                                    ' Zero or negative results add no group nodes. Bits 0 to 7
                                    ' here become group numbers 0 to 7 under the 38360 prefix.
                                    groupBits = CommandSet.LastResult
                                    If groupBits > 0 Then
                                        For bit = 0 To 7
                                            ' Dividing the masked value by 2^bit gives 1
                                            ' only when that bit is set. For example, groupBits 5
                                            ' adds nodes for bits 0 and 2.
                                            If ((groupBits And (CLng(2 ^ bit))) / (2 ^ bit)) = 1 Then
                                                ' A group shared by several lamps is passed once for
                                                ' each lamp, each time with that lamp's node key as
                                                ' the first argument.
                                                DeviceTreeHelper.EnsureNodeAdded(StringTable.GetString(38352) & CStr(slot), StringTable.GetString(38360) & CStr(bit), CommandSet.ChannelStates(slot).Caption)
                                            End If
                                            Application.DoEvents()
                                        Next
                                    End If
                                    '***********************
                                    'Error
                                    '***********************
                                    CommandSet.QueryGroups8To15(busAddress)
                                    ' This byte covers groups 8 to 15, so the bit is shifted by 8
                                    ' in the node name; for example, a result of 3 adds groups 8
                                    ' and 9.
                                    groupBits = CommandSet.LastResult
                                    If groupBits > 0 Then
                                        For bit = 0 To 7
                                            If ((groupBits And (CLng(2 ^ bit))) / (2 ^ bit)) = 1 Then
                                                DeviceTreeHelper.EnsureNodeAdded(StringTable.GetString(38352) & CStr(slot), StringTable.GetString(38360) & CStr(bit + 8), CommandSet.ChannelStates(slot).Caption)
                                            End If
                                            Application.DoEvents()
                                        Next
                                    End If
                                End If
                            End If
                        End If
                        Application.DoEvents()
                    Next
                Next

                ' Resetting the colour here means a cancel during the lamp passes stops only those
                ' passes; the input passes still run and can be cancelled again.
                My.Forms.MainForm.WaitCircle_Button_Cancel.ForeColor = Color.Black

                ' The input-side tables are reset with the same &HFF argument before their own two
                ' passes, just as the lamp tables were.
                CommissioningModule.ClearDeviceIndexes(&HFF)
                CommissioningModule.InvalidateCache(&HFF)
                Dim inputCount As Integer = 0

                lastPass = &H1
                For pass = 0 To lastPass
                    For slot = 0 To 63
                        If My.Forms.MainForm.WaitCircle_Button_Cancel.ForeColor = Color.Red Then Exit For
                        If pass > 0 Then
                            If CommandSet.InputDeviceTable(slot).ShortAddress < 0 Then readSlot = 1 Else readSlot = 0
                        Else
                            readSlot = 1
                        End If

                        If readSlot > 0 Then
                            MainFormHelper.SetWaitInfo(UiTextLocalizer.TranslateText(StringTable.GetString(38368)) + StringTable.GetString(38300) + CStr(inputCount))

                            ' Input passes fill the bar from 55 to 85: slot 63 on the second pass
                            ' gives 15 + 15 + 55 = 85.
                            My.Forms.MainForm.WaitCircle_ProgressBar.Value = ((slot) * 15 / 63) + (pass * 15) + 55

                            ' As with lamps, these values are set before the query, so a silent
                            ' slot is retried on the second pass.
                            CommandSet.InputDeviceTable(slot).ShortAddress = -1 : CommandSet.InputDeviceTable(slot).ProductName = "" : CommandSet.InputDeviceTable(slot).ProductFileName = StringTable.GetString(38422)
                            busAddress = ((2 * slot) + 1)
                            CommandSet.DeviceQueryStatus(busAddress)
                            ' A negative status means no reply, and the descriptor read is then
                            ' skipped.
                            CommandSet.InputDeviceTable(slot).StatusBits = CommandSet.LastResult
                            If CommandSet.InputDeviceTable(slot).StatusBits >= 0 Then
                                If CommissioningModule.ReadDeviceDescriptor(busAddress, slot, 0) >= 0 Then
                                    ' Input nodes use the 38442 prefix, the product name as
                                    ' caption and the product file name as status.
                                    DeviceTreeHelper.CreateNode(StringTable.GetString(37602), StringTable.GetString(38442) & CStr(slot), CommandSet.InputDeviceTable(slot).ProductName, CommandSet.InputDeviceTable(slot).ProductFileName)
                                    inputCount += 1
                                    If CommandSet.InputDeviceTable(slot).GroupMask > 0 Then
                                        ' Each set bit of GroupMask adds a node under the 38450
                                        ' prefix; for example, a mask of 6 adds groups 1 and 2.
                                        For bit = 0 To 31
                                            ' GroupMask is tested over 32 bits, unlike the 8-bit
                                            ' indicator and error masks.
                                            If ((CommandSet.InputDeviceTable(slot).GroupMask And (CLng(2 ^ bit))) / (2 ^ bit)) = 1 Then
                                                DeviceTreeHelper.EnsureNodeAdded(StringTable.GetString(38442) & CStr(slot), StringTable.GetString(38450) & CStr(bit), CommandSet.InputDeviceTable(slot).ProductName)
                                            End If
                                            Application.DoEvents()
                                        Next
                                    End If
                                End If
                                Application.DoEvents()
                            End If
                        End If
                    Next
                Next

                ' Reached only when neither pass set threw; a failure goes to the Catch without
                ' writing this log line.
                DeviceIO.AppendDebugLog(StringTable.GetString(38458))

                MainFormHelper.HideWaitCircle()
            Catch ex As Exception
                MainFormHelper.HideWaitCircle()
            End Try
        End Sub

        ''' <summary>
        ''' In mode 1 the node becomes the new selection. In mode 0 the work continues only if the
        ''' node's number matches CurrentSlot. With any other mode, no check is made and nothing is
        ''' stored.
        ''' </summary>
        Public Sub SelectDeviceNode(ByVal nodeName As String, ByVal mode As Byte) '驅動面板物件啷STR
            ' Nothing happens while the tab control is disabled.
            If My.Forms.MainForm.TabControlForm.Enabled = True Then
                Application.DoEvents()
                ' The first two characters choose the device kind. Mid(nodeName, 3, 3) reads up to
                ' three digits of slot number, and Val gives 0 when no digits follow.
                If Left(nodeName, 2) = StringTable.GetString(38504) Then
                    If mode = 1 Then                                                                        '本機選動
                        ' Storing 255 for both values, with kind 101, marks the controller itself.
                        ' SaveCurrentDevice handles only 102 and 103, so it does nothing after
                        ' this selection.
                        CommandSet.CurrentSlot = 255
                        CommandSet.SelectedAddress = 255
                        CommandSet.SelectedNodeKind = 101
                        DeviceIO.AppendDebugLog(StringTable.GetString(38512) & CommandSet.CurrentSlot & StringTable.GetString(38550) & CommandSet.SelectedAddress)
                    End If

                    ' When the checkbox is ticked, selecting the controller does nothing more;
                    ' otherwise its information is read.
                    If My.Forms.MainForm.App_CheckBox_TitleLocalize.Checked = True Then

                    Else
                        CommissioningModule.ReadControllerInfo()
                    End If
                ElseIf Left(nodeName, 2) = StringTable.GetString(38352) Then                                                          '單一裝置
                    If mode = 0 Then '接收來自裝置的數值
                        ' Values coming from a device are ignored unless they belong to the slot
                        ' that is currently selected.
                        If CommandSet.CurrentSlot = Val(Mid(nodeName, 3, 3)) Then Else Exit Sub
                    ElseIf mode = 1 Then
                        CommandSet.CurrentSlot = Val(Mid(nodeName, 3, 3))
                        ' Lamp nodes map back to the same odd address used in the scan: node
                        ' suffix 12 gives slot 12 and address 25.
                        CommandSet.SelectedAddress = CommandSet.CurrentSlot * 2 + 1
                        ' SelectedNodeKind records which handler SaveCurrentDevice should use for later bytes: 102
                        ' for lamp views and 103 for input devices.
                        CommandSet.SelectedNodeKind = 102
                        DeviceIO.AppendDebugLog(StringTable.GetString(38512) & CommandSet.CurrentSlot & StringTable.GetString(38550) & CommandSet.SelectedAddress)
                    End If

                    ' When ticked, the node is acted on directly: RecallMinLevel goes to &HFF,
                    ' then RecallMaxLevel to the selected address. Otherwise the device view is
                    ' refreshed.
                    If My.Forms.MainForm.App_CheckBox_TitleLocalize.Checked = True Then
                        CommandSet.RecallMinLevel(&HFF)
                        CommandSet.RecallMaxLevel(CommandSet.SelectedAddress)
                    Else
                        DaliOperations.RefreshDeviceView(CommandSet.SelectedAddress, &H0)
                    End If
                ElseIf Left(nodeName, 2) = StringTable.GetString(38360) Then                                                          '單一裝置
                    If mode = 0 Then '接收來自裝置的數值
                        If CommandSet.CurrentSlot = Val(Mid(nodeName, 3, 3)) Then Else Exit Sub
                    ElseIf mode = 1 Then
                        CommandSet.CurrentSlot = Val(Mid(nodeName, 3, 3))
                        ' For group nodes, CurrentSlot holds the group number, and the address
                        ' starts at 129: group 3 gives 135, and group 15 gives 159.
                        CommandSet.SelectedAddress = CommandSet.CurrentSlot * 2 + 129
                        CommandSet.SelectedNodeKind = 102
                        DeviceIO.AppendDebugLog(StringTable.GetString(38512) & CommandSet.CurrentSlot & StringTable.GetString(38550) & CStr(CommandSet.SelectedAddress))
                    End If

                    If My.Forms.MainForm.App_CheckBox_TitleLocalize.Checked = True Then
                        CommandSet.RecallMinLevel(&HFF)
                        CommandSet.RecallMaxLevel(CommandSet.SelectedAddress)
                    Else
                        ' Group nodes open the Group102 tab instead of refreshing a single-device
                        ' view.
                        MainFormHelper.SelectTab(My.Forms.MainForm.App_TabPage_Group102)
                    End If
                ElseIf Left(nodeName, 2) = StringTable.GetString(38442) Then                                                          '單一裝置
                    If mode = 0 Then '接收來自裝置的數值
                        If CommandSet.CurrentSlot = Val(Mid(nodeName, 3, 3)) Then Else Exit Sub
                    ElseIf mode = 1 Then
                        CommandSet.CurrentSlot = Val(Mid(nodeName, 3, 3))
                        ' Input devices use the same odd address as the scan, so slot 7 gives 15.
                        CommandSet.SelectedAddress = CommandSet.CurrentSlot * 2 + 1
                        CommandSet.SelectedNodeKind = 103
                        DeviceIO.AppendDebugLog(StringTable.GetString(38512) & CommandSet.CurrentSlot & StringTable.GetString(38550) & CommandSet.SelectedAddress)
                    End If

                    ' When ticked, the input device is told to identify itself; otherwise its
                    ' stored details are shown.
                    If My.Forms.MainForm.App_CheckBox_TitleLocalize.Checked = True Then
                        CommandSet.DeviceIdentify(CommandSet.SelectedAddress)
                        DeviceIO.SendCommand(6, 1, 1)
                    Else
                        CommissioningModule.ShowSelectedDeviceDetails(CommandSet.SelectedAddress, &H0)
                    End If
                ElseIf Left(nodeName, 2) = StringTable.GetString(38450) Then                                                          '單一裝置
                    If mode = 0 Then '接收來自裝置的數值
                        If CommandSet.CurrentSlot = Val(Mid(nodeName, 3, 3)) Then Else Exit Sub
                    ElseIf mode = 1 Then
                        CommandSet.CurrentSlot = Val(Mid(nodeName, 3, 3))
                        ' Input groups can reach 31, giving 31 * 2 + 129 = 191.
                        CommandSet.SelectedAddress = CommandSet.CurrentSlot * 2 + 129
                        CommandSet.SelectedNodeKind = 103
                        DeviceIO.AppendDebugLog(StringTable.GetString(38512) & CommandSet.CurrentSlot & StringTable.GetString(38550) & CommandSet.SelectedAddress)
                    End If

                    If My.Forms.MainForm.App_CheckBox_TitleLocalize.Checked = True Then
                        CommandSet.DeviceIdentify(CommandSet.SelectedAddress)
                        DeviceIO.SendCommand(6, 1, 1)
                    Else
                        ' Input group nodes open the Group103 tab.
                        MainFormHelper.SelectTab(My.Forms.MainForm.App_TabPage_Group103)
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' The address comes from the caller, not from SelectedAddress; only kinds 102 and 103 lead
        ''' to a save, and any other kind, including 101, does nothing.
        ''' </summary>
        Public Sub SaveCurrentDevice(ByVal busAddress As Byte) '驅動單一面板
            If CommandSet.SelectedNodeKind = 102 Then
                DaliOperations.SaveCurrentTab(busAddress)
            ElseIf CommandSet.SelectedNodeKind = 103 Then
                CommissioningModule.SaveSelectedDeviceSettings(busAddress)
            End If
        End Sub
    End Module
End Namespace
