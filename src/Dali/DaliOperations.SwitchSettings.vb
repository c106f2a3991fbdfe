Imports TextResources
Imports App.Panels
Imports Device.Protocol

Namespace Dali
	Partial Module DaliOperations
		''' <summary>
		''' Each ticked box writes its track bar level, and an unticked box writes 255. Writes and
		''' read fields pair as 225 with UpSwitchOnThreshold, 228 with DownSwitchOffThreshold, 226 with UpSwitchOffThreshold and 227 with DownSwitchOnThreshold. The levels
		''' are read back at the end.
		''' </summary>
		Public Sub WriteSwitchSettings()
			' The Try covers all four writes and the read-back. If CByte throws on a track bar
			' value outside 0 to 255, the remaining stores and the refresh are silently skipped.
			Try
				Dim level As Byte
				' level is reused by the four blocks and set in both branches before each SetDtr0.
				If My.Forms.MainForm.T208_CheckBox_DimUpSwitchOn.Checked = True Then
					level = CByte(My.Forms.MainForm.T208_TrackBar_Level_1.Value)
				Else
					' A ticked box whose bar sits at 255 sends the same 255 as an unticked one,
					' and ShowSwitchStatus then unticks it.
					level = 255
				End If
				' Each SetDtr0 is followed by its store before the next SetDtr0 replaces the
				' value, and EnableDeviceType(7) sits directly before every store.
				CommandSet.SetDtr0(level)
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingStoreUpSwitchOnThreshold(CommandSet.SelectedAddress)
				If My.Forms.MainForm.T208_CheckBox_DimDownSwitchOff.Checked = True Then
					level = CByte(My.Forms.MainForm.T208_TrackBar_Level_2.Value)
				Else
					level = 255
				End If
				CommandSet.SetDtr0(level)
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingStoreDownSwitchOffThreshold(CommandSet.SelectedAddress)
				If My.Forms.MainForm.T208_CheckBox_DimUpSwitchOff.Checked = True Then
					level = CByte(My.Forms.MainForm.T208_TrackBar_Level_3.Value)
				Else
					level = 255
				End If
				CommandSet.SetDtr0(level)
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingStoreUpSwitchOffThreshold(CommandSet.SelectedAddress)
				If My.Forms.MainForm.T208_CheckBox_DimDownSwitchOn.Checked = True Then
					level = CByte(My.Forms.MainForm.T208_TrackBar_Level_4.Value)
				Else
					level = 255
				End If
				CommandSet.SetDtr0(level)
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingStoreDownSwitchOnThreshold(CommandSet.SelectedAddress)
				' The thresholds are read back into ChannelSwitchingTable(CurrentSlot) and
				' redrawn, so the boxes end up showing the stored levels. SelectedAddress and
				' CurrentSlot must name the same device.
				ReadSwitchStatus(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
				ShowSwitchStatus(CommandSet.CurrentSlot)
			Catch ex As Exception
			End Try
		End Sub

		''' <summary>
		''' Only type 7 is read, and each query is preceded by EnableDeviceType(7).
		''' </summary>
		Public Sub ReadSwitchStatus(ByVal busAddress As Byte, ByVal addr As Byte)
			' There is no Try here, so an exception from a query skips HideWaitCircle and passes
			' to the caller, where the empty Catch in WriteSwitchSettings swallows it.
			MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))
			' For any other type the table keeps its previous values, and ShowSwitchStatus redraws
			' those.
			If CommandSet.ChannelStates(addr).DeviceType = 7 Then
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingQueryFeatures(busAddress)
				' Features and SwitchStatus are cached here, but ShowSwitchStatus does not display
				' them.
				CommandSet.ChannelSwitchingTable(addr).Features = CommandSet.LastResult
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingQuerySwitchStatus(busAddress)
				CommandSet.ChannelSwitchingTable(addr).SwitchStatus = CommandSet.LastResult
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingQueryUpSwitchOnThreshold(busAddress)
				CommandSet.ChannelSwitchingTable(addr).UpSwitchOnThreshold = CommandSet.LastResult
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingQueryUpSwitchOffThreshold(busAddress)
				CommandSet.ChannelSwitchingTable(addr).UpSwitchOffThreshold = CommandSet.LastResult
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingQueryDownSwitchOnThreshold(busAddress)
				CommandSet.ChannelSwitchingTable(addr).DownSwitchOnThreshold = CommandSet.LastResult
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingQueryDownSwitchOffThreshold(busAddress)
				CommandSet.ChannelSwitchingTable(addr).DownSwitchOffThreshold = CommandSet.LastResult
				CommandSet.EnableDeviceType(7)
				CommandSet.SwitchingQueryGearType(busAddress)
				' The gear type answer is stored in RouteG.
				CommandSet.ChannelSwitchingTable(addr).RouteG = CommandSet.LastResult
			End If
			MainFormHelper.HideWaitCircle()
		End Sub

		''' <summary>
		''' Reads only ChannelSwitchingTable(addr) and sends nothing. Each threshold either ticks
		''' its box, moves the bar and enables bar and label, or unticks and disables them. The four
		''' blocks follow the same order as the writes.
		''' </summary>
		Public Sub ShowSwitchStatus(ByVal addr As Byte)
			Dim level As Integer = CommandSet.ChannelSwitchingTable(addr).UpSwitchOnThreshold
			' Levels 1 and 3 treat 0 like 255 and untick the box, while levels 2 and 4 accept 0.
			' Any value of 255 or negative unticks, matching the 255 that WriteSwitchSettings
			' sends for an unticked box. TrackBar.Value throws outside its range, and this method
			' has no Try.
			If level > 0 And level < 255 Then
				' The bar is moved before the label and checkbox, so an out-of-range value throws
				' here and leaves this row and the rows after it unchanged.
				My.Forms.MainForm.T208_TrackBar_Level_1.Value = level
				' level is below 255 in this branch, so CByte cannot overflow.
				My.Forms.MainForm.T208_Label_Level_1.Text = MainFormHelper.FormatValue(0, CByte(level))
				My.Forms.MainForm.T208_CheckBox_DimUpSwitchOn.Checked = True
				My.Forms.MainForm.T208_TrackBar_Level_1.Enabled = True
				My.Forms.MainForm.T208_Label_Level_1.Enabled = True
			Else
				' The bar keeps its previous position while disabled, so re-ticking the box and
				' writing sends that old position.
				My.Forms.MainForm.T208_CheckBox_DimUpSwitchOn.Checked = False
				My.Forms.MainForm.T208_TrackBar_Level_1.Enabled = False
				My.Forms.MainForm.T208_Label_Level_1.Enabled = False
			End If
			level = CommandSet.ChannelSwitchingTable(addr).DownSwitchOffThreshold
			' Here 0 ticks the box and sets the bar to 0, unlike level 1.
			If level >= 0 And level < 255 Then
				My.Forms.MainForm.T208_TrackBar_Level_2.Value = level
				My.Forms.MainForm.T208_Label_Level_2.Text = MainFormHelper.FormatValue(0, CByte(level))
				My.Forms.MainForm.T208_CheckBox_DimDownSwitchOff.Checked = True
				My.Forms.MainForm.T208_TrackBar_Level_2.Enabled = True
				My.Forms.MainForm.T208_Label_Level_2.Enabled = True
			Else
				My.Forms.MainForm.T208_CheckBox_DimDownSwitchOff.Checked = False
				My.Forms.MainForm.T208_TrackBar_Level_2.Enabled = False
				My.Forms.MainForm.T208_Label_Level_2.Enabled = False
			End If
			level = CommandSet.ChannelSwitchingTable(addr).UpSwitchOffThreshold
			If level > 0 And level < 255 Then
				My.Forms.MainForm.T208_TrackBar_Level_3.Value = level
				My.Forms.MainForm.T208_Label_Level_3.Text = MainFormHelper.FormatValue(0, CByte(level))
				My.Forms.MainForm.T208_CheckBox_DimUpSwitchOff.Checked = True
				My.Forms.MainForm.T208_TrackBar_Level_3.Enabled = True
				My.Forms.MainForm.T208_Label_Level_3.Enabled = True
			Else
				My.Forms.MainForm.T208_CheckBox_DimUpSwitchOff.Checked = False
				My.Forms.MainForm.T208_TrackBar_Level_3.Enabled = False
				My.Forms.MainForm.T208_Label_Level_3.Enabled = False
			End If
			level = CommandSet.ChannelSwitchingTable(addr).DownSwitchOnThreshold
			' The same test as level 2: 0 counts as a level.
			If level >= 0 And level < 255 Then
				My.Forms.MainForm.T208_TrackBar_Level_4.Value = level
				My.Forms.MainForm.T208_Label_Level_4.Text = MainFormHelper.FormatValue(0, CByte(level))
				My.Forms.MainForm.T208_CheckBox_DimDownSwitchOn.Checked = True
				My.Forms.MainForm.T208_TrackBar_Level_4.Enabled = True
				My.Forms.MainForm.T208_Label_Level_4.Enabled = True
			Else
				My.Forms.MainForm.T208_CheckBox_DimDownSwitchOn.Checked = False
				My.Forms.MainForm.T208_TrackBar_Level_4.Enabled = False
				My.Forms.MainForm.T208_Label_Level_4.Enabled = False
			End If
		End Sub
	End Module
End Namespace
