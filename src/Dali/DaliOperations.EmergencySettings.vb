Imports TextResources
Imports App.Panels
Imports Device.Protocol

Namespace Dali
	Partial Module DaliOperations
		''' <summary>
		''' Writes each non-empty timer box, then reads all the timers back. Val takes the leading
		''' number, so "12x" gives 12. CByte rounds and fails outside 0 to 255, and the empty Catch
		''' then skips the remaining writes and the read-back.
		''' </summary>
		Public Sub WriteEmergencyTimers()
			' The Try covers every write and the read-back, so one bad box stops the write and
			' leaves the boxes showing whatever was typed.
			Try
				' timerValue is shared by the four blocks, and each block sets it before use, so
				' nothing carries over from a skipped box.
				Dim timerValue As Byte
				If My.Forms.MainForm.T202_TextBox_ProlongTime.Text <> "" Then
					timerValue = CByte(Val(My.Forms.MainForm.T202_TextBox_ProlongTime.Text))
					' Each store has its own SetDtr0 and EnableDeviceType(1) pair right before it,
					' so any block can be removed or reordered without the store picking up
					' another block's value.
					CommandSet.SetDtr0(timerValue)
					CommandSet.EnableDeviceType(1)
					CommandSet.EmergencyStoreProlongTime(CommandSet.SelectedAddress)
				End If
				If My.Forms.MainForm.T202_TextBox_FunctionInterval.Text <> "" Then
					timerValue = CByte(Val(My.Forms.MainForm.T202_TextBox_FunctionInterval.Text))
					' Raised to at least 1. ShowEmergencySettings shows values below 1 as an empty
					' box, and an empty box writes nothing.
					If timerValue < 1 Then
						timerValue = 1
					End If
					CommandSet.SetDtr0(timerValue)
					CommandSet.EnableDeviceType(1)
					CommandSet.EmergencyStoreFunctionTestInterval(CommandSet.SelectedAddress)
				End If
				If My.Forms.MainForm.T202_TextBox_DurationInterval.Text <> "" Then
					timerValue = CByte(Val(My.Forms.MainForm.T202_TextBox_DurationInterval.Text))
					' Capped at 97, the same cap ShowEmergencySettings applies.
					If timerValue > 97 Then
						timerValue = 97
					End If
					CommandSet.SetDtr0(timerValue)
					CommandSet.EnableDeviceType(1)
					CommandSet.EmergencyStoreDurationTestInterval(CommandSet.SelectedAddress)
				End If
				If My.Forms.MainForm.T202_TextBox_TestDelayTime.Text <> "" Then
					' The TestDelayTime box feeds TestExecutionTimeout and is neither raised nor
					' capped, so 0 and 255 go out as typed.
					timerValue = CByte(Val(My.Forms.MainForm.T202_TextBox_TestDelayTime.Text))
					CommandSet.SetDtr0(timerValue)
					CommandSet.EnableDeviceType(1)
					CommandSet.EmergencyStoreTestExecutionTimeout(CommandSet.SelectedAddress)
				End If
				' The device's stored values replace the cached table, and the boxes are then
				' redrawn from it, clamped, so they show what the device reports rather than what
				' was typed. Writes go to SelectedAddress while the table is indexed by
				' CurrentSlot, so both must name the same device.
				ReadEmergencySettings(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
				ShowEmergencySettings(CommandSet.CurrentSlot)
			Catch ex As Exception
			End Try
		End Sub

		''' <summary>
		''' Only reads, and only for type 1. Each value is selected with SetDtr0 and
		''' 193(1), then read with 242: 7 goes to ProlongTime, 0 and 1 to NextFunctionTestTime, 4 to FunctionTestInterval, 2 and 3 to NextDurationTestTime, 5 to DurationTestInterval
		''' and 6 to TestExecutionTimeout. Other types keep their old values.
		''' </summary>
		Public Sub ReadEmergencySettings(ByVal busAddress As Byte, ByVal addr As Byte)
			' The wait circle is shown whatever the type. There is no Try here, so an exception
			' from a query leaves the method before HideWaitCircle runs and passes to the caller.
			MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))
			' busAddress goes on the bus and addr indexes ChannelStates and ChannelEmergencyTable.
			' A slot whose type is not 1 gets no bus traffic at all.
			If CommandSet.ChannelStates(addr).DeviceType = 1 Then
				CommandSet.SetDtr0(7)
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryTestTiming(busAddress)
				' The answer is stored as it comes, negative included, and ShowEmergencySettings
				' turns a negative ProlongTime into 0.
				CommandSet.ChannelEmergencyTable(addr).ProlongTime = CommandSet.LastResult
				CommandSet.SetDtr0(0)
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryTestTiming(busAddress)
				' highByte is reused for the duration pair below, where it is set again before it
				' is read.
				Dim highByte As Integer
				' A negative answer for the high byte skips the low-byte query entirely.
				If CommandSet.LastResult >= 0 Then
					highByte = CommandSet.LastResult
					CommandSet.SetDtr0(1)
					CommandSet.EnableDeviceType(1)
					CommandSet.EmergencyQueryTestTiming(busAddress)
					If CommandSet.LastResult >= 0 Then
						' The high byte comes from selector 0 and the low byte from selector 1.
						' Example: 2 and 88 give 600. If either byte fails, its negative answer is
						' stored.
						CommandSet.ChannelEmergencyTable(addr).NextFunctionTestTime = highByte * 256 + CommandSet.LastResult
					Else
						CommandSet.ChannelEmergencyTable(addr).NextFunctionTestTime = CommandSet.LastResult
					End If
				Else
					CommandSet.ChannelEmergencyTable(addr).NextFunctionTestTime = CommandSet.LastResult
				End If
				CommandSet.SetDtr0(4)
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryTestTiming(busAddress)
				CommandSet.ChannelEmergencyTable(addr).FunctionTestInterval = CommandSet.LastResult
				CommandSet.SetDtr0(2)
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryTestTiming(busAddress)
				If CommandSet.LastResult >= 0 Then
					highByte = CommandSet.LastResult
					CommandSet.SetDtr0(3)
					CommandSet.EnableDeviceType(1)
					CommandSet.EmergencyQueryTestTiming(busAddress)
					If CommandSet.LastResult >= 0 Then
						' The same join as above: 1 and 44 give 300, which ShowEmergencySettings
						' shows as 75.
						CommandSet.ChannelEmergencyTable(addr).NextDurationTestTime = highByte * 256 + CommandSet.LastResult
					Else
						CommandSet.ChannelEmergencyTable(addr).NextDurationTestTime = CommandSet.LastResult
					End If
				Else
					CommandSet.ChannelEmergencyTable(addr).NextDurationTestTime = CommandSet.LastResult
				End If
				CommandSet.SetDtr0(5)
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryTestTiming(busAddress)
				' Stored unclamped. A value over 97 is reduced only when it is shown.
				CommandSet.ChannelEmergencyTable(addr).DurationTestInterval = CommandSet.LastResult
				CommandSet.SetDtr0(6)
				CommandSet.EnableDeviceType(1)
				CommandSet.EmergencyQueryTestTiming(busAddress)
				CommandSet.ChannelEmergencyTable(addr).TestExecutionTimeout = CommandSet.LastResult
			End If
			MainFormHelper.HideWaitCircle()
		End Sub

		''' <summary>
		''' Draws only from the cached ChannelEmergencyTable and sends nothing on the bus, clamping
		''' each value into its control's range. ReadEmergencySettings does not set EmergencyLevel,
		''' EmergencyMinLevel or EmergencyMaxLevel, so those boxes show whatever the table already
		''' held.
		''' </summary>
		Public Sub ShowEmergencySettings(ByVal addr As Byte)
			Dim value As Integer = CommandSet.ChannelEmergencyTable(addr).ProlongTime
			' A negative ProlongTime shows 0 rather than an empty box, so a later
			' WriteEmergencyTimers writes 0 back.
			If value < 0 Then
				My.Forms.MainForm.T202_TextBox_ProlongTime.Text = CStr(0)
			ElseIf value > 255 Then
				My.Forms.MainForm.T202_TextBox_ProlongTime.Text = CStr(255)
			Else
				My.Forms.MainForm.T202_TextBox_ProlongTime.Text = CStr(value)
			End If
			value = CommandSet.ChannelEmergencyTable(addr).NextFunctionTestTime
			' A failed read, which is negative, shows 0 hours, the same as a real 0.
			If value < 0 Then
				My.Forms.MainForm.T202_Label_FunctionNextTestHours.Text = CStr(0)
			ElseIf value > 65535 Then
				My.Forms.MainForm.T202_Label_FunctionNextTestHours.Text = CStr(682.6)
			Else
				' Shown as value / 4 with two decimals. Example: 600 gives 150.
				My.Forms.MainForm.T202_Label_FunctionNextTestHours.Text = Math.Round(value / 4, 2).ToString()
			End If
			value = CommandSet.ChannelEmergencyTable(addr).FunctionTestInterval
			' Values below 1 leave the box empty, so WriteEmergencyTimers skips this write.
			If value < 1 Then
				My.Forms.MainForm.T202_TextBox_FunctionInterval.Text = ""
			ElseIf value > 255 Then
				My.Forms.MainForm.T202_TextBox_FunctionInterval.Text = CStr(255)
			Else
				My.Forms.MainForm.T202_TextBox_FunctionInterval.Text = CStr(value)
			End If
			value = CommandSet.ChannelEmergencyTable(addr).NextDurationTestTime
			If value < 0 Then
				My.Forms.MainForm.T202_Label_DurationNextTestHours.Text = CStr(0)
			ElseIf value > 65535 Then
				My.Forms.MainForm.T202_Label_DurationNextTestHours.Text = CStr(682.6)
			Else
				My.Forms.MainForm.T202_Label_DurationNextTestHours.Text = Math.Round(value / 4, 2).ToString()
			End If
			value = CommandSet.ChannelEmergencyTable(addr).DurationTestInterval
			If value < 1 Then
				My.Forms.MainForm.T202_TextBox_DurationInterval.Text = ""
			ElseIf value > 97 Then
				My.Forms.MainForm.T202_TextBox_DurationInterval.Text = CStr(97)
			Else
				My.Forms.MainForm.T202_TextBox_DurationInterval.Text = CStr(value)
			End If
			value = CommandSet.ChannelEmergencyTable(addr).TestExecutionTimeout
			' Unlike the interval boxes, 0 shows as 0 here and only a negative value empties the
			' box, so a timeout of 0 is written back by WriteEmergencyTimers.
			If value < 0 Then
				My.Forms.MainForm.T202_TextBox_TestDelayTime.Text = ""
			ElseIf value > 255 Then
				My.Forms.MainForm.T202_TextBox_TestDelayTime.Text = CStr(255)
			Else
				My.Forms.MainForm.T202_TextBox_TestDelayTime.Text = CStr(value)
			End If
			value = CommandSet.ChannelEmergencyTable(addr).EmergencyLevel
			' The three level boxes follow the same rule: negative gives an empty box and anything
			' above 255 shows 255. WriteEmergencyTimers never writes them.
			If value < 0 Then
				My.Forms.MainForm.T202_TextBox_EmergencyLevel.Text = ""
			ElseIf value > 255 Then
				My.Forms.MainForm.T202_TextBox_EmergencyLevel.Text = CStr(255)
			Else
				My.Forms.MainForm.T202_TextBox_EmergencyLevel.Text = CStr(value)
			End If
			value = CommandSet.ChannelEmergencyTable(addr).EmergencyMinLevel
			If value < 0 Then
				My.Forms.MainForm.T202_TextBox_EmergencyMinLevel.Text = ""
			ElseIf value > 255 Then
				My.Forms.MainForm.T202_TextBox_EmergencyMinLevel.Text = CStr(255)
			Else
				My.Forms.MainForm.T202_TextBox_EmergencyMinLevel.Text = CStr(value)
			End If
			value = CommandSet.ChannelEmergencyTable(addr).EmergencyMaxLevel
			If value < 0 Then
				My.Forms.MainForm.T202_TextBox_EmergencyMaxLevel.Text = ""
			ElseIf value > 255 Then
				My.Forms.MainForm.T202_TextBox_EmergencyMaxLevel.Text = CStr(255)
			Else
				My.Forms.MainForm.T202_TextBox_EmergencyMaxLevel.Text = CStr(value)
			End If
		End Sub
	End Module
End Namespace
