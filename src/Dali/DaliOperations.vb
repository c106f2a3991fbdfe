' Commissions devices on the bus by a bit-by-bit search over their 24-bit random identities. It
' then reads, caches and shows each slot's settings and memory blocks on the main form, and writes
' edited settings back. Each Read method stores bus answers, taken from CommandSet.LastResult or
' from the query's return value, in per-slot tables under CommandSet. The matching Show method
' turns those tables into control texts, so a Read must run before its Show. RefreshDeviceView
' sets the order: ReadDeviceDetails fixes the identity and type first, ReadDeviceInfo fetches
' block lengths, and DeviceType picks the level or dimming loader. NeedsRefresh and CommitSnapshot
' form a cache keyed on RandomAddress, so most queries are skipped while the committed identity
' still matches, unless forceRead or ResetSnapshots forces them.
Imports TextResources
Imports App.Formatting
Imports App.Localization
Imports App.Panels
Imports Device
Imports Device.Protocol
Imports Imaging

Namespace Dali
	Partial Module DaliOperations
		''' <summary>
		''' Returns how many devices got a short address in this run, at most 64. It returns 0 when
		''' subfunction is neither 0 nor 255, or when no device was confirmed. A device is counted
		''' only after its verify query answers 255, so the result never includes a device whose
		''' programming was not confirmed.
		''' </summary>
		Public Function CommissionDevices(ByVal subfunction As Byte) As Byte
			Dim addressByte As Byte
			' The start and end log entries share the GetString(38594) prefix and carry
			' subfunction, so the log shows each run as a pair. A run that returns 0 early writes
			' only the start entry.
			DeviceIO.AppendDebugLog(StringTable.GetString(38594) & subfunction & StringTable.GetString(38634))
			Dim addressedCount As Byte = 0
			' Quiescent mode and Terminate are sent before subfunction is checked, so a rejected
			' subfunction has already sent them. Quiescent mode is stopped only when at least one
			' device was addressed.
			CommandSet.DeviceStartQuiescentMode(255)
			CommandSet.Terminate()
			Dim pass As Byte
			Dim searchActive As Boolean
			Dim index As Byte
			' Subfunction 0 sends the commands with 255 and the 16 offset commands first, then
			' marks every slot free with ShortAddress = -1. Subfunction 255 leaves the slots as they are and
			' only starts the search with 255.
			If subfunction = 0 Then
				CommandSet.RecallMaxLevel(255)
				CommandSet.SetDtr0(255)
				CommandSet.SetShortAddress(255)
				For index = 0 To 15
					CommandSet.RemoveFromGroup(255, index)
					' DoEvents between the 16 removals keeps the form responsive while the bus
					' commands run.
					Application.DoEvents()
				Next
				' Subfunction 0 passes 0 to Initialise, while subfunction 255 and every later pass
				' pass 255.
				CommandSet.Initialise(0)
				CommandSet.Randomise()
				For index = 0 To 63
					CommandSet.ChannelStates(index).ShortAddress = -1
				Next
			ElseIf subfunction = 255 Then
				CommandSet.Initialise(255)
				CommandSet.Randomise()
			Else
				' Any other subfunction returns here with nothing addressed. Terminate and
				' quiescent mode have already been sent, and quiescent mode is not stopped.
				Return 0
			End If
			' pass counts the three search rounds, 0 to 2. Each round searches until no further
			' device answers, so a later round can find devices that an earlier one did not.
			pass = 0
			Dim searchHigh As Byte
			Dim searchMiddle As Byte
			Dim searchLow As Byte
			Dim middleTrial As Byte
			Dim lowTrial As Byte
			Dim topBit As Byte
			Dim highTrial As Byte
			Do
				' The 200 ms pauses come before and after the restart, so the devices get that
				' time before the first search value is sent.
				DeviceIO.WaitMilliseconds(200)
				' Passes after the first repeat the 165 and 167 pair, because each pass ends with
				' Terminate.
				If pass > 0 Then
					'Restart the search
					CommandSet.Initialise(255)
					CommandSet.Randomise()
				End If
				DeviceIO.WaitMilliseconds(200)
				searchActive = True
				' Each iteration finds and addresses one device. The loop ends when 64 devices are
				' counted, when the final compare after the bit search gets no 255 answer, or when
				' subfunction 255 finds every slot taken. Once 64 are counted, later passes still
				' restart and terminate but search no more.
				Do While addressedCount < 64
					' Each search starts again from 0:0:0 with topBit 128, so no bit kept for the
					' previous device carries over.
					searchHigh = 0
					searchMiddle = 0
					searchLow = 0
					highTrial = 0
					middleTrial = 0
					lowTrial = 0
					topBit = 128
					' All three search bytes go out as 0 before the bit steps, so the devices
					' compare against a known value even for the bytes not yet reached.
					DeviceIO.SendCommand(1, 177, searchHigh)
					DeviceIO.SendCommand(1, 179, searchMiddle)
					DeviceIO.SendCommand(1, 181, searchLow)
					' reply starts at 1, not negative, so step 0 takes the branch that keeps no
					' earlier bit and only sends the first trial value 128.
					Dim reply As Integer = 1
					' The 25 steps walk the value searchHigh:searchMiddle:searchLow from its top bit down.
					' Steps 0-7 try the bits of searchHigh (sent with 177), steps 8-15 those of searchMiddle
					' (179) and steps 16-23 those of searchLow (181). Step 24 only settles the last
					' bit. The exponents searchStep - 8 and searchStep - 16 restart at bit 7 for each
					' byte.
					For searchStep As Byte = 0 To 24
						If searchActive = False Then
							Exit Do
						End If
						' The wait text shows how many devices are addressed so far. That count
						' rises only after a verified programming step.
						MainFormHelper.SetWaitInfo(UiTextLocalizer.TranslateText(StringTable.GetString(38654)) & StringTable.GetString(38300) & addressedCount)
						' Three passes of 24 steps make 72 steps in all, so the bar reaches 100 at
						' step 24 of the third pass. Example: pass 1, step 12 gives (24 + 12) *
						' 100 / 72 = 50.
						My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt((pass * 24 + searchStep) * 100 / 72)
						If searchStep = 24 Then
							'if reply is positive, I have found a device to handle
							'else reply is negative and I have stop the send
							If reply < 0 Then
								' The kept bits form the highest value that got no answer, so one
								' is added to reach the next value up before the final check. A
								' Byte cannot hold 255 + 1 without an overflow, so in that case
								' searchLow is left as it stood after step 23.
								If lowTrial <> 255 Then
									searchLow = lowTrial + 1
								End If
								DeviceIO.SendCommand(1, 181, searchLow)
							Else
								' Here the last trial bit was dropped, so searchLow has bit 0 clear
								' and is at most 254, and adding one cannot overflow. Example:
								' kept bits 1010 1110 (174) give 175.
								searchLow = searchLow + 1
								DeviceIO.SendCommand(1, 181, searchLow)
							End If
						ElseIf searchStep < 8 Then
							' Each bit test is judged one step later, because reply holds the answer
							' to the value sent in the previous step. A negative reply (no answer)
							' keeps that bit by copying highTrial into searchHigh first; any other reply
							' drops it. Example: step 0 sends 128; if that got no answer, step 1
							' sends 128 Or 64 = 192, otherwise 0 Or 64 = 64.
							If reply < 0 Then
								searchHigh = highTrial
								' topBit / 2 ^ searchStep picks the single trial bit: step 0 gives
								' 128, step 3 gives 16 and step 7 gives 1. The Or adds it to the
								' bits already kept, and the result goes out with 177 before the
								' 169 query.
								highTrial = searchHigh Or (topBit / (2 ^ searchStep))
								DeviceIO.SendCommand(1, 177, highTrial)
								reply = DeviceIO.SendCommand(3, 169, 0)
							Else
								highTrial = searchHigh Or (topBit / (2 ^ searchStep))
								DeviceIO.SendCommand(1, 177, highTrial)
								reply = DeviceIO.SendCommand(3, 169, 0)
							End If
						ElseIf searchStep = 8 Then
							' Step 8 first settles bit 0 of searchHigh from the step 7 answer. It then
							' sends 177 again with the settled byte, because the last value sent
							' with 177 still carried the trial bit.
							topBit = 128
							If reply < 0 Then
								searchHigh = highTrial
								' searchStep - 8 is 0 here, so the first middle trial is 128 added
								' to a searchMiddle that is still 0.
								middleTrial = searchMiddle Or (topBit / (2 ^ (searchStep - 8)))
								DeviceIO.SendCommand(1, 177, searchHigh)
								DeviceIO.SendCommand(1, 179, middleTrial)
								reply = DeviceIO.SendCommand(3, 169, 0)
							Else
								middleTrial = searchMiddle Or (topBit / (2 ^ (searchStep - 8)))
								DeviceIO.SendCommand(1, 177, searchHigh)
								DeviceIO.SendCommand(1, 179, middleTrial)
								reply = DeviceIO.SendCommand(3, 169, 0)
							End If
						ElseIf searchStep < 16 And searchStep > 8 Then
							If reply < 0 Then
								searchMiddle = middleTrial
								' Steps 9 to 15 follow the same keep-or-drop rule for
								' searchMiddle. For example, step 10 tries 128 / 2 ^ 2 = 32.
								middleTrial = searchMiddle Or (topBit / (2 ^ (searchStep - 8)))
								DeviceIO.SendCommand(1, 179, middleTrial)
								reply = DeviceIO.SendCommand(3, 169, 0)
							Else
								middleTrial = searchMiddle Or (topBit / (2 ^ (searchStep - 8)))
								DeviceIO.SendCommand(1, 179, middleTrial)
								reply = DeviceIO.SendCommand(3, 169, 0)
							End If
						ElseIf searchStep = 16 Then
							' Same hand-over as step 8: the settled searchMiddle goes out with 179
							' before the first trial bit of searchLow is sent with 181.
							topBit = 128
							If reply < 0 Then
								searchMiddle = middleTrial
								' As at step 8, the first trial for searchLow is 128 on an empty
								' byte.
								lowTrial = searchLow Or (topBit / (2 ^ (searchStep - 16)))
								DeviceIO.SendCommand(1, 179, searchMiddle)
								DeviceIO.SendCommand(1, 181, lowTrial)
								reply = DeviceIO.SendCommand(3, 169, 0)
							Else
								lowTrial = searchLow Or (topBit / (2 ^ (searchStep - 16)))
								DeviceIO.SendCommand(1, 179, searchMiddle)
								DeviceIO.SendCommand(1, 181, lowTrial)
								reply = DeviceIO.SendCommand(3, 169, 0)
							End If
						ElseIf searchStep < 24 And searchStep > 16 Then
							If reply < 0 Then
								searchLow = lowTrial
								' Steps 17 to 23 try bits 6 down to 0 of searchLow.
								lowTrial = searchLow Or (topBit / (2 ^ (searchStep - 16)))
								DeviceIO.SendCommand(1, 181, lowTrial)
								reply = DeviceIO.SendCommand(3, 169, 0)
							Else
								lowTrial = searchLow Or (topBit / (2 ^ (searchStep - 16)))
								DeviceIO.SendCommand(1, 181, lowTrial)
								' At step 23 this answer belongs to the bit 0 trial, and step 24
								' uses it to choose between its two final values.
								reply = DeviceIO.SendCommand(3, 169, 0)
							End If
						End If
					Next
					' This query is asked once more after all bits are settled. Only an answer of
					' exactly 255 is taken as a device to address; anything else ends this pass.
					reply = DeviceIO.SendCommand(3, 169, 0)
					If reply = 255 Then
						If subfunction = 0 Then
							' Subfunction 0 numbers devices in the order found, and the address
							' byte is the short address times 2 plus 1. For example, the fourth
							' device found (addressedCount 3) gets address byte 7. ChannelStates
							' is not updated on this path.
							addressByte = CByte(addressedCount * 2 + 1)
						ElseIf subfunction = 255 Then
							' Subfunction 255 keeps the slots already in use and takes the first
							' slot whose ShortAddress is negative. The test for 63 comes after the free
							' test, so a free slot 63 is still taken. The search stops only when
							' all 64 slots are in use.
							For slot As Byte = 0 To 63
								If CommandSet.ChannelStates(slot).ShortAddress < 0 Then
									' The slot is marked used before the verify step and stays
									' marked even if the verify answer is not 255. Example: with
									' slots 0 and 1 in use and slot 2 free, the device gets short
									' address 2 and address byte 5.
									CommandSet.ChannelStates(slot).ShortAddress = slot
									addressByte = CByte(slot * 2 + 1)
									Exit For
								End If
								If slot = 63 Then
									' Exit Do leaves the inner device loop, not the pass loop, so
									' Terminate and the next pass still follow.
									Exit Do
								End If
							Next
						Else
							Exit Do
						End If
						' 183 sends the new address byte and 185 queries with the same byte. The
						' count and the commands that follow run only when that answer is 255.
						DeviceIO.SendCommand(1, 183, addressByte)
						reply = DeviceIO.SendCommand(3, 185, addressByte)
						If reply = 255 Then
							'write terminate
							DeviceIO.SendCommand(1, 171, 0)
							' The count rises only here. It therefore sets both the next
							' subfunction 0 address and the 64 limit of the device loop.
							addressedCount = addressedCount + 1
							DeviceIO.AppendDebugLog(StringTable.GetString(38716) & addressByte & StringTable.GetString(38752))
							' The 6, 5, 6 sequence with 300 ms pauses goes to the new address
							' byte, so only the device just confirmed receives it.
							DeviceIO.SendCommand(1, addressByte, 6)
							DeviceIO.WaitMilliseconds(300)
							DeviceIO.SendCommand(1, addressByte, 5)
							DeviceIO.WaitMilliseconds(300)
							DeviceIO.SendCommand(1, addressByte, 6)
						End If
					Else
						Exit Do
					End If
				Loop
				' Each pass ends with Terminate whether it found devices or not. Once a valid
				' subfunction gets past the setup, the outer loop runs three passes.
				CommandSet.Terminate()
				pass = pass + 1
			Loop While pass < 3
			' If no pass confirmed a device, the method returns 0 after a further Terminate and
			' leaves quiescent mode as started.
			If addressedCount <= 0 Then
				CommandSet.Terminate()
				Return 0
			End If
			CommandSet.DeviceStopQuiescentMode(255)
			DeviceIO.AppendDebugLog(StringTable.GetString(38772) & addressedCount & StringTable.GetString(38788))
			DeviceIO.AppendDebugLog(StringTable.GetString(38594) & subfunction & StringTable.GetString(38840))
			Return addressedCount
		End Function

		''' <summary>
		''' With forceRead 1 and a status sub-tab showing, only that tab's block is read and
		''' shown. Otherwise the whole device view is reloaded.
		''' </summary>
		Public Sub RefreshDeviceView(ByVal busAddress As Byte, ByVal forceRead As Byte)
			Dim deviceType As Integer
			Dim tabHandled As Byte = 0
			' A forceRead of 1 takes the fast path only when the form shows the device page, its A
			' tab and one of the listed sub-tabs. Every other case falls through to the full
			' reload, which passes forceRead on.
			If forceRead = 1 Then
				If My.Forms.MainForm.TabControlForm.SelectedTab Is My.Forms.MainForm.App_TabPage_Addr102 Then
					If My.Forms.MainForm.TabControlT102.SelectedTab Is My.Forms.MainForm.TabControlT102_A Then
						If My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_Status Then
							' On the Status sub-tab, status and the type 1 or type 7 extras are
							' read again on every refresh, with no NeedsRefresh check. All reads
							' here use CommandSet.SelectedAddress as the bus address and
							' CurrentSlot as the table index.
							ReadDeviceStatus(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
							ShowStatusFlags(CommandSet.CurrentSlot)
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_B250 Then
							' The block tabs read their whole memory block again on each refresh.
							' The Read method fetches the block length first, and the Show method
							' formats what was stored.
							ReadPowerSupplyBlock(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
							ShowPowerSupplyBlock(CommandSet.CurrentSlot)
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_B251 Then
							ReadLuminaireBlock(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
							ShowLuminaireBlock(CommandSet.CurrentSlot)
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_B252 Then
							ReadMeasurementBlock(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
							ShowMeasurementBlock(CommandSet.CurrentSlot)
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_B253 Then
							ReadOperatingBlock(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
							ShowOperatingBlock(CommandSet.CurrentSlot)
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_EM Then
							' For the emergency tab this call only queries the stored timer
							' values; ReadEmergencySettings sends no writes.
							ReadEmergencySettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
							ShowEmergencySettings(CommandSet.CurrentSlot)
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_Relais Then
							ReadSwitchStatus(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
							ShowSwitchStatus(CommandSet.CurrentSlot)
							tabHandled = 1
						End If
					End If
				End If
			End If
			' tabHandled is still 0 when forceRead is not 1 or no status sub-tab is selected, and
			' then everything is read again.
			If tabHandled = 0 Then
				' The wait circle stays up through all the reads below and is hidden only after
				' CommitSnapshot.
				MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))
				' ReadDeviceDetails must run first. It sets RandomAddress, which every later
				' NeedsRefresh call compares, and DeviceType, which decides the tabs and the
				' loader below.
				ReadDeviceDetails(CommandSet.SelectedAddress, CommandSet.CurrentSlot, forceRead)
				ShowDeviceType(CommandSet.CurrentSlot)
				' ReadDeviceInfo stores the block lengths that ShowDeviceVersion compares to
				' decide which block tabs exist.
				ReadDeviceInfo(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
				ShowDeviceVersion(CommandSet.CurrentSlot)
				' The image source follows the same order as the StatusText and NameFour texts in
				' ReadDeviceDetails. It uses TypeName when TypeName holds the GetString(38330) text, then Caption cut
				' before GetString(36644), then Caption whole.
				If CommandSet.ChannelStates(CommandSet.CurrentSlot).TypeName.Contains(StringTable.GetString(38330)) Then
					ImageLoader.ShowScaledImage(My.Forms.MainForm.PictureBoxT102, CommandSet.ChannelStates(CommandSet.CurrentSlot).TypeName)
				ElseIf CommandSet.ChannelStates(CommandSet.CurrentSlot).Caption.Contains(StringTable.GetString(36644)) Then
					ImageLoader.ShowScaledImage(My.Forms.MainForm.PictureBoxT102, MainFormHelper.TextBeforeMarker(CommandSet.ChannelStates(CommandSet.CurrentSlot).Caption, StringTable.GetString(36644)))
				Else
					ImageLoader.ShowScaledImage(My.Forms.MainForm.PictureBoxT102, CommandSet.ChannelStates(CommandSet.CurrentSlot).Caption)
				End If
				' deviceType is the device type that ReadDeviceDetails leaves at -1 or 0 to 8. It picks the
				' tabs below and which settings loader runs.
				deviceType = CommandSet.ChannelStates(CommandSet.CurrentSlot).DeviceType
				' Types 0 to 8 open the A tab; -1, a failed or unknown type, opens the NC tab
				' instead.
				If (deviceType >= 0 And deviceType < 9) Then
					My.Forms.MainForm.TabControlT102.SelectedTab = My.Forms.MainForm.TabControlT102_A
				Else
					My.Forms.MainForm.TabControlT102.SelectedTab = My.Forms.MainForm.TabControlT102_NC
				End If
				' Type 8 gets the T8 general page; every other type, -1 included, gets the T6
				' page.
				If deviceType = 8 Then
					My.Forms.MainForm.TabControlT102AGeneral.SelectedTab = My.Forms.MainForm.TabControlT102AGeneral_T8
				Else
					My.Forms.MainForm.TabControlT102AGeneral.SelectedTab = My.Forms.MainForm.TabControlT102AGeneral_T6
				End If
				' Types 1, 6, 7 and 8 each have their own status page, and every other value
				' shares Tx.
				If deviceType = 1 Then
					My.Forms.MainForm.TabControlT102AStatus.SelectedTab = My.Forms.MainForm.TabControlT102AStatus_T1
				ElseIf deviceType = 6 Then
					My.Forms.MainForm.TabControlT102AStatus.SelectedTab = My.Forms.MainForm.TabControlT102AStatus_T6
				ElseIf deviceType = 7 Then
					My.Forms.MainForm.TabControlT102AStatus.SelectedTab = My.Forms.MainForm.TabControlT102AStatus_T7
				ElseIf deviceType = 8 Then
					My.Forms.MainForm.TabControlT102AStatus.SelectedTab = My.Forms.MainForm.TabControlT102AStatus_T8
				Else
					My.Forms.MainForm.TabControlT102AStatus.SelectedTab = My.Forms.MainForm.TabControlT102AStatus_Tx
				End If
				' The EM tab exists only for type 1, matching ReadDeviceStatus, which reads
				' emergency values only for that type. The Contains check keeps the page from
				' being added twice on repeated refreshes.
				If deviceType = 1 Then
					If Not My.Forms.MainForm.TabControlT102A.TabPages.Contains(My.Forms.MainForm.TabControlT102A_EM) Then
						My.Forms.MainForm.TabControlT102A.TabPages.Add(My.Forms.MainForm.TabControlT102A_EM)
					End If
				Else
					My.Forms.MainForm.TabControlT102A.TabPages.Remove(My.Forms.MainForm.TabControlT102A_EM)
				End If
				' In the same way, the Relais tab exists only for type 7, whose switch status
				' ReadDeviceStatus reads.
				If deviceType = 7 Then
					If Not My.Forms.MainForm.TabControlT102A.TabPages.Contains(My.Forms.MainForm.TabControlT102A_Relais) Then
						My.Forms.MainForm.TabControlT102A.TabPages.Add(My.Forms.MainForm.TabControlT102A_Relais)
					End If
				Else
					My.Forms.MainForm.TabControlT102A.TabPages.Remove(My.Forms.MainForm.TabControlT102A_Relais)
				End If
				' The log/linear panel is shown only for type 6. That is the one type for which
				' ShowLightSettings reads and sets the curve buttons.
				If deviceType = 6 Then
					My.Forms.MainForm.T102_Panel_Log_Linear.Visible = True
				Else
					My.Forms.MainForm.T102_Panel_Log_Linear.Visible = False
				End If
				' Type 8 has its own dimming loader; every other known type, 0 included, uses the
				' level loader. A negative deviceType loads neither, so the level controls keep their
				' earlier contents.
				If deviceType = 8 Then
					LoadDimmingSettings(forceRead)
				ElseIf (deviceType >= 0) Then
					LoadLevelSettings(forceRead, CByte(deviceType))
				End If
				' The General page is selected after the pages were added or removed, so a full
				' reload always opens on it.
				My.Forms.MainForm.TabControlT102A.SelectedTab = My.Forms.MainForm.TabControlT102A_General
				MainFormHelper.SelectTab(My.Forms.MainForm.App_TabPage_Addr102)
				' CommitSnapshot must come after all the reads above. They call NeedsRefresh, and
				' once CommittedRandomAddress equals RandomAddress, later views skip the re-read until the identity changes or
				' ResetSnapshots clears CommittedRandomAddress.
				CommitSnapshot(CommandSet.CurrentSlot)
				MainFormHelper.HideWaitCircle()
			End If
		End Sub

		''' <summary>
		''' Reads status, identity, group flags, device type and two name texts for addr, and
		''' returns ShortAddress: addr when the status query answered, otherwise -1. forceRead forces only
		''' the group flag read; everything after that follows NeedsRefresh(addr, 0).
		''' </summary>
		Public Function ReadDeviceDetails(ByVal busAddress As Byte, ByVal addr As Byte, ByVal forceRead As Byte) As Integer
			' GearStatus keeps the raw answer, which is negative when nothing answered.
			' ShowStatusFlags later shows it bit by bit.
			CommandSet.QueryStatus(busAddress)
			CommandSet.ChannelStates(addr).GearStatus = CommandSet.LastResult
			If CommandSet.ChannelStates(addr).GearStatus < 0 Then
				' A -1 ShortAddress marks the slot free for CommissionDevices with subfunction 255
				' and is also what the method returns.
				CommandSet.ChannelStates(addr).ShortAddress = -1
			Else
				CommandSet.ChannelStates(addr).ShortAddress = addr
			End If
			Dim groupsLow, groupsHigh As Long
			Dim index As Byte
			Dim highestType As Integer
			' The identity is read before any NeedsRefresh call, because NeedsRefresh compares
			' this new RandomAddress with the committed CommittedRandomAddress.
			Dim idHigh As Integer = CommandSet.QueryRandomAddressH(busAddress)
			Dim idLow As Integer
			Dim idMid As Integer = CommandSet.QueryRandomAddressM(busAddress)
			idLow = CommandSet.QueryRandomAddressL(busAddress)
			' A byte that got no answer counts as 0 rather than spoiling the whole value. Example:
			' 18, no answer and 52 give 18 * 65536 + 0 + 52 = 1179700.
			If idHigh < 0 Then
				idHigh = 0
			End If
			If idMid < 0 Then
				idMid = 0
			End If
			If idLow < 0 Then
				idLow = 0
			End If
			' Three answers of 255 give &HFFFFFF, which makes NeedsRefresh ask for a new read
			' every time.
			CommandSet.ChannelStates(addr).RandomAddress = (idHigh << 16) + (idMid << 8) + idLow
			' When this check returns 0, GroupMask keeps the value from the last read for this
			' slot.
			If NeedsRefresh(addr, forceRead) <> 0 Then
				CommandSet.QueryGroups0To7(busAddress)
				groupsLow = CommandSet.LastResult
				CommandSet.QueryGroups8To15(busAddress)
				groupsHigh = CommandSet.LastResult
				' GroupMask holds 16 flags, one per button in ShowDeviceType, and is -1 if either byte is
				' missing. Example: high 1 and low 128 give 384, which sets flags 7 and 8.
				If groupsLow >= 0 And groupsHigh >= 0 Then
					CommandSet.ChannelStates(addr).GroupMask = CInt((groupsHigh << 8) + groupsLow)
				Else
					CommandSet.ChannelStates(addr).GroupMask = -1
				End If
			End If
			' This block runs only when the identity differs from the committed one, was cleared
			' by ResetSnapshots, or is &HFFFFFF. Otherwise DeviceType, SelectedDeviceType and all
			' the name texts keep what the slot already holds.
			If NeedsRefresh(addr, 0) <> 0 Then
				CommandSet.QueryDeviceType(busAddress)
				' Only 0 to 8 or 255 are accepted. Any other answer, negative included, makes
				' DeviceType -1 without touching DeviceTypes.
				If (CommandSet.LastResult >= 0 And CommandSet.LastResult < 9) Or (CommandSet.LastResult = 255) Then
					' DeviceTypes is cleared first, so entries past the end of the list read below stay -1.
					For index = 0 To 8
						CommandSet.ChannelStates(addr).DeviceTypes(index) = -1
					Next
					' 255 means a list follows. Its entries are read one at a time with
					' QueryNextDeviceType until 254 comes back or nine entries are read.
					If (CommandSet.LastResult = 255) Then
						highestType = -1
						For index = 0 To 8
							CommandSet.QueryNextDeviceType(busAddress)
							If CommandSet.LastResult = 254 Then
								Exit For
							End If
							' The highest entry below 9 becomes DeviceType and also overwrites DeviceTypes(0).
							' Example: a list of 1 and 6 gives DeviceType 6. Entries of 9 or more are kept
							' in DeviceTypes but never chosen.
							If (highestType < CommandSet.LastResult And CommandSet.LastResult < 9) Then highestType = CommandSet.LastResult
							CommandSet.ChannelStates(addr).DeviceTypes(index) = CommandSet.LastResult
						Next
						' A list with no entry below 9 leaves DeviceType at -1.
						If highestType >= 0 And highestType < 9 Then
							CommandSet.ChannelStates(addr).DeviceType = highestType
							CommandSet.ChannelStates(addr).DeviceTypes(0) = highestType
							CommandSet.ChannelStates(addr).StatusText = StringTable.GetString(38330) & CStr(highestType + 1) & StringTable.GetString(38340)
						Else
							CommandSet.ChannelStates(addr).DeviceType = -1
						End If
					Else
						' A single reported type from 0 to 8 is stored as it is, and DeviceTypes
						' keeps all nine entries at -1.
						CommandSet.ChannelStates(addr).DeviceType = CommandSet.LastResult
					End If
				Else
					CommandSet.ChannelStates(addr).DeviceType = -1
				End If
				' SaveCurrentTab uses SelectedDeviceType to choose the dimming writer (8) or the level
				' writer, so SelectedDeviceType must take the DeviceType set above.
				CommandSet.SelectedDeviceType = CommandSet.ChannelStates(addr).DeviceType
				' SetDtr1 picks the memory bank, here 2, and SetDtr0 the start position. Each
				' ReadMemoryLocation then moves on one position, which the block reads in this
				' module also rely on.
				Dim text As String = ""
				CommandSet.SetDtr1(2)
				CommandSet.SetDtr0(12)
				' The loop variable only limits the count to 12 reads; the start position is the
				' 12 sent just before. A character equal to GetString(38886), or a 0, ends the text. A
				' negative answer discards what was read so far.
				For position As Integer = 12 To 23
					CommandSet.ReadMemoryLocation(busAddress)
					If CommandSet.LastResult > 0 Then
						If CStr(Chr(CommandSet.LastResult)) = StringTable.GetString(38886) Then
							Exit For
						End If
						text = text & Chr(CommandSet.LastResult)
					ElseIf CommandSet.LastResult >= 0 Then
						Exit For
					Else
						text = ""
						Exit For
					End If
					Application.DoEvents()
				Next
				' Caption ends up empty when the first answer is 0 or the end marker, or after any
				' failed read.
				CommandSet.ChannelStates(addr).Caption = text
				text = ""
				CommandSet.SetDtr1(2)
				CommandSet.SetDtr0(24)
				' Same rules as above, for at most 8 characters from position 24, stored in TypeName.
				For position As Integer = 24 To 31
					CommandSet.ReadMemoryLocation(busAddress)
					If CommandSet.LastResult > 0 Then
						If CStr(Chr(CommandSet.LastResult)) = StringTable.GetString(38886) Then
							Exit For
						End If
						text = text & Chr(CommandSet.LastResult)
					ElseIf CommandSet.LastResult >= 0 Then
						Exit For
					Else
						text = ""
						Exit For
					End If
					Application.DoEvents()
				Next
				CommandSet.ChannelStates(addr).TypeName = text
				' For a valid type, the device texts are replaced by the group label and a type
				' text ending in DeviceType + 1 (type 6 gives 7), unless TypeName contains GetString(38892). Without a
				' valid type, both get fixed texts.
				If CommandSet.ChannelStates(addr).DeviceType >= 0 And CommandSet.ChannelStates(addr).DeviceType < 9 Then
					If Not CommandSet.ChannelStates(addr).TypeName.Contains(StringTable.GetString(38892)) Then
						CommandSet.ChannelStates(addr).Caption = GetGroupName(CByte(CommandSet.ChannelStates(addr).DeviceType))
						' The new TypeName starts with GetString(38330), so the check that follows
						' picks TypeName as the base. Example: type 6 gives TypeName
						' GetString(38330) followed by 7, and StatusText is that text followed by
						' GetString(38340).
						CommandSet.ChannelStates(addr).TypeName = StringTable.GetString(38330) & CStr(CommandSet.ChannelStates(addr).DeviceType + 1)
					End If
				Else
					' Unknown types get fixed texts. GetGroupName returns the same
					' GetString(38906) for types out of range.
					CommandSet.ChannelStates(addr).Caption = StringTable.GetString(38906)
					CommandSet.ChannelStates(addr).TypeName = StringTable.GetString(38924)
				End If
				' StatusText and NameFour take their base text in the same order RefreshDeviceView uses for the
				' image: TypeName first, then Caption before GetString(36644), then Caption.
				If CommandSet.ChannelStates(addr).TypeName.Contains(StringTable.GetString(38330)) Then
					CommandSet.ChannelStates(addr).StatusText = CommandSet.ChannelStates(addr).TypeName & StringTable.GetString(38340)
					CommandSet.ChannelStates(addr).NameFour = CommandSet.ChannelStates(addr).TypeName & StringTable.GetString(38936)
				ElseIf CommandSet.ChannelStates(addr).Caption.Contains(StringTable.GetString(36644)) Then
					CommandSet.ChannelStates(addr).StatusText = MainFormHelper.TextBeforeMarker(CommandSet.ChannelStates(addr).Caption, StringTable.GetString(36644)) & StringTable.GetString(38340)
					CommandSet.ChannelStates(addr).NameFour = MainFormHelper.TextBeforeMarker(CommandSet.ChannelStates(addr).Caption, StringTable.GetString(36644)) & StringTable.GetString(38936)
				Else
					CommandSet.ChannelStates(addr).StatusText = CommandSet.ChannelStates(addr).Caption & StringTable.GetString(38340)
					CommandSet.ChannelStates(addr).NameFour = CommandSet.ChannelStates(addr).Caption & StringTable.GetString(38936)
				End If
			End If
			Return CommandSet.ChannelStates(addr).ShortAddress
		End Function

		''' <summary>
		''' Shows the stored type, the status bits, the slot's address entry and the 16 group
		''' buttons from cached values. It sends nothing on the bus.
		''' </summary>
		Public Sub ShowDeviceType(ByVal addr As Byte)
			If CommandSet.ChannelStates(addr).DeviceType < 0 Then
				' A negative DeviceType shows GetString(36178), the text used across this module
				' for a value with no answer.
				My.Forms.MainForm.T102_Label_DeviceType.Text = StringTable.GetString(36178)
			Else
				My.Forms.MainForm.T102_Label_DeviceType.Text = CStr(CommandSet.ChannelStates(addr).DeviceType)
			End If
			ShowStatusFlags(addr)
			' The address combo is refilled with a single entry built from CurrentSlot and
			' selected, whatever addr is.
			My.Forms.MainForm.T102_ComboBox_ShortAddr.Items.Clear()
			My.Forms.MainForm.T102_ComboBox_ShortAddr.Items.Add(MainFormHelper.DescribeChannel(CommandSet.SelectedNodeKind, CommandSet.CurrentSlot))
			My.Forms.MainForm.T102_ComboBox_ShortAddr.SelectedIndex = 0
			Dim index As Byte
			' Button n lights when bit n of GroupMask is set. Example: GroupMask 5 lights buttons 0 and 2. A
			' negative GroupMask (failed read) turns all 16 grey.
			If CommandSet.ChannelStates(addr).GroupMask < 0 Then
				For index = 0 To 15
					MainFormHelper.Tab102Buttons(index).BackColor = Color.Gainsboro
					Application.DoEvents()
				Next
			Else
				For index = 0 To 15
					' Dividing the masked value by 2 ^ index gives 1 exactly when bit index is
					' set. Example: GroupMask 384 with index 7 gives 128 / 128 = 1, so button 7
					' lights.
					If (CommandSet.ChannelStates(addr).GroupMask And (2 ^ index)) / (2 ^ index) = 1 Then
						MainFormHelper.Tab102Buttons(index).BackColor = Color.SkyBlue
					Else
						MainFormHelper.Tab102Buttons(index).BackColor = Color.Gainsboro
					End If
					Application.DoEvents()
				Next
			End If
		End Sub

		''' <summary>
		''' Reads the version, a value text, the first three positions of bank 0 and the length byte
		''' of each optional block. All of it is skipped when NeedsRefresh(addr, 0) finds the
		''' identity unchanged, and the method takes no forceRead.
		''' </summary>
		Public Sub ReadDeviceInfo(ByVal busAddress As Byte, ByVal addr As Byte)
			If NeedsRefresh(addr, 0) <> 0 Then
				CommandSet.QueryVersionNumber(busAddress)
				CommandSet.ChannelStates(addr).VersionNumber = CommandSet.LastResult
				' GtinText comes from MainFormHelper.ReadValueString with 102, not from a bus
				' query made here.
				CommandSet.ChannelStates(addr).GtinText = MainFormHelper.ReadValueString(102)
				' Bank 0 positions 0, 1 and 2 are read one after another into MemoryBank0(0) to
				' MemoryBank0(2).
				CommandSet.SetDtr1(0)
				CommandSet.SetDtr0(0)
				For index As UShort = 0 To 2
					CommandSet.ChannelStates(addr).MemoryBank0(index) = CommandSet.ReadMemoryLocation(busAddress)
				Next
				' Each optional block is probed the same way: EnableDeviceType with a code, then
				' QueryExtendedVersionNumber. A positive answer leads to reading position 0 of the
				' block's bank. Codes 49, 50, 51 and 52 map to bank 201, bank 1, banks 202 to 204
				' and banks 205 to 207.
				CommandSet.EnableDeviceType(49)
				CommandSet.QueryExtendedVersionNumber(busAddress)
				If CommandSet.LastResult > 0 Then
					CommandSet.SetDtr1(201)
					CommandSet.SetDtr0(0)
					CommandSet.ChannelStates(addr).MemoryBank201(0) = CommandSet.ReadMemoryLocation(busAddress)
				Else
					' -1 stays below every length threshold in ShowDeviceVersion, so a block that
					' is not supported gets no tab.
					CommandSet.ChannelStates(addr).MemoryBank201(0) = -1
				End If
				CommandSet.EnableDeviceType(50)
				CommandSet.QueryExtendedVersionNumber(busAddress)
				If CommandSet.LastResult > 0 Then
					CommandSet.SetDtr1(1)
					CommandSet.SetDtr0(0)
					CommandSet.ChannelStates(addr).MemoryBank1(0) = CommandSet.ReadMemoryLocation(busAddress)
				Else
					CommandSet.ChannelStates(addr).MemoryBank1(0) = -1
				End If
				CommandSet.EnableDeviceType(51)
				CommandSet.QueryExtendedVersionNumber(busAddress)
				If CommandSet.LastResult > 0 Then
					CommandSet.SetDtr1(202)
					CommandSet.SetDtr0(0)
					CommandSet.ChannelStates(addr).MemoryBank202(0) = CommandSet.ReadMemoryLocation(busAddress)
					CommandSet.SetDtr1(203)
					CommandSet.SetDtr0(0)
					CommandSet.ChannelStates(addr).MemoryBank203(0) = CommandSet.ReadMemoryLocation(busAddress)
					CommandSet.SetDtr1(204)
					CommandSet.SetDtr0(0)
					CommandSet.ChannelStates(addr).MemoryBank204(0) = CommandSet.ReadMemoryLocation(busAddress)
				Else
					CommandSet.ChannelStates(addr).MemoryBank202(0) = -1
					CommandSet.ChannelStates(addr).MemoryBank203(0) = -1
					CommandSet.ChannelStates(addr).MemoryBank204(0) = -1
				End If
				CommandSet.EnableDeviceType(52)
				CommandSet.QueryExtendedVersionNumber(busAddress)
				If CommandSet.LastResult > 0 Then
					CommandSet.SetDtr1(205)
					CommandSet.SetDtr0(0)
					CommandSet.ChannelStates(addr).MemoryBank205(0) = CommandSet.ReadMemoryLocation(busAddress)
					CommandSet.SetDtr1(206)
					CommandSet.SetDtr0(0)
					CommandSet.ChannelStates(addr).MemoryBank206(0) = CommandSet.ReadMemoryLocation(busAddress)
					CommandSet.SetDtr1(207)
					CommandSet.SetDtr0(0)
					CommandSet.ChannelStates(addr).MemoryBank207(0) = CommandSet.ReadMemoryLocation(busAddress)
				Else
					CommandSet.ChannelStates(addr).MemoryBank205(0) = -1
					CommandSet.ChannelStates(addr).MemoryBank206(0) = -1
					CommandSet.ChannelStates(addr).MemoryBank207(0) = -1
				End If
			End If
		End Sub

		''' <summary>
		''' Shows the version and the value text, then rebuilds the four block tabs from the stored
		''' lengths. It sends nothing on the bus.
		''' </summary>
		Public Sub ShowDeviceVersion(ByVal addr As Byte)
			If CommandSet.ChannelStates(addr).VersionNumber < 0 Then
				My.Forms.MainForm.T102_Label_DaliVersion.Text = StringTable.GetString(36178)
			Else
				' VersionNumber splits into VersionNumber \ 4 and VersionNumber Mod 4 around the GetString(38948) text. Example: VersionNumber 9
				' gives 2 and 1.
				My.Forms.MainForm.T102_Label_DaliVersion.Text = CStr(CommandSet.ChannelStates(addr).VersionNumber \ 4) & StringTable.GetString(38948) & CStr(CommandSet.ChannelStates(addr).VersionNumber Mod 4)
			End If
			My.Forms.MainForm.T102_Label_Gtin.Text = CommandSet.ChannelStates(addr).GtinText
			' All four block tabs are removed first, and only those whose lengths pass are added
			' back. A device without a block therefore loses a tab left over from the previous
			' device. Tabs that are added back go to the end of the collection in B250 to B253
			' order.
			My.Forms.MainForm.TabControlT102A.TabPages.Remove(My.Forms.MainForm.TabControlT102A_B250)
			My.Forms.MainForm.TabControlT102A.TabPages.Remove(My.Forms.MainForm.TabControlT102A_B251)
			My.Forms.MainForm.TabControlT102A.TabPages.Remove(My.Forms.MainForm.TabControlT102A_B252)
			My.Forms.MainForm.TabControlT102A.TabPages.Remove(My.Forms.MainForm.TabControlT102A_B253)
			' Each threshold equals the minimum length the matching Read method needs before
			' reading the rest: 6 for bank 201, 119 for bank 1, 15 for each of banks 202 to 204,
			' and 28, 32 and 7 for banks 205 to 207.
			If CommandSet.ChannelStates(addr).MemoryBank201(0) >= 6 Then
				My.Forms.MainForm.TabControlT102A.TabPages.Add(My.Forms.MainForm.TabControlT102A_B250)
			End If
			If CommandSet.ChannelStates(addr).MemoryBank1(0) >= 119 Then
				My.Forms.MainForm.TabControlT102A.TabPages.Add(My.Forms.MainForm.TabControlT102A_B251)
			End If
			If CommandSet.ChannelStates(addr).MemoryBank202(0) >= 15 And CommandSet.ChannelStates(addr).MemoryBank203(0) >= 15 And CommandSet.ChannelStates(addr).MemoryBank204(0) >= 15 Then
				My.Forms.MainForm.TabControlT102A.TabPages.Add(My.Forms.MainForm.TabControlT102A_B252)
			End If
			If CommandSet.ChannelStates(addr).MemoryBank205(0) >= 28 And CommandSet.ChannelStates(addr).MemoryBank206(0) >= 32 And CommandSet.ChannelStates(addr).MemoryBank207(0) >= 7 Then
				My.Forms.MainForm.TabControlT102A.TabPages.Add(My.Forms.MainForm.TabControlT102A_B253)
			End If
		End Sub

		''' <summary>
		''' Reads the level settings of the selected address into CurrentSlot and shows them.
		''' RefreshDeviceView uses it, and WriteLevelSettings uses it to read back.
		''' </summary>
		Public Sub LoadLevelSettings(ByVal forceRead As Byte, ByVal deviceType As Byte)
			ReadLightSettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot, forceRead, deviceType)
			ShowLightSettings(CommandSet.CurrentSlot, deviceType)
		End Sub

		''' <summary>
		''' ActualLevel, and CurveType for type 6, are read on every call. The other settings are read only when
		''' NeedsRefresh(addr, forceRead) allows, so passing forceRead 1 forces a full read.
		''' </summary>
		Public Sub ReadLightSettings(ByVal busAddress As Byte, ByVal addr As Byte, ByVal forceRead As Byte, ByVal deviceType As Byte)
			Dim index As Byte
			If deviceType = 6 Then
				' EnableDeviceType(6) comes before the curve query. The answer, -1 included, goes
				' to ChannelLevelTable, not ChannelStates.
				CommandSet.EnableDeviceType(6)
				CommandSet.LedQueryDimmingCurve(busAddress)
				CommandSet.ChannelLevelTable(addr).CurveType = CommandSet.LastResult
			End If
			CommandSet.QueryActualLevel(busAddress)
			CommandSet.ChannelStates(addr).ActualLevel = CommandSet.LastResult
			If NeedsRefresh(addr, forceRead) <> 0 Then
				CommandSet.QueryPhysicalMinimum(busAddress)
				' A positive answer is stored. Otherwise PhysicalMinLevel keeps its old value, raised to at
				' least 1.
				If CommandSet.LastResult > 0 Then
					CommandSet.ChannelStates(addr).PhysicalMinLevel = CommandSet.LastResult
				ElseIf CommandSet.ChannelStates(addr).PhysicalMinLevel < 1 Then
					CommandSet.ChannelStates(addr).PhysicalMinLevel = 1
				End If
				CommandSet.QueryMaxLevel(busAddress)
				' MaxLevel and the levels after it keep the raw answer, which is negative when
				' nothing answered. ShowLightSettings leaves a combo empty for anything outside 0
				' to 255.
				CommandSet.ChannelStates(addr).MaxLevel = CommandSet.LastResult
				CommandSet.QueryMinLevel(busAddress)
				CommandSet.ChannelStates(addr).MinLevel = CommandSet.LastResult
				CommandSet.QueryPowerOnLevel(busAddress)
				CommandSet.ChannelStates(addr).PowerOnLevel = CommandSet.LastResult
				CommandSet.QuerySystemFailureLevel(busAddress)
				CommandSet.ChannelStates(addr).SystemFailureLevel = CommandSet.LastResult
				CommandSet.QueryFadeTimeFadeRate(busAddress)
				' One answer carries two 4-bit fields: the high nibble goes to FadeTime and the low
				' nibble to FadeRate. Example: 122 (0x7A) gives FadeTime 7 and FadeRate 10.
				CommandSet.ChannelStates(addr).FadeTime = CommandSet.LastResult \ 16
				CommandSet.ChannelStates(addr).FadeRate = CommandSet.LastResult Mod 16
				For index = 0 To 15
					' index * 100 / 15 moves the bar from 0 to 100 over the 16 queries; index 3
					' gives 20.
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt(index * 100 / 15)
					CommandSet.QuerySceneLevel(busAddress, index)
					CommandSet.ChannelStates(addr).SceneLevels(index) = CommandSet.LastResult
				Next
			End If
		End Sub

		Public Sub ShowLightSettings(ByVal addr As Byte, ByVal deviceType As Byte)
			Dim levelMode As Byte
			Dim index As Byte
			' The empty Catch ends the method on any exception without a message, so the controls
			' after the failing one keep their earlier contents.
			Try
				If deviceType = 6 Then
					' CurveType 0 selects log and 1 selects linear. Any other value, -1 for no answer
					' included, clears both buttons and formats levels as log (levelMode 0).
					If CommandSet.ChannelLevelTable(addr).CurveType >= 0 And CommandSet.ChannelLevelTable(addr).CurveType <= 255 Then levelMode = CByte(CommandSet.ChannelLevelTable(addr).CurveType) Else levelMode = 255
					If levelMode = 0 Then
						My.Forms.MainForm.T207_RadioButton_Log.Checked = True
					ElseIf levelMode = 1 Then
						My.Forms.MainForm.T207_RadioButton_Linear.Checked = True
					Else
						levelMode = 0
						My.Forms.MainForm.T207_RadioButton_Log.Checked = False
						My.Forms.MainForm.T207_RadioButton_Linear.Checked = False
					End If
				Else
					levelMode = 0
				End If
				' Each combo is cleared and then holds at most one item, the current value,
				' selected at index 0. A value out of range leaves the combo empty, and
				' WriteLevelSettings later parses the combo text as it stands.
				My.Forms.MainForm.T207_ComboBox_Maxlevel.Items.Clear()
				If CommandSet.ChannelStates(addr).MaxLevel >= 0 And CommandSet.ChannelStates(addr).MaxLevel <= 255 Then
					My.Forms.MainForm.T207_ComboBox_Maxlevel.Items.Add(MainFormHelper.BuildDescription(levelMode, CByte(CommandSet.ChannelStates(addr).MaxLevel)))
					My.Forms.MainForm.T207_ComboBox_Maxlevel.SelectedIndex = 0
				End If
				My.Forms.MainForm.T207_ComboBox_MinLevel.Items.Clear()
				If CommandSet.ChannelStates(addr).MinLevel >= 0 And CommandSet.ChannelStates(addr).MinLevel <= 255 Then
					My.Forms.MainForm.T207_ComboBox_MinLevel.Items.Add(MainFormHelper.BuildDescription(levelMode, CByte(CommandSet.ChannelStates(addr).MinLevel)))
					My.Forms.MainForm.T207_ComboBox_MinLevel.SelectedIndex = 0
				End If
				My.Forms.MainForm.T207_ComboBox_PowerOnLevel.Items.Clear()
				If CommandSet.ChannelStates(addr).PowerOnLevel >= 0 And CommandSet.ChannelStates(addr).PowerOnLevel <= 255 Then
					My.Forms.MainForm.T207_ComboBox_PowerOnLevel.Items.Add(MainFormHelper.BuildDescription(levelMode, CByte(CommandSet.ChannelStates(addr).PowerOnLevel)))
					My.Forms.MainForm.T207_ComboBox_PowerOnLevel.SelectedIndex = 0
				End If
				My.Forms.MainForm.T207_ComboBox_SystemFailureLevel.Items.Clear()
				If CommandSet.ChannelStates(addr).SystemFailureLevel >= 0 And CommandSet.ChannelStates(addr).SystemFailureLevel <= 255 Then
					My.Forms.MainForm.T207_ComboBox_SystemFailureLevel.Items.Add(MainFormHelper.BuildDescription(levelMode, CByte(CommandSet.ChannelStates(addr).SystemFailureLevel)))
					My.Forms.MainForm.T207_ComboBox_SystemFailureLevel.SelectedIndex = 0
				End If
				My.Forms.MainForm.T207_ComboBox_FadeTime.Items.Clear()
				' Fade values are 4-bit fields, so only 0 to 15 are shown. The time goes through
				' BuildCodeText and the rate through BuildCodeTextInverse.
				If CommandSet.ChannelStates(addr).FadeTime >= 0 And CommandSet.ChannelStates(addr).FadeTime <= 15 Then
					My.Forms.MainForm.T207_ComboBox_FadeTime.Items.Add(MainFormHelper.BuildCodeText(CByte(CommandSet.ChannelStates(addr).FadeTime)))
					My.Forms.MainForm.T207_ComboBox_FadeTime.SelectedIndex = 0
				End If
				My.Forms.MainForm.T207_ComboBox_FadeRate.Items.Clear()
				If CommandSet.ChannelStates(addr).FadeRate >= 0 And CommandSet.ChannelStates(addr).FadeRate <= 15 Then
					My.Forms.MainForm.T207_ComboBox_FadeRate.Items.Add(MainFormHelper.BuildCodeTextInverse(CByte(CommandSet.ChannelStates(addr).FadeRate)))
					My.Forms.MainForm.T207_ComboBox_FadeRate.SelectedIndex = 0
				End If
				' Tab207Combos holds one combo for each offset 0 to 15, formatted with the same
				' levelMode.
				For index = 0 To 15
					MainFormHelper.Tab207Combos(index).Items.Clear()
					If CommandSet.ChannelStates(addr).SceneLevels(index) >= 0 And CommandSet.ChannelStates(addr).SceneLevels(index) <= 255 Then
						MainFormHelper.Tab207Combos(index).Items.Add(MainFormHelper.BuildDescription(levelMode, CByte(CommandSet.ChannelStates(addr).SceneLevels(index))))
						MainFormHelper.Tab207Combos(index).SelectedIndex = 0
					End If
					Application.DoEvents()
				Next
				' A level of 255 is not put on the track bar. A level of 0 shows the fixed
				' GetString(36730) text instead of a formatted value.
				If CommandSet.ChannelStates(addr).ActualLevel >= 0 And CommandSet.ChannelStates(addr).ActualLevel < 255 Then
					My.Forms.MainForm.T207_TrackBar_Level.Value = CommandSet.ChannelStates(addr).ActualLevel
					If CommandSet.ChannelStates(addr).ActualLevel = 0 Then
						My.Forms.MainForm.T207_Label_Level.Text = StringTable.GetString(36730)
					ElseIf My.Forms.MainForm.T207_RadioButton_Linear.Checked Then
						My.Forms.MainForm.T207_Label_Level.Text = MainFormHelper.FormatValue(1, CByte(CommandSet.ChannelStates(addr).ActualLevel))
					Else
						My.Forms.MainForm.T207_Label_Level.Text = MainFormHelper.FormatValue(0, CByte(CommandSet.ChannelStates(addr).ActualLevel))
					End If
				End If
			Catch ex As Exception
			End Try
		End Sub

		Public Sub LoadDimmingSettings(ByVal forceRead As Byte)
			ReadDimmingSettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot, forceRead)
			ShowDimmingSettings(CommandSet.CurrentSlot)
		End Sub

		''' <summary>
		''' Reads the type 8 settings. Each colour value takes four steps: SetDtr0 with a selector,
		''' EnableDeviceType(8), ColourQueryColourValue for the high byte and QueryContentDtr0 for
		''' the low byte. The pair becomes high * 256 + low, so 1 and 44 give 300. A byte with no
		''' answer, or two zero bytes, give -1.
		''' </summary>
		Public Sub ReadDimmingSettings(ByVal busAddress As Byte, ByVal addr As Byte, ByVal forceRead As Byte)
			Dim index As Byte
			Dim highByte, lowByte As Long
			CommandSet.QueryActualLevel(busAddress)
			CommandSet.ChannelStates(addr).ActualLevel = CommandSet.LastResult
			' ColourTemperature is read on every call, selected with 2; the other values are read only when
			' NeedsRefresh allows.
			CommandSet.SetDtr0(2)
			CommandSet.EnableDeviceType(8)
			CommandSet.ColourQueryColourValue(busAddress)
			highByte = CommandSet.LastResult
			CommandSet.QueryContentDtr0(busAddress)
			lowByte = CommandSet.LastResult
			If highByte < 0 Or lowByte < 0 Or (highByte = 0 And lowByte = 0) Then
				CommandSet.ChannelColourTable(addr).ColourTemperature = -1
			Else
				CommandSet.ChannelColourTable(addr).ColourTemperature = highByte * 256 + lowByte
			End If
			If NeedsRefresh(addr, forceRead) <> 0 Then
				CommandSet.QueryPhysicalMinimum(busAddress)
				If CommandSet.LastResult > 0 Then
					CommandSet.ChannelStates(addr).PhysicalMinLevel = CommandSet.LastResult
				ElseIf CommandSet.ChannelStates(addr).PhysicalMinLevel < 1 Then
					CommandSet.ChannelStates(addr).PhysicalMinLevel = 1
				End If
				CommandSet.QueryMaxLevel(busAddress)
				CommandSet.ChannelStates(addr).MaxLevel = CommandSet.LastResult
				CommandSet.QueryMinLevel(busAddress)
				CommandSet.ChannelStates(addr).MinLevel = CommandSet.LastResult
				CommandSet.QueryPowerOnLevel(busAddress)
				CommandSet.ChannelStates(addr).PowerOnLevel = CommandSet.LastResult
				' This 226 read follows the PowerOnLevel query and is stored in PowerOnTc. The same read after SystemFailureLevel
				' goes to SystemFailureTc, and after each offset it goes to SceneTc(index). ShowDimmingSettings
				' pairs them the same way, so keep each read right after its level query.
				CommandSet.SetDtr0(226)
				CommandSet.EnableDeviceType(8)
				CommandSet.ColourQueryColourValue(busAddress)
				highByte = CommandSet.LastResult
				CommandSet.QueryContentDtr0(busAddress)
				lowByte = CommandSet.LastResult
				If highByte < 0 Or lowByte < 0 Or (highByte = 0 And lowByte = 0) Then
					CommandSet.ChannelColourTable(addr).PowerOnTc = -1
				Else
					CommandSet.ChannelColourTable(addr).PowerOnTc = CInt(highByte * 256 + lowByte)
				End If
				CommandSet.QuerySystemFailureLevel(busAddress)
				CommandSet.ChannelStates(addr).SystemFailureLevel = CommandSet.LastResult
				CommandSet.SetDtr0(226)
				CommandSet.EnableDeviceType(8)
				CommandSet.ColourQueryColourValue(busAddress)
				highByte = CommandSet.LastResult
				CommandSet.QueryContentDtr0(busAddress)
				lowByte = CommandSet.LastResult
				If highByte < 0 Or lowByte < 0 Or (highByte = 0 And lowByte = 0) Then
					CommandSet.ChannelColourTable(addr).SystemFailureTc = -1
				Else
					CommandSet.ChannelColourTable(addr).SystemFailureTc = CInt(highByte * 256 + lowByte)
				End If
				' The same nibble split as in ReadLightSettings.
				CommandSet.QueryFadeTimeFadeRate(busAddress)
				CommandSet.ChannelStates(addr).FadeTime = CommandSet.LastResult \ 16
				CommandSet.ChannelStates(addr).FadeRate = CommandSet.LastResult Mod 16
				' Selectors 129, 131, 128 and 130 fill PhysicalCoolestTc, PhysicalWarmestTc, CoolestTc and WarmestTc. ShowDimmingSettings
				' turns PhysicalCoolestTc and PhysicalWarmestTc into the bounds of the Tc track bar.
				CommandSet.SetDtr0(129)
				CommandSet.EnableDeviceType(8)
				CommandSet.ColourQueryColourValue(busAddress)
				highByte = CommandSet.LastResult
				CommandSet.QueryContentDtr0(busAddress)
				lowByte = CommandSet.LastResult
				If highByte < 0 Or lowByte < 0 Or (highByte = 0 And lowByte = 0) Then
					CommandSet.ChannelColourTable(addr).PhysicalCoolestTc = -1
				Else
					CommandSet.ChannelColourTable(addr).PhysicalCoolestTc = highByte * 256 + lowByte
				End If
				CommandSet.SetDtr0(131)
				CommandSet.EnableDeviceType(8)
				CommandSet.ColourQueryColourValue(busAddress)
				highByte = CommandSet.LastResult
				CommandSet.QueryContentDtr0(busAddress)
				lowByte = CommandSet.LastResult
				If highByte < 0 Or lowByte < 0 Or (highByte = 0 And lowByte = 0) Then
					CommandSet.ChannelColourTable(addr).PhysicalWarmestTc = -1
				Else
					CommandSet.ChannelColourTable(addr).PhysicalWarmestTc = highByte * 256 + lowByte
				End If
				CommandSet.SetDtr0(128)
				CommandSet.EnableDeviceType(8)
				CommandSet.ColourQueryColourValue(busAddress)
				highByte = CommandSet.LastResult
				CommandSet.QueryContentDtr0(busAddress)
				lowByte = CommandSet.LastResult
				If highByte < 0 Or lowByte < 0 Or (highByte = 0 And lowByte = 0) Then
					CommandSet.ChannelColourTable(addr).CoolestTc = -1
				Else
					CommandSet.ChannelColourTable(addr).CoolestTc = highByte * 256 + lowByte
				End If
				CommandSet.SetDtr0(130)
				CommandSet.EnableDeviceType(8)
				CommandSet.ColourQueryColourValue(busAddress)
				highByte = CommandSet.LastResult
				CommandSet.QueryContentDtr0(busAddress)
				lowByte = CommandSet.LastResult
				If highByte < 0 Or lowByte < 0 Or (highByte = 0 And lowByte = 0) Then
					CommandSet.ChannelColourTable(addr).WarmestTc = -1
				Else
					CommandSet.ChannelColourTable(addr).WarmestTc = highByte * 256 + lowByte
				End If
				' The progress formula is the same as in ReadLightSettings, so index 15 reaches
				' 100.
				For index = 0 To 15
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt(index * 100 / 15)
					CommandSet.QuerySceneLevel(busAddress, index)
					CommandSet.ChannelStates(addr).SceneLevels(index) = CommandSet.LastResult
					CommandSet.SetDtr0(226)
					CommandSet.EnableDeviceType(8)
					CommandSet.ColourQueryColourValue(busAddress)
					highByte = CommandSet.LastResult
					CommandSet.QueryContentDtr0(busAddress)
					lowByte = CommandSet.LastResult
					If highByte < 0 Or lowByte < 0 Or (highByte = 0 And lowByte = 0) Then
						CommandSet.ChannelColourTable(addr).SceneTc(index) = -1
					Else
						CommandSet.ChannelColourTable(addr).SceneTc(index) = CInt(highByte * 256 + lowByte)
					End If
				Next
			End If
		End Sub

		''' <summary>
		''' Fills the type 8 controls from the cached tables. Levels are always formatted with mode
		''' 0, and each colour value is shown through FormatPeriod only when it is positive.
		''' </summary>
		Public Sub ShowDimmingSettings(ByVal addr As Byte)
			Dim index As Byte
			' As in ShowLightSettings, the empty Catch stops the method quietly at the first
			' exception.
			Try
				My.Forms.MainForm.T209_ComboBox_MaxLevel.Items.Clear()
				If CommandSet.ChannelStates(addr).MaxLevel >= 0 And CommandSet.ChannelStates(addr).MaxLevel <= 255 Then
					My.Forms.MainForm.T209_ComboBox_MaxLevel.Items.Add(MainFormHelper.BuildDescription(0, CByte(CommandSet.ChannelStates(addr).MaxLevel)))
					My.Forms.MainForm.T209_ComboBox_MaxLevel.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_MinLevel.Items.Clear()
				If CommandSet.ChannelStates(addr).MinLevel >= 0 And CommandSet.ChannelStates(addr).MinLevel <= 255 Then
					My.Forms.MainForm.T209_ComboBox_MinLevel.Items.Add(MainFormHelper.BuildDescription(0, CByte(CommandSet.ChannelStates(addr).MinLevel)))
					My.Forms.MainForm.T209_ComboBox_MinLevel.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_PowerOnLevel.Items.Clear()
				If CommandSet.ChannelStates(addr).PowerOnLevel >= 0 And CommandSet.ChannelStates(addr).PowerOnLevel <= 255 Then
					My.Forms.MainForm.T209_ComboBox_PowerOnLevel.Items.Add(MainFormHelper.BuildDescription(0, CByte(CommandSet.ChannelStates(addr).PowerOnLevel)))
					My.Forms.MainForm.T209_ComboBox_PowerOnLevel.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_PowerOnTc.Items.Clear()
				' A -1 from a failed or zero read leaves the Tc combo empty.
				If CommandSet.ChannelColourTable(addr).PowerOnTc > 0 Then
					My.Forms.MainForm.T209_ComboBox_PowerOnTc.Items.Add(MainFormHelper.FormatPeriod(CommandSet.ChannelColourTable(addr).PowerOnTc))
					My.Forms.MainForm.T209_ComboBox_PowerOnTc.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_SystemFailureLevel.Items.Clear()
				If CommandSet.ChannelStates(addr).SystemFailureLevel >= 0 And CommandSet.ChannelStates(addr).SystemFailureLevel <= 255 Then
					My.Forms.MainForm.T209_ComboBox_SystemFailureLevel.Items.Add(MainFormHelper.BuildDescription(0, CByte(CommandSet.ChannelStates(addr).SystemFailureLevel)))
					My.Forms.MainForm.T209_ComboBox_SystemFailureLevel.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_SystemFailureTc.Items.Clear()
				If CommandSet.ChannelColourTable(addr).SystemFailureTc > 0 Then
					My.Forms.MainForm.T209_ComboBox_SystemFailureTc.Items.Add(MainFormHelper.FormatPeriod(CommandSet.ChannelColourTable(addr).SystemFailureTc))
					My.Forms.MainForm.T209_ComboBox_SystemFailureTc.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_FadeTime.Items.Clear()
				If CommandSet.ChannelStates(addr).FadeTime >= 0 And CommandSet.ChannelStates(addr).FadeTime <= 15 Then
					My.Forms.MainForm.T209_ComboBox_FadeTime.Items.Add(MainFormHelper.BuildCodeText(CByte(CommandSet.ChannelStates(addr).FadeTime)))
					My.Forms.MainForm.T209_ComboBox_FadeTime.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_FadeRate.Items.Clear()
				If CommandSet.ChannelStates(addr).FadeRate >= 0 And CommandSet.ChannelStates(addr).FadeRate <= 15 Then
					My.Forms.MainForm.T209_ComboBox_FadeRate.Items.Add(MainFormHelper.BuildCodeTextInverse(CByte(CommandSet.ChannelStates(addr).FadeRate)))
					My.Forms.MainForm.T209_ComboBox_FadeRate.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_CoolLed.Items.Clear()
				If CommandSet.ChannelColourTable(addr).PhysicalCoolestTc > 0 Then
					' PhysicalCoolestTcKelvin and PhysicalWarmestTcKelvin are updated only when PhysicalCoolestTc and PhysicalWarmestTc are positive. Otherwise the track
					' bar bounds below keep their earlier values.
					CommandSet.ChannelColourTable(addr).PhysicalCoolestTcKelvin = MainFormHelper.PeriodToInt(CommandSet.ChannelColourTable(addr).PhysicalCoolestTc)
					My.Forms.MainForm.T209_ComboBox_CoolLed.Items.Add(MainFormHelper.FormatPeriod(CommandSet.ChannelColourTable(addr).PhysicalCoolestTc))
					My.Forms.MainForm.T209_ComboBox_CoolLed.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_WarmLed.Items.Clear()
				If CommandSet.ChannelColourTable(addr).PhysicalWarmestTc > 0 Then
					CommandSet.ChannelColourTable(addr).PhysicalWarmestTcKelvin = MainFormHelper.PeriodToInt(CommandSet.ChannelColourTable(addr).PhysicalWarmestTc)
					My.Forms.MainForm.T209_ComboBox_WarmLed.Items.Add(MainFormHelper.FormatPeriod(CommandSet.ChannelColourTable(addr).PhysicalWarmestTc))
					My.Forms.MainForm.T209_ComboBox_WarmLed.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_Coolest.Items.Clear()
				If CommandSet.ChannelColourTable(addr).CoolestTc > 0 Then
					' CoolestTcKelvin and WarmestTcKelvin are stored from PeriodToInt here, but
					' the track bar takes only the physical bounds.
					CommandSet.ChannelColourTable(addr).CoolestTcKelvin = MainFormHelper.PeriodToInt(CommandSet.ChannelColourTable(addr).CoolestTc)
					My.Forms.MainForm.T209_ComboBox_Coolest.Items.Add(MainFormHelper.FormatPeriod(CommandSet.ChannelColourTable(addr).CoolestTc))
					My.Forms.MainForm.T209_ComboBox_Coolest.SelectedIndex = 0
				End If
				My.Forms.MainForm.T209_ComboBox_Warmest.Items.Clear()
				If CommandSet.ChannelColourTable(addr).WarmestTc > 0 Then
					CommandSet.ChannelColourTable(addr).WarmestTcKelvin = MainFormHelper.PeriodToInt(CommandSet.ChannelColourTable(addr).WarmestTc)
					My.Forms.MainForm.T209_ComboBox_Warmest.Items.Add(MainFormHelper.FormatPeriod(CommandSet.ChannelColourTable(addr).WarmestTc))
					My.Forms.MainForm.T209_ComboBox_Warmest.SelectedIndex = 0
				End If
				For index = 0 To 15
					' The same 0 to 100 progress formula runs over the 16 offsets.
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt(index * 100 / 15)
					MainFormHelper.Tab209Combos(index).Items.Clear()
					' Tab209Combos 0 to 15 hold the offset levels, and 16 to 31 hold the matching
					' periods from SceneTc.
					MainFormHelper.Tab209Combos(index + 16).Items.Clear()
					If CommandSet.ChannelStates(addr).SceneLevels(index) >= 0 And CommandSet.ChannelStates(addr).SceneLevels(index) <= 255 Then
						MainFormHelper.Tab209Combos(index).Items.Add(MainFormHelper.BuildDescription(0, CByte(CommandSet.ChannelStates(addr).SceneLevels(index))))
						MainFormHelper.Tab209Combos(index).SelectedIndex = 0
					End If
					If CommandSet.ChannelColourTable(addr).SceneTc(index) > 0 Then
						MainFormHelper.Tab209Combos(index + 16).Items.Add(MainFormHelper.FormatPeriod(CommandSet.ChannelColourTable(addr).SceneTc(index)))
						MainFormHelper.Tab209Combos(index + 16).SelectedIndex = 0
					End If
					Application.DoEvents()
				Next
				' Unlike ShowLightSettings, the level label here always uses format 0.
				If CommandSet.ChannelStates(addr).ActualLevel >= 0 And CommandSet.ChannelStates(addr).ActualLevel < 255 Then
					My.Forms.MainForm.T209_TrackBar_Level.Value = CommandSet.ChannelStates(addr).ActualLevel
					If CommandSet.ChannelStates(addr).ActualLevel = 0 Then
						My.Forms.MainForm.T209_Label_Level.Text = StringTable.GetString(36730)
					Else
						My.Forms.MainForm.T209_Label_Level.Text = MainFormHelper.FormatValue(0, CByte(CommandSet.ChannelStates(addr).ActualLevel))
					End If
				End If
				' Only a positive ColourTemperature moves the track bar; -1 leaves it where it was.
				If CommandSet.ChannelColourTable(addr).ColourTemperature > 0 Then
					CommandSet.ChannelColourTable(addr).ColourTemperatureKelvin = MainFormHelper.PeriodToInt(CommandSet.ChannelColourTable(addr).ColourTemperature)
					' TrackBar.Value throws outside Minimum..Maximum, so ColourTemperatureKelvin is clamped into PhysicalWarmestTcKelvin..PhysicalCoolestTcKelvin
					' first. Example: ColourTemperatureKelvin 120 with PhysicalWarmestTcKelvin 150 and PhysicalCoolestTcKelvin 370 becomes 150.
					My.Forms.MainForm.T209_TrackBar_Tc.Minimum = CommandSet.ChannelColourTable(addr).PhysicalWarmestTcKelvin
					My.Forms.MainForm.T209_TrackBar_Tc.Maximum = CommandSet.ChannelColourTable(addr).PhysicalCoolestTcKelvin
					If CommandSet.ChannelColourTable(addr).ColourTemperatureKelvin < CommandSet.ChannelColourTable(addr).PhysicalWarmestTcKelvin Then
						CommandSet.ChannelColourTable(addr).ColourTemperatureKelvin = CommandSet.ChannelColourTable(addr).PhysicalWarmestTcKelvin
					End If
					If CommandSet.ChannelColourTable(addr).ColourTemperatureKelvin > CommandSet.ChannelColourTable(addr).PhysicalCoolestTcKelvin Then
						CommandSet.ChannelColourTable(addr).ColourTemperatureKelvin = CommandSet.ChannelColourTable(addr).PhysicalCoolestTcKelvin
					End If
					My.Forms.MainForm.T209_TrackBar_Tc.Value = CommandSet.ChannelColourTable(addr).ColourTemperatureKelvin
					My.Forms.MainForm.T209_Label_Tc.Text = CStr(CommandSet.ChannelColourTable(addr).ColourTemperatureKelvin)
				End If
			Catch ex As Exception
			End Try
		End Sub

		''' <summary>
		''' Each value is sent with SetDtr0 and then stored by the command that follows,
		''' so each pair must stay together and in this order.
		''' </summary>
		Public Sub WriteLevelSettings(ByVal deviceType As Byte)
			' Each value is the combo text before GetString(36644), read by ParseByteBeforeMarker.
			' Both writers cut every combo text the same way.
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T207_ComboBox_Maxlevel.Text, StringTable.GetString(36644)))
			CommandSet.SetMaxLevel(CommandSet.SelectedAddress)
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T207_ComboBox_MinLevel.Text, StringTable.GetString(36644)))
			CommandSet.SetMinLevel(CommandSet.SelectedAddress)
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T207_ComboBox_PowerOnLevel.Text, StringTable.GetString(36644)))
			CommandSet.SetPowerOnLevel(CommandSet.SelectedAddress)
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T207_ComboBox_SystemFailureLevel.Text, StringTable.GetString(36644)))
			CommandSet.SetSystemFailureLevel(CommandSet.SelectedAddress)
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T207_ComboBox_FadeTime.Text, StringTable.GetString(36644)))
			CommandSet.SetFadeTime(CommandSet.SelectedAddress)
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T207_ComboBox_FadeRate.Text, StringTable.GetString(36644)))
			CommandSet.SetFadeRate(CommandSet.SelectedAddress)
			' Offsets are written 0 to 15 with the same progress formula as the reads.
			For scene As Byte = 0 To 15
				My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt(scene * 100 / 15)
				' A parsed 255 removes the address from that offset instead of storing 255.
				If MainFormHelper.ParseByteBeforeMarker(MainFormHelper.Tab207Combos(scene).Text, StringTable.GetString(36644)) = 255 Then
					CommandSet.RemoveFromScene(CommandSet.SelectedAddress, scene)
				Else
					CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(MainFormHelper.Tab207Combos(scene).Text, StringTable.GetString(36644)))
					CommandSet.SetScene(CommandSet.SelectedAddress, scene)
				End If
			Next
			' forceRead 1 makes NeedsRefresh return 1, so every setting is read back and the
			' view shows what the device kept.
			LoadLevelSettings(1, deviceType)
		End Sub

		''' <summary>
		''' Writes the type 8 settings in the same pairs that ReadDimmingSettings reads. For the
		''' power-on level, the failure level and each offset, a colour period is first set with
		''' ColourSetTemporaryColourTemperature, and the level store follows right after it.
		''' </summary>
		Public Sub WriteDimmingSettings()
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T209_ComboBox_MaxLevel.Text, StringTable.GetString(36644)))
			CommandSet.SetMaxLevel(CommandSet.SelectedAddress)
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T209_ComboBox_MinLevel.Text, StringTable.GetString(36644)))
			CommandSet.SetMinLevel(CommandSet.SelectedAddress)
			Dim index As Byte
			' period is split into a high byte for SetDtr1 and a low byte for SetDtr0; 370 gives 1
			' and 114. CByte throws for a negative period or one above 65535, and nothing in this
			' method catches it.
			Dim period As Integer = MainFormHelper.ParseIntBeforeMarker(My.Forms.MainForm.T209_ComboBox_PowerOnTc.Text, StringTable.GetString(36644))
			' The debug log records each period before it is sent.
			DeviceIO.AppendDebugLog(StringTable.GetString(38954) & CStr(period))
			CommandSet.SetDtr1(CByte(period \ 256))
			CommandSet.SetDtr0(CByte(period Mod 256))
			CommandSet.EnableDeviceType(8)
			CommandSet.ColourSetTemporaryColourTemperature(CommandSet.SelectedAddress)
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T209_ComboBox_PowerOnLevel.Text, StringTable.GetString(36644)))
			CommandSet.SetPowerOnLevel(CommandSet.SelectedAddress)
			period = MainFormHelper.ParseIntBeforeMarker(My.Forms.MainForm.T209_ComboBox_SystemFailureTc.Text, StringTable.GetString(36644))
			DeviceIO.AppendDebugLog(StringTable.GetString(38954) & CStr(period))
			CommandSet.SetDtr1(CByte(period \ 256))
			CommandSet.SetDtr0(CByte(period Mod 256))
			CommandSet.EnableDeviceType(8)
			CommandSet.ColourSetTemporaryColourTemperature(CommandSet.SelectedAddress)
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T209_ComboBox_SystemFailureLevel.Text, StringTable.GetString(36644)))
			CommandSet.SetSystemFailureLevel(CommandSet.SelectedAddress)
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T209_ComboBox_FadeTime.Text, StringTable.GetString(36644)))
			CommandSet.SetFadeTime(CommandSet.SelectedAddress)
			CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(My.Forms.MainForm.T209_ComboBox_FadeRate.Text, StringTable.GetString(36644)))
			CommandSet.SetFadeRate(CommandSet.SelectedAddress)
			' Each of the four limits sets DTR1 and DTR0 from its combo, and SetDtr2AndStore picks
			' the limit before the store command.
			period = MainFormHelper.ParseIntBeforeMarker(My.Forms.MainForm.T209_ComboBox_CoolLed.Text, StringTable.GetString(36644))
			CommandSet.SetDtr1(CByte(period \ 256))
			CommandSet.SetDtr0(CByte(period Mod 256))
			' The value given to SetDtr2AndStore picks which colour period 242 stores: 2
			' for CoolLed, 3 for WarmLed, 0 for Coolest, 1 for Warmest.
			CommandSet.SetDtr2AndStore(2)
			CommandSet.EnableDeviceType(8)
			CommandSet.ColourStoreColourTemperatureLimit(CommandSet.SelectedAddress)
			period = MainFormHelper.ParseIntBeforeMarker(My.Forms.MainForm.T209_ComboBox_WarmLed.Text, StringTable.GetString(36644))
			CommandSet.SetDtr1(CByte(period \ 256))
			CommandSet.SetDtr0(CByte(period Mod 256))
			CommandSet.SetDtr2AndStore(3)
			CommandSet.EnableDeviceType(8)
			CommandSet.ColourStoreColourTemperatureLimit(CommandSet.SelectedAddress)
			period = MainFormHelper.ParseIntBeforeMarker(My.Forms.MainForm.T209_ComboBox_Coolest.Text, StringTable.GetString(36644))
			CommandSet.SetDtr1(CByte(period \ 256))
			CommandSet.SetDtr0(CByte(period Mod 256))
			CommandSet.SetDtr2AndStore(0)
			CommandSet.EnableDeviceType(8)
			CommandSet.ColourStoreColourTemperatureLimit(CommandSet.SelectedAddress)
			period = MainFormHelper.ParseIntBeforeMarker(My.Forms.MainForm.T209_ComboBox_Warmest.Text, StringTable.GetString(36644))
			CommandSet.SetDtr1(CByte(period \ 256))
			CommandSet.SetDtr0(CByte(period Mod 256))
			CommandSet.SetDtr2AndStore(1)
			CommandSet.EnableDeviceType(8)
			CommandSet.ColourStoreColourTemperatureLimit(CommandSet.SelectedAddress)
			For index = 0 To 15
				My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt(index * 100 / 15)
				' The offset's level combo decides removal. Its period, from Tab209Combos(index +
				' 16), is parsed and sent only when the level is not 255.
				If MainFormHelper.ParseByteBeforeMarker(MainFormHelper.Tab209Combos(index).Text, StringTable.GetString(36644)) = 255 Then
					CommandSet.RemoveFromScene(CommandSet.SelectedAddress, index)
				Else
					period = MainFormHelper.ParseIntBeforeMarker(MainFormHelper.Tab209Combos(index + 16).Text, StringTable.GetString(36644))
					DeviceIO.AppendDebugLog(StringTable.GetString(38954) & CStr(period))
					CommandSet.SetDtr1(CByte(period \ 256))
					CommandSet.SetDtr0(CByte(period Mod 256))
					CommandSet.EnableDeviceType(8)
					CommandSet.ColourSetTemporaryColourTemperature(CommandSet.SelectedAddress)
					CommandSet.SetDtr0(MainFormHelper.ParseByteBeforeMarker(MainFormHelper.Tab209Combos(index).Text, StringTable.GetString(36644)))
					CommandSet.SetScene(CommandSet.SelectedAddress, index)
				End If
			Next
			' forceRead 1 reads every setting back, as in WriteLevelSettings.
			LoadDimmingSettings(1)
		End Sub

		''' <summary>
		''' Returns 1 when the stored data for addr must be read again. That happens when CommittedRandomAddress differs
		''' from RandomAddress, CommittedRandomAddress was cleared to a negative value, RandomAddress is &amp;HFFFFFF, or the caller passes
		''' forceRead &gt; 0. Only CommitSnapshot sets CommittedRandomAddress.
		''' </summary>
		Public Function NeedsRefresh(ByVal addr As Byte, ByVal forceRead As Byte) As Byte
			'if the stored identity differs, read all data again
			If Not (CommandSet.ChannelStates(addr).CommittedRandomAddress = CommandSet.ChannelStates(addr).RandomAddress) Or (CommandSet.ChannelStates(addr).CommittedRandomAddress < 0) Or (CommandSet.ChannelStates(addr).RandomAddress = &HFFFFFF) Or forceRead > 0 Then
				Return 1
			End If
			Return 0
		End Function

		''' <summary>
		''' Called at the end of a full RefreshDeviceView. From then until the identity changes or
		''' ResetSnapshots runs, NeedsRefresh(addr, 0) returns 0 and the cached reads are skipped,
		''' unless RandomAddress is &amp;HFFFFFF.
		''' </summary>
		Public Sub CommitSnapshot(ByVal addr As Byte)
			CommandSet.ChannelStates(addr).CommittedRandomAddress = CommandSet.ChannelStates(addr).RandomAddress
		End Sub

		''' <summary>
		''' An addr of 64 or more clears all 64 slots; below 64, only that slot. Clearing CommittedRandomAddress makes
		''' the next NeedsRefresh return 1.
		''' </summary>
		Public Sub ResetSnapshots(ByVal addr As Byte)
			If addr < 64 Then
				CommandSet.ChannelStates(addr).CommittedRandomAddress = -1
			Else
				For index As Byte = 0 To 63
					CommandSet.ChannelStates(index).CommittedRandomAddress = -1
				Next
			End If
		End Sub

		''' <summary>
		''' Same addressing rule as ResetSnapshots. ShortAddress = -1 marks a slot as free for
		''' CommissionDevices with subfunction 255.
		''' </summary>
		Public Sub ResetDeviceMap(ByVal addr As Byte)
			If addr < 64 Then
				CommandSet.ChannelStates(addr).ShortAddress = -1
			Else
				For index As Byte = 0 To 63
					CommandSet.ChannelStates(index).ShortAddress = -1
				Next
			End If
		End Sub

		''' <summary>
		''' Returns the label from MainFormHelper.Labels for device types 0 to 8. ReadDeviceDetails
		''' uses it as the Caption for valid types.
		''' </summary>
		Public Function GetGroupName(ByVal index As Byte) As String
			' A Byte cannot be negative, so only 0 to 8 reach Labels. Other values get GetString(38906),
			' the same text ReadDeviceDetails uses for an unknown type.
			If index >= 0 And index < 9 Then
				Return MainFormHelper.Labels(index)
			End If
			Return StringTable.GetString(38906)
		End Function

		Public Sub SaveCurrentTab(ByVal busAddress As Byte)
			' Only busAddress 1 to 127 writes anything; 0 and 128 to 255 do nothing.
			If busAddress >= 1 And busAddress <= 127 Then
				' The wait circle is shown and hidden only inside the check for bus addresses 1 to
				' 127.
				MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38974))
				Dim tabHandled As Byte = 0
				If My.Forms.MainForm.TabControlForm.SelectedTab Is My.Forms.MainForm.App_TabPage_Addr102 Then
					If My.Forms.MainForm.TabControlT102.SelectedTab Is My.Forms.MainForm.TabControlT102_A Then
						' The Status, B251, B252 and B253 tabs write nothing but still set
						' tabHandled, so the level and dimming writers do not run while one of
						' them is selected.
						If My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_Status Then
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_B250 Then
							' Sends the checkbox state as 1 or 0 with WriteMemoryLocation, then ticks
							' the box only if the last answer was 1. Any other answer, including
							' none, unticks it.
							CommandSet.SetDtr1(201)
							CommandSet.SetDtr0(2)
							CommandSet.EnableWriteMemory(CommandSet.SelectedAddress)
							CommandSet.WriteMemoryLocation(85)
							CommandSet.SetDtr0(6)
							If My.Forms.MainForm.CheckBox_B250_EnablePS.Checked = True Then
								CommandSet.WriteMemoryLocation(1)
							Else
								CommandSet.WriteMemoryLocation(0)
							End If
							If CommandSet.LastResult = 1 Then
								My.Forms.MainForm.CheckBox_B250_EnablePS.Checked = True
							Else
								My.Forms.MainForm.CheckBox_B250_EnablePS.Checked = False
							End If
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_B251 Then
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_B252 Then
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_B253 Then
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_EM Then
							WriteEmergencyTimers()
							tabHandled = 1
						ElseIf My.Forms.MainForm.TabControlT102A.SelectedTab Is My.Forms.MainForm.TabControlT102A_Relais Then
							WriteSwitchSettings()
							tabHandled = 1
						End If
					End If
				End If
				If tabHandled = 0 Then
					' Outside the handled tabs, settings are written only when SelectedNodeKind is 102.
					' SelectedDeviceType from ReadDeviceDetails picks the dimming writer (8) or the level
					' writer.
					If CommandSet.SelectedNodeKind = 102 Then
						If CommandSet.SelectedDeviceType = 8 Then
							WriteDimmingSettings()
						Else
							WriteLevelSettings(CByte(CommandSet.SelectedDeviceType))
						End If
					End If
				End If
				MainFormHelper.HideWaitCircle()
			End If
		End Sub

		''' <summary>
		''' GearStatus is read for every type; extra values are read only for type 1 (eight) and type 7
		''' (one). Each query is preceded by its own EnableDeviceType with the type.
		''' </summary>
		Public Sub ReadDeviceStatus(ByVal busAddress As Byte, ByVal addr As Byte)
			' GearStatus is read here as well as in ReadDeviceDetails, so the status page shows
			' the current value.
			CommandSet.QueryStatus(busAddress)
			CommandSet.ChannelStates(addr).GearStatus = CommandSet.LastResult
			If CommandSet.ChannelStates(addr).DeviceType = 1 Then
				' The wait circle is shown and hidden only around the type 1 and type 7 reads.
				MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryEmergencyMode(busAddress)
				CommandSet.ChannelEmergencyTable(addr).EmergencyMode = CommandSet.LastResult
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryEmergencyStatus(busAddress)
				CommandSet.ChannelEmergencyTable(addr).EmergencyStatus = CommandSet.LastResult
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryFailureStatus(busAddress)
				CommandSet.ChannelEmergencyTable(addr).FailureStatus = CommandSet.LastResult
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryBatteryCharge(busAddress)
				CommandSet.ChannelEmergencyTable(addr).BatteryCharge = CommandSet.LastResult
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryDurationTestResult(busAddress)
				CommandSet.ChannelEmergencyTable(addr).DurationTestResult = CommandSet.LastResult
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryLampEmergencyTime(busAddress)
				CommandSet.ChannelEmergencyTable(addr).LampEmergencyTime = CommandSet.LastResult
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryLampTotalOperationTime(busAddress)
				CommandSet.ChannelEmergencyTable(addr).LampTotalOperationTime = CommandSet.LastResult
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryRatedDuration(busAddress)
				CommandSet.ChannelEmergencyTable(addr).RatedDuration = CommandSet.LastResult
				MainFormHelper.HideWaitCircle()
			ElseIf CommandSet.ChannelStates(addr).DeviceType = 7 Then
				MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingQuerySwitchStatus(busAddress)
				CommandSet.ChannelSwitchingTable(addr).SwitchStatus = CommandSet.LastResult
				MainFormHelper.HideWaitCircle()
			End If
		End Sub

		''' <summary>
		''' Turns the cached status values into label texts. GearStatus gets eight bit labels; type
		''' 1 adds three more groups of eight bits and four scaled values, and type 7 shows bits 2
		''' and 3 of SwitchStatus. A bit label reads GetString(38996) when the bit is set and
		''' GetString(39006) when it is clear.
		''' </summary>
		Public Sub ShowStatusFlags(ByVal addr As Byte)
			Dim labels As Label()
			Dim value As Short = CShort(CommandSet.ChannelStates(addr).GearStatus)
			labels = New Label() {My.Forms.MainForm.Label_Status102_Gear_b0, My.Forms.MainForm.Label_Status102_Gear_b1, My.Forms.MainForm.Label_Status102_Gear_b2, My.Forms.MainForm.Label_Status102_Gear_b3, My.Forms.MainForm.Label_Status102_Gear_b4, My.Forms.MainForm.Label_Status102_Gear_b5, My.Forms.MainForm.Label_Status102_Gear_b6, My.Forms.MainForm.Label_Status102_Gear_b7}
			' A negative value (failed read) sets all eight labels to GetString(36178); otherwise label
			' n shows bit n. Example: 5 sets bits 0 and 2.
			If value < 0 Then
				For index As Integer = 0 To labels.Length - 1
					labels(index).Text = StringTable.GetString(36178)
				Next
			Else
				For bit As Integer = 0 To 7
					If (value And (1 << bit)) <> 0 Then
						labels(bit).Text = StringTable.GetString(38996)
					Else
						labels(bit).Text = StringTable.GetString(39006)
					End If
				Next
			End If
			' Type 1 shows its three flag bytes with the same per-bit rule. Its four one-byte
			' values then show GetString(36178) when negative and their own text above 254.
			If CommandSet.ChannelStates(addr).DeviceType = 1 Then
				value = CShort(CommandSet.ChannelEmergencyTable(addr).EmergencyMode)
				labels = New Label() {My.Forms.MainForm.Label_Status202_OperatingMode_b0, My.Forms.MainForm.Label_Status202_OperatingMode_b1, My.Forms.MainForm.Label_Status202_OperatingMode_b2, My.Forms.MainForm.Label_Status202_OperatingMode_b3, My.Forms.MainForm.Label_Status202_OperatingMode_b4, My.Forms.MainForm.Label_Status202_OperatingMode_b5, My.Forms.MainForm.Label_Status202_OperatingMode_b6, My.Forms.MainForm.Label_Status202_OperatingMode_b7}
				If value < 0 Then
					For index As Integer = 0 To labels.Length - 1
						labels(index).Text = StringTable.GetString(36178)
					Next
				Else
					For bit As Integer = 0 To 7
						If (value And (1 << bit)) <> 0 Then
							labels(bit).Text = StringTable.GetString(38996)
						Else
							labels(bit).Text = StringTable.GetString(39006)
						End If
					Next
				End If
				value = CShort(CommandSet.ChannelEmergencyTable(addr).EmergencyStatus)
				labels = New Label() {My.Forms.MainForm.Label_Status202_LightingStatus_b0, My.Forms.MainForm.Label_Status202_LightingStatus_b1, My.Forms.MainForm.Label_Status202_LightingStatus_b2, My.Forms.MainForm.Label_Status202_LightingStatus_b3, My.Forms.MainForm.Label_Status202_LightingStatus_b4, My.Forms.MainForm.Label_Status202_LightingStatus_b5, My.Forms.MainForm.Label_Status202_LightingStatus_b6, My.Forms.MainForm.Label_Status202_LightingStatus_b7}
				If value < 0 Then
					For index As Integer = 0 To labels.Length - 1
						labels(index).Text = StringTable.GetString(36178)
					Next
				Else
					For bit As Integer = 0 To 7
						If (value And (1 << bit)) <> 0 Then
							labels(bit).Text = StringTable.GetString(38996)
						Else
							labels(bit).Text = StringTable.GetString(39006)
						End If
					Next
				End If
				value = CShort(CommandSet.ChannelEmergencyTable(addr).FailureStatus)
				labels = New Label() {My.Forms.MainForm.Label_Status202_Faults_b0, My.Forms.MainForm.Label_Status202_Faults_b1, My.Forms.MainForm.Label_Status202_Faults_b2, My.Forms.MainForm.Label_Status202_Faults_b3, My.Forms.MainForm.Label_Status202_Faults_b4, My.Forms.MainForm.Label_Status202_Faults_b5, My.Forms.MainForm.Label_Status202_Faults_b6, My.Forms.MainForm.Label_Status202_Faults_b7}
				If value < 0 Then
					For index As Integer = 0 To labels.Length - 1
						labels(index).Text = StringTable.GetString(36178)
					Next
				Else
					For bit As Integer = 0 To 7
						If (value And (1 << bit)) <> 0 Then
							labels(bit).Text = StringTable.GetString(38996)
						Else
							labels(bit).Text = StringTable.GetString(39006)
						End If
					Next
				End If
				' A charge of 0 to 254 becomes a percentage rounded to one decimal, so 127 gives
				' 50.
				value = CShort(CommandSet.ChannelEmergencyTable(addr).BatteryCharge)
				If value < 0 Then
					My.Forms.MainForm.Label_Status202_BatteryChargingState.Text = StringTable.GetString(36178)
				ElseIf value > 254 Then
					My.Forms.MainForm.Label_Status202_BatteryChargingState.Text = StringTable.GetString(37266)
				Else
					My.Forms.MainForm.Label_Status202_BatteryChargingState.Text = CStr(Math.Round(value * 100 / 254, 1)) & StringTable.GetString(39014)
				End If
				' Duration values count in steps of 2, so 30 shows 60 before GetString(37822).
				' RatedDuration uses the same scale and texts.
				value = CShort(CommandSet.ChannelEmergencyTable(addr).DurationTestResult)
				If value < 0 Then
					My.Forms.MainForm.Label_Status202_TimeSpanDurationTest.Text = StringTable.GetString(36178)
				ElseIf value > 254 Then
					My.Forms.MainForm.Label_Status202_TimeSpanDurationTest.Text = StringTable.GetString(39022)
				Else
					My.Forms.MainForm.Label_Status202_TimeSpanDurationTest.Text = CStr(value * 2) & StringTable.GetString(37822)
				End If
				value = CShort(CommandSet.ChannelEmergencyTable(addr).LampEmergencyTime)
				If value < 0 Then
					My.Forms.MainForm.Label_Status202_LampBurningHours.Text = StringTable.GetString(36178)
				ElseIf value > 254 Then
					My.Forms.MainForm.Label_Status202_LampBurningHours.Text = StringTable.GetString(39042)
				Else
					My.Forms.MainForm.Label_Status202_LampBurningHours.Text = CStr(value) & StringTable.GetString(39058)
				End If
				' The total time counts in steps of 4, so 10 shows 40. The emergency time is shown
				' unscaled, and both are followed by GetString(39058).
				value = CShort(CommandSet.ChannelEmergencyTable(addr).LampTotalOperationTime)
				If value < 0 Then
					My.Forms.MainForm.Label_Status202_TotalLampBurningHours.Text = StringTable.GetString(36178)
				ElseIf value > 254 Then
					My.Forms.MainForm.Label_Status202_TotalLampBurningHours.Text = StringTable.GetString(39066)
				Else
					My.Forms.MainForm.Label_Status202_TotalLampBurningHours.Text = CStr(value * 4) & StringTable.GetString(39058)
				End If
				value = CShort(CommandSet.ChannelEmergencyTable(addr).RatedDuration)
				If value < 0 Then
					My.Forms.MainForm.Label_Status202_RatedDuration.Text = StringTable.GetString(36178)
				ElseIf value > 254 Then
					My.Forms.MainForm.Label_Status202_RatedDuration.Text = StringTable.GetString(39022)
				Else
					My.Forms.MainForm.Label_Status202_RatedDuration.Text = CStr(value * 2) & StringTable.GetString(37822)
				End If
			ElseIf CommandSet.ChannelStates(addr).DeviceType = 7 Then
				' Only bits 2 and 3 count: value And 12 gives 0, 4, 8 or 12, each with its own
				' text. Example: 13 masks to 12.
				value = CShort(CommandSet.ChannelSwitchingTable(addr).SwitchStatus)
				If value < 0 Then
					My.Forms.MainForm.Label_Status208_SwitchStatus_b2_3.Text = StringTable.GetString(36178)
				Else
					value = CShort(value And 12)
					If value = 0 Then
						My.Forms.MainForm.Label_Status208_SwitchStatus_b2_3.Text = StringTable.GetString(39084)
					ElseIf value = 4 Then
						My.Forms.MainForm.Label_Status208_SwitchStatus_b2_3.Text = StringTable.GetString(39120)
					ElseIf value = 8 Then
						My.Forms.MainForm.Label_Status208_SwitchStatus_b2_3.Text = StringTable.GetString(39158)
					ElseIf value = 12 Then
						My.Forms.MainForm.Label_Status208_SwitchStatus_b2_3.Text = StringTable.GetString(39198)
					End If
				End If
			End If
		End Sub

		''' <summary>
		''' Reads bank 201 in full, position 0 as the length and then positions 1 up to that length
		''' in order.
		''' </summary>
		Public Sub ReadPowerSupplyBlock(ByVal busAddress As Byte, ByVal addr As Byte)
			MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))
			CommandSet.SetDtr1(201)
			CommandSet.SetDtr0(0)
			CommandSet.ChannelStates(addr).MemoryBank201(0) = CommandSet.ReadMemoryLocation(busAddress)
			Dim cnt As UShort
			Dim length As Integer = CommandSet.ChannelStates(addr).MemoryBank201(0)
			' MemoryBank201(0) is the block length. The rest is read only when at least 6 entries follow,
			' because ShowPowerSupplyBlock reads up to MemoryBank201(6). A shorter block leaves MemoryBank201(1) onward
			' holding earlier values.
			If length >= 6 Then
				' Progress is cnt * 100 / length, so length 6 at cnt 3 gives 50.
				For cnt = 1 To CUShort(length)
					CommandSet.ChannelStates(addr).MemoryBank201(cnt) = CommandSet.ReadMemoryLocation(busAddress)
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt((cnt * 100) / length)
				Next
			End If
			MainFormHelper.HideWaitCircle()
		End Sub

		Public Sub ShowPowerSupplyBlock(ByVal addr As Byte)
			' Position 6 is the flag that SaveCurrentTab writes as 1 or 0. Any other stored value
			' unticks the box.
			If CommandSet.ChannelStates(addr).MemoryBank201(6) = 1 Then
				My.Forms.MainForm.CheckBox_B250_EnablePS.Checked = True
			Else
				My.Forms.MainForm.CheckBox_B250_EnablePS.Checked = False
			End If
			' Values below 50 show GetString(36178).
			If CommandSet.ChannelStates(addr).MemoryBank201(4) >= 50 Then
				My.Forms.MainForm.Label_B250_Guaranteed_output_current.Text = CStr(CommandSet.ChannelStates(addr).MemoryBank201(4))
			Else
				My.Forms.MainForm.Label_B250_Guaranteed_output_current.Text = StringTable.GetString(36178)
			End If
			If CommandSet.ChannelStates(addr).MemoryBank201(5) >= 50 Then
				My.Forms.MainForm.Label_B250_Maximum_output_current.Text = CStr(CommandSet.ChannelStates(addr).MemoryBank201(5))
			Else
				My.Forms.MainForm.Label_B250_Maximum_output_current.Text = StringTable.GetString(36178)
			End If
		End Sub

		Public Sub ReadLuminaireBlock(ByVal busAddress As Byte, ByVal addr As Byte)
			MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))
			CommandSet.SetDtr1(1)
			CommandSet.SetDtr0(0)
			CommandSet.ChannelStates(addr).MemoryBank1(0) = CommandSet.ReadMemoryLocation(busAddress)
			Dim cnt As UShort
			Dim length As Integer = CommandSet.ChannelStates(addr).MemoryBank1(0)
			' 119 is the last position ShowLuminaireBlock reads without checking MemoryBank1(0). Later
			' fields are checked against MemoryBank1(0) one at a time.
			If length >= 119 Then
				' Reads positions 1 up to the length in order, with the same progress formula as
				' the bank 201 read.
				For cnt = 1 To CUShort(length)
					CommandSet.ChannelStates(addr).MemoryBank1(cnt) = CommandSet.ReadMemoryLocation(busAddress)
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt((cnt * 100) / length)
				Next
			End If
			MainFormHelper.HideWaitCircle()
		End Sub

		Public Sub ShowLuminaireBlock(ByVal addr As Byte)
			' ToBase256String takes an inclusive range of positions in MemoryBank1. These three
			' fields are shown as returned, with no range check.
			My.Forms.MainForm.Label_B251_Luminaire_gtin.Text = ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 3, 8)
			My.Forms.MainForm.Label_B251_Luminaire_iden_num.Text = ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 9, 16)
			My.Forms.MainForm.Label_B251_Format_id.Text = ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 17, 18)
			' MemoryBank1(19) up to 99 and MemoryBank1(20) up to 53 are shown. Negative or larger values show
			' GetString(36178).
			If CommandSet.ChannelStates(addr).MemoryBank1(19) >= 0 And CommandSet.ChannelStates(addr).MemoryBank1(20) >= 0 Then
				If CommandSet.ChannelStates(addr).MemoryBank1(19) <= 99 And CommandSet.ChannelStates(addr).MemoryBank1(20) <= 53 Then
					My.Forms.MainForm.Label_B251_Luminaire_Date.Text = CStr(CommandSet.ChannelStates(addr).MemoryBank1(19)) & StringTable.GetString(36644) & CStr(CommandSet.ChannelStates(addr).MemoryBank1(20)) & StringTable.GetString(39240)
				Else
					My.Forms.MainForm.Label_B251_Luminaire_Date.Text = StringTable.GetString(36178)
				End If
			Else
				My.Forms.MainForm.Label_B251_Luminaire_Date.Text = StringTable.GetString(36178)
			End If
			' ToBase256String returns text that CULng parses for the range checks. 65535 or more
			' shows GetString(36178).
			Dim value As ULong = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 21, 22))
			If value > 65534UL Then
				My.Forms.MainForm.Label_B251_Nominal_input_power.Text = StringTable.GetString(36178)
			Else
				My.Forms.MainForm.Label_B251_Nominal_input_power.Text = CStr(value)
			End If
			value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 23, 24))
			If value > 65534UL Then
				My.Forms.MainForm.Label_B251_Power_at_minimum_dim_level.Text = StringTable.GetString(36178)
			Else
				My.Forms.MainForm.Label_B251_Power_at_minimum_dim_level.Text = CStr(value)
			End If
			value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 25, 26))
			' Mains voltages are shown only from 90 to 480; anything outside that shows
			' GetString(36178).
			If value < 90 Or value > 480 Then
				My.Forms.MainForm.Label_B251_Nominal_minimum_AC_mains_voltage.Text = StringTable.GetString(36178)
			Else
				My.Forms.MainForm.Label_B251_Nominal_minimum_AC_mains_voltage.Text = CStr(value)
			End If
			value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 27, 28))
			If value < 90 Or value > 480 Then
				My.Forms.MainForm.Label_B251_Nominal_maximum_AC_mains_voltage.Text = StringTable.GetString(36178)
			Else
				My.Forms.MainForm.Label_B251_Nominal_maximum_AC_mains_voltage.Text = CStr(value)
			End If
			value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 29, 31))
			' Three positions can hold up to 16777215, and that value also shows GetString(36178).
			If value > 16777214UL Then
				My.Forms.MainForm.Label_B251_Nominal_light_output.Text = StringTable.GetString(36178)
			Else
				My.Forms.MainForm.Label_B251_Nominal_light_output.Text = CStr(value)
			End If
			value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 32, 32))
			' CRI above 100 and CCT above 17000 show GetString(36178); neither has a lower limit.
			If value > 100 Then
				My.Forms.MainForm.Label_B251_CRI.Text = StringTable.GetString(36178)
			Else
				My.Forms.MainForm.Label_B251_CRI.Text = CStr(value)
			End If
			value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 33, 34))
			If value > 17000 Then
				My.Forms.MainForm.Label_B251_CCT.Text = StringTable.GetString(36178)
			Else
				My.Forms.MainForm.Label_B251_CCT.Text = CStr(value)
			End If
			My.Forms.MainForm.Label_B251_Light_distribution_type.Text = ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 35, 35)
			' The two text fields cover positions 36 to 119 with no length check here. They depend
			' on the minimum length that ReadLuminaireBlock and ShowDeviceVersion both demand.
			My.Forms.MainForm.Label_B251_Luminaire_body_colour.Text = ValueFormatter.DecodeAsciiField(CommandSet.ChannelStates(addr).MemoryBank1, 36, 59)
			My.Forms.MainForm.Label_B251_Luminaire_identification.Text = ValueFormatter.DecodeAsciiField(CommandSet.ChannelStates(addr).MemoryBank1, 60, 119)
			' Each optional text is shown only when MemoryBank1(0) reaches its last position (143, 175, 191
			' or 193). A shorter block leaves the label's earlier text in place.
			If CommandSet.ChannelStates(addr).MemoryBank1(0) >= 143 Then
				My.Forms.MainForm.Label_B251_Light_distribution.Text = ValueFormatter.DecodeAsciiField(CommandSet.ChannelStates(addr).MemoryBank1, 120, 143)
			End If
			If CommandSet.ChannelStates(addr).MemoryBank1(0) >= 175 Then
				My.Forms.MainForm.Label_B251_OEM_name.Text = ValueFormatter.DecodeAsciiField(CommandSet.ChannelStates(addr).MemoryBank1, 144, 175)
			End If
			If CommandSet.ChannelStates(addr).MemoryBank1(0) >= 191 Then
				My.Forms.MainForm.Label_B251_Customer_stocking_number.Text = ValueFormatter.DecodeAsciiField(CommandSet.ChannelStates(addr).MemoryBank1, 176, 191)
			End If
			If CommandSet.ChannelStates(addr).MemoryBank1(0) >= 193 Then
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank1, 192, 193))
				If value > 65534UL Then
					My.Forms.MainForm.Label_B251_Lamp_current_max.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B251_Lamp_current_max.Text = CStr(value)
				End If
			End If
		End Sub

		Public Sub ReadMeasurementBlock(ByVal busAddress As Byte, ByVal addr As Byte)
			MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))
			CommandSet.SetDtr1(202)
			CommandSet.SetDtr0(0)
			CommandSet.ChannelStates(addr).MemoryBank202(0) = CommandSet.ReadMemoryLocation(busAddress)
			Dim cnt As UShort
			Dim length As Integer = CommandSet.ChannelStates(addr).MemoryBank202(0)
			' A bank shorter than 15 is skipped while the other two are still read; 15 is the last
			' position ShowMeasurementBlock uses. Progress for this bank runs to 30, so length 15
			' at cnt 15 gives 30.
			If length >= 15 Then
				For cnt = 1 To CUShort(length)
					CommandSet.ChannelStates(addr).MemoryBank202(cnt) = CommandSet.ReadMemoryLocation(busAddress)
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt((cnt * 30) / length)
				Next
			End If
			CommandSet.SetDtr1(203)
			CommandSet.SetDtr0(0)
			CommandSet.ChannelStates(addr).MemoryBank203(0) = CommandSet.ReadMemoryLocation(busAddress)
			length = CommandSet.ChannelStates(addr).MemoryBank203(0)
			If length >= 15 Then
				For cnt = 1 To CUShort(length)
					CommandSet.ChannelStates(addr).MemoryBank203(cnt) = CommandSet.ReadMemoryLocation(busAddress)
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt((cnt * 30) / length + 30) '30 percent to 60
				Next
			End If
			CommandSet.SetDtr1(204)
			CommandSet.SetDtr0(0)
			CommandSet.ChannelStates(addr).MemoryBank204(0) = CommandSet.ReadMemoryLocation(busAddress)
			length = CommandSet.ChannelStates(addr).MemoryBank204(0)
			If length >= 15 Then
				For cnt = 1 To CUShort(length)
					CommandSet.ChannelStates(addr).MemoryBank204(cnt) = CommandSet.ReadMemoryLocation(busAddress)
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt((cnt * 40) / length + 60) '60 percent to 100
				Next
			End If
			MainFormHelper.HideWaitCircle()
		End Sub

		Public Sub ShowMeasurementBlock(ByVal addr As Byte)
			Try
				Dim scale As Byte
				' Power comes from positions 12 to 15 and energy from positions 5 to 10 of each
				' bank. The active, apparent and load-side labels use banks 202, 203 and 204 with
				' identical rules.
				Dim value As ULong = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank202, 12, 15))
				' Values above 4294967293 show GetString(36178), and the six-position energy
				' fields use the same limit.
				If value > 4294967293UL Then
					My.Forms.MainForm.Label_B252_Active_Power.Text = StringTable.GetString(36178)
				Else
					' The scale byte, at position 11 for power and 4 for energy, is a power of
					' ten. Scales 0 to 6 multiply, and 250 to 255 divide by 10 ^ (256 - scale).
					' Example: 1234 with scale 254 gives 12.34. Any other scale shows GetString(36178).
					scale = CByte(CommandSet.ChannelStates(addr).MemoryBank202(11))
					If scale >= 0 And scale <= 6 Then
						My.Forms.MainForm.Label_B252_Active_Power.Text = CStr(value * 10 ^ scale)
					ElseIf scale >= 250 And scale <= 255 Then
						My.Forms.MainForm.Label_B252_Active_Power.Text = CStr(Math.Round(value / 10 ^ (255 - scale + 1), 3))
					Else
						My.Forms.MainForm.Label_B252_Active_Power.Text = StringTable.GetString(36178)
					End If
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank202, 5, 10))
				If value > 4294967293UL Then
					My.Forms.MainForm.Label_B252_Active_Energy.Text = StringTable.GetString(36178)
				Else
					scale = CByte(CommandSet.ChannelStates(addr).MemoryBank202(4))
					If scale >= 0 And scale <= 6 Then
						My.Forms.MainForm.Label_B252_Active_Energy.Text = CStr(value * 10 ^ scale)
					ElseIf scale >= 250 And scale <= 255 Then
						' Energy is also divided by 1000 and rounded to six places. Example: 5000
						' with scale 253 gives 5000 / (10 ^ 3 * 1000) = 0.005. Scales 0 to 6
						' multiply without the 1000.
						My.Forms.MainForm.Label_B252_Active_Energy.Text = CStr(Math.Round(value / (10 ^ (255 - scale + 1) * 1000), 6))
					Else
						My.Forms.MainForm.Label_B252_Active_Energy.Text = StringTable.GetString(36178)
					End If
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank203, 12, 15))
				If value > 4294967293UL Then
					My.Forms.MainForm.Label_B252_Apparent_Power.Text = StringTable.GetString(36178)
				Else
					scale = CByte(CommandSet.ChannelStates(addr).MemoryBank203(11))
					If scale >= 0 And scale <= 6 Then
						My.Forms.MainForm.Label_B252_Apparent_Power.Text = CStr(value * 10 ^ scale)
					ElseIf scale >= 250 And scale <= 255 Then
						My.Forms.MainForm.Label_B252_Apparent_Power.Text = CStr(Math.Round(value / 10 ^ (255 - scale + 1), 3))
					Else
						My.Forms.MainForm.Label_B252_Apparent_Power.Text = StringTable.GetString(36178)
					End If
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank203, 5, 10))
				If value > 4294967293UL Then
					My.Forms.MainForm.Label_B252_Apparent_Energy.Text = StringTable.GetString(36178)
				Else
					scale = CByte(CommandSet.ChannelStates(addr).MemoryBank203(4))
					If scale >= 0 And scale <= 6 Then
						My.Forms.MainForm.Label_B252_Apparent_Energy.Text = CStr(value * 10 ^ scale)
					ElseIf scale >= 250 And scale <= 255 Then
						My.Forms.MainForm.Label_B252_Apparent_Energy.Text = CStr(Math.Round(value / (10 ^ (255 - scale + 1) * 1000), 6))
					Else
						My.Forms.MainForm.Label_B252_Apparent_Energy.Text = StringTable.GetString(36178)
					End If
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank204, 12, 15))
				If value > 4294967293UL Then
					My.Forms.MainForm.Label_B252_Active_Power_Load_side.Text = StringTable.GetString(36178)
				Else
					scale = CByte(CommandSet.ChannelStates(addr).MemoryBank204(11))
					If scale >= 0 And scale <= 6 Then
						My.Forms.MainForm.Label_B252_Active_Power_Load_side.Text = CStr(value * 10 ^ scale)
					ElseIf scale >= 250 And scale <= 255 Then
						My.Forms.MainForm.Label_B252_Active_Power_Load_side.Text = CStr(Math.Round(value / 10 ^ (255 - scale + 1), 3))
					Else
						My.Forms.MainForm.Label_B252_Active_Power_Load_side.Text = StringTable.GetString(36178)
					End If
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank204, 5, 10))
				If value > 4294967293UL Then
					My.Forms.MainForm.Label_B252_Active_Energy_Load_side.Text = StringTable.GetString(36178)
				Else
					scale = CByte(CommandSet.ChannelStates(addr).MemoryBank204(4))
					If scale >= 0 And scale <= 6 Then
						My.Forms.MainForm.Label_B252_Active_Energy_Load_side.Text = CStr(value * 10 ^ scale)
					ElseIf scale >= 250 And scale <= 255 Then
						My.Forms.MainForm.Label_B252_Active_Energy_Load_side.Text = CStr(Math.Round(value / (10 ^ (255 - scale + 1) * 1000), 6))
					Else
						My.Forms.MainForm.Label_B252_Active_Energy_Load_side.Text = StringTable.GetString(36178)
					End If
				End If
			Catch ex As Exception
			End Try
		End Sub

		''' <summary>
		''' Reads banks 205, 206 and 207 the same way as ReadMeasurementBlock. Each bank is skipped
		''' on its own when it is shorter than its minimum.
		''' </summary>
		Public Sub ReadOperatingBlock(ByVal busAddress As Byte, ByVal addr As Byte)
			MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))
			CommandSet.SetDtr1(205)
			CommandSet.SetDtr0(0)
			CommandSet.ChannelStates(addr).MemoryBank205(0) = CommandSet.ReadMemoryLocation(busAddress)
			Dim cnt As UShort
			Dim length As Integer = CommandSet.ChannelStates(addr).MemoryBank205(0)
			' Minimum lengths 28, 32 and 7 are the last positions ShowOperatingBlock reads from
			' MemoryBank205, MemoryBank206 and MemoryBank207.
			If length >= 28 Then
				For cnt = 1 To CUShort(length)
					CommandSet.ChannelStates(addr).MemoryBank205(cnt) = CommandSet.ReadMemoryLocation(busAddress)
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt((cnt * 30) / length + 0)
				Next
			End If
			CommandSet.SetDtr1(206)
			CommandSet.SetDtr0(0)
			CommandSet.ChannelStates(addr).MemoryBank206(0) = CommandSet.ReadMemoryLocation(busAddress)
			length = CommandSet.ChannelStates(addr).MemoryBank206(0)
			If length >= 32 Then
				For cnt = 1 To CUShort(length)
					CommandSet.ChannelStates(addr).MemoryBank206(cnt) = CommandSet.ReadMemoryLocation(busAddress)
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt((cnt * 30) / length + 30) '30 percent to 60
				Next
			End If
			CommandSet.SetDtr1(207)
			CommandSet.SetDtr0(0)
			CommandSet.ChannelStates(addr).MemoryBank207(0) = CommandSet.ReadMemoryLocation(busAddress)
			length = CommandSet.ChannelStates(addr).MemoryBank207(0)
			If length >= 7 Then
				For cnt = 1 To CUShort(length)
					CommandSet.ChannelStates(addr).MemoryBank207(cnt) = CommandSet.ReadMemoryLocation(busAddress)
					My.Forms.MainForm.WaitCircle_ProgressBar.Value = CInt((cnt * 40) / length + 60) '60 percent to 100
				Next
			End If
			MainFormHelper.HideWaitCircle()
		End Sub

		Public Sub ShowOperatingBlock(ByVal addr As Byte)
			Try
				' Four-position times are seconds shown as hours to two decimals, so 7200 gives 2.
				' Values above 4294967294 show GetString(36178).
				Dim value As ULong = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 4, 7))
				If value > 4294967294UL Then
					My.Forms.MainForm.Label_B253_Operating_time.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Operating_time.Text = CStr(Math.Round(value / 3600, 2))
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 8, 10))
				If value > 16777214UL Then
					My.Forms.MainForm.Label_B253_Start_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Start_counter.Text = CStr(value)
				End If
				' Voltages are stored in tenths, so 2301 gives 230.1. 65534 and 65535 show
				' GetString(36178).
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 11, 12))
				If value > 65533UL Then
					My.Forms.MainForm.Label_B253_Supply_voltage.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Supply_voltage.Text = CStr(Math.Round(value / 10, 1))
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 13, 13))
				If value > 253UL Then
					My.Forms.MainForm.Label_B253_Supply_voltage_frequency.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Supply_voltage_frequency.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 14, 14))
				If value > 100 Then
					My.Forms.MainForm.Label_B253_Powerfactor.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Powerfactor.Text = CStr(value)
				End If
				' Single-position condition flags show 0 or 1, and anything larger shows
				' GetString(36178). The counter that follows each flag shows 0 to 254.
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 15, 15))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Overall_failure_condition.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Overall_failure_condition.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 16, 16))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Overall_failure_condition_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Overall_failure_condition_counter.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 17, 17))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Supply_undervoltage.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Supply_undervoltage.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 18, 18))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Supply_undervoltage_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Supply_undervoltage_counter.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 19, 19))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Supply_overvoltage.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Supply_overvoltage.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 20, 20))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Supply_overvoltage_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Supply_overvoltage_counter.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 21, 21))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Output_power_limitation.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Output_power_limitation.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 22, 22))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Output_power_limitation_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Output_power_limitation_counter.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 23, 23))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Thermal_derating.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Thermal_derating.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 24, 24))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Thermal_derating_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Thermal_derating_counter.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 25, 25))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Thermal_shutdown.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Thermal_shutdown.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 26, 26))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Thermal_shutdown_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Thermal_shutdown_counter.Text = CStr(value)
				End If
				value = CByte(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 27, 27))
				If value > 253UL Then
					My.Forms.MainForm.Label_B253_Temperature.Text = StringTable.GetString(36178)
				ElseIf value >= 60 Then
					' Stored with an offset of 60, so 85 gives 25. Values below 60 show GetString(36644)
					' before 60 - value, so 50 gives that text followed by 10. CByte fails above
					' 255 and ends the method in the Catch.
					My.Forms.MainForm.Label_B253_Temperature.Text = CStr(value - 60)
				Else
					My.Forms.MainForm.Label_B253_Temperature.Text = StringTable.GetString(36644) & CStr(60 - value)
				End If
				' Output current is a percentage from 0 to 100.
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank205, 28, 28))
				If value > 100 Then
					My.Forms.MainForm.Label_B253_Output_current_percentage.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Output_current_percentage.Text = CStr(value)
				End If
				' Bank 206 repeats the bank 205 patterns for the light source: three-position
				' counters, four-position times in hours, voltage in tenths, and flag and counter
				' pairs.
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 4, 6))
				If value > 16777214UL Then
					My.Forms.MainForm.Label_B253_Light_Start_counter_resettable.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Start_counter_resettable.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 7, 9))
				If value > 16777214UL Then
					My.Forms.MainForm.Label_B253_Light_Start_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Start_counter.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 10, 13))
				If value > 4294967294UL Then
					My.Forms.MainForm.Label_B253_Light_On_time_resettable.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_On_time_resettable.Text = CStr(Math.Round(value / 3600, 2))
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 14, 17))
				If value > 4294967294UL Then
					My.Forms.MainForm.Label_B253_Light_On_time.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_On_time.Text = CStr(Math.Round(value / 3600, 2))
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 18, 19))
				If value > 65533UL Then
					My.Forms.MainForm.Label_B253_Light_Light_source_voltage.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Light_source_voltage.Text = CStr(Math.Round(value / 10, 1))
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 20, 21))
				If value > 65533UL Then
					My.Forms.MainForm.Label_B253_Light_Light_source_current.Text = StringTable.GetString(36178)
				Else
					' Light source current is shown unscaled, unlike the voltage above it.
					My.Forms.MainForm.Label_B253_Light_Light_source_current.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 22, 22))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Light_Overall_failure_condition.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Overall_failure_condition.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 23, 23))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Light_Overall_failure_condition_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Overall_failure_condition_counter.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 24, 24))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Light_Short_circuit.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Short_circuit.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 25, 25))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Light_Short_circuit_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Short_circuit_counter.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 26, 26))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Light_Open_circuit.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Open_circuit.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 27, 27))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Light_Open_circuit_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Open_circuit_counter.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 28, 28))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Light_Thermal_derating.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Thermal_derating.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 29, 29))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Light_Thermal_derating_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Thermal_derating_counter.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 30, 30))
				If value > 1 Then
					My.Forms.MainForm.Label_B253_Light_Thermal_shutdown.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Thermal_shutdown.Text = CStr(value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 31, 31))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Light_Thermal_shutdown_counter.Text = StringTable.GetString(36178)
				Else
					My.Forms.MainForm.Label_B253_Light_Thermal_shutdown_counter.Text = CStr(value)
				End If
				' The same offset-of-60 rule as the gear temperature applies; 254 and 255 show
				' GetString(36178).
				value = CByte(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank206, 32, 32))
				If value > 253UL Then
					My.Forms.MainForm.Label_B253_Light_Temperature.Text = StringTable.GetString(36178)
				ElseIf value >= 60 Then
					My.Forms.MainForm.Label_B253_Light_Temperature.Text = CStr(value - 60)
				Else
					My.Forms.MainForm.Label_B253_Light_Temperature.Text = StringTable.GetString(36644) & CStr(60 - value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank207, 4, 4))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Median_useful_Luminaire_life.Text = StringTable.GetString(36178)
				Else
					' Luminaire life counts in thousands, so 50 shows 50000.
					My.Forms.MainForm.Label_B253_Median_useful_Luminaire_life.Text = CStr(value * 1000)
				End If
				' The reference temperature accepts values up to 254, one more than the two other
				' temperatures, with the same offset of 60.
				value = CByte(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank207, 5, 5))
				If value > 254UL Then
					My.Forms.MainForm.Label_B253_Controlgear_reference_temp.Text = StringTable.GetString(36178)
				ElseIf value >= 60 Then
					My.Forms.MainForm.Label_B253_Controlgear_reference_temp.Text = CStr(value - 60)
				Else
					My.Forms.MainForm.Label_B253_Controlgear_reference_temp.Text = StringTable.GetString(36644) & CStr(60 - value)
				End If
				value = CULng(ValueFormatter.ToBase256String(CommandSet.ChannelStates(addr).MemoryBank207, 6, 7))
				If value > 65534UL Then
					My.Forms.MainForm.Label_B253_Median_useful_Lightsource_starts.Text = StringTable.GetString(36178)
				Else
					' Starts count in hundreds, so 250 shows 25000; 65535 shows GetString(36178).
					My.Forms.MainForm.Label_B253_Median_useful_Lightsource_starts.Text = CStr(value * 100)
				End If
			Catch ex As Exception
			End Try
		End Sub
	End Module
End Namespace
