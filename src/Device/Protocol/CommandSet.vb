Imports TextResources

Namespace Device.Protocol
    ''' <summary>
    ''' Module members are implicitly Shared, so each field below exists once for the whole program
    ''' and every wrapper reads and writes the same copies. Every routine follows one order: a
    ''' single DeviceIO send, then a single AppendDebugLog call built from StringTable fragments,
    ''' and SetDtr2AndStore adds one store after that. Because the log comes second, a send that
    ''' throws leaves no log line. No routine here takes a lock, so queries made from several
    ''' threads write the one LastResult in whatever order they finish.
    ''' </summary>
    Module CommandSet
        ''' <summary>
        ''' Byte fields with no initialiser start at 0 and hold only 0 to 255. Assigning a larger
        ''' Integer to one needs a conversion, which throws OverflowException under default overflow
        ''' checking.
        ''' </summary>
        Public ActiveModeA As Byte
        Public ActiveModeB As Byte
        ''' <summary>
        ''' Shared by every query in this module, and each one overwrites it with its reply before
        ''' logging. It therefore only ever holds the reply of the most recent query of any kind. A
        ''' caller that needs the reply of a particular query should take it from that function's
        ''' return value, which equals LastResult at the moment of return.
        ''' </summary>
        Public LastResult As Integer
        ''' <summary>
        ''' Used as the index into ChannelStates by SetDtr2AndStore. As a Byte it can hold 0
        ''' to 255, but the tables below accept only 0 to 64.
        ''' </summary>
        Public CurrentSlot As Byte
        ''' <summary>
        ''' A Byte like CurrentSlot. If it is used to pick an entry of the 65-entry tables below,
        ''' values 65 to 255 fall outside them and raise IndexOutOfRangeException.
        ''' </summary>
        Public SelectedAddress As Byte
        ''' <summary>
        ''' Integer fields start at 0, which is also a possible real value, so a stored 0 cannot be
        ''' told apart from a field that was never set by looking at the value alone.
        ''' </summary>
        Public SelectedNodeKind As Integer
        Public SelectedDeviceType As Integer
        ''' <summary>
        ''' SelectedSourceIndex and FirstSourceIndex are independent Byte fields. Nothing in this
        ''' module keeps one at or above the other.
        ''' </summary>
        Public SelectedSourceIndex As Byte
        Public FirstSourceIndex As Byte
        ''' <summary>
        ''' Every per-channel table here is declared with upper bound 64, giving 65 entries indexed
        ''' 0 to 64, so an index valid in one table is valid in all. Declaring an array of a class
        ''' type allocates only references. Each entry starts as Nothing and must be assigned a New
        ''' instance before its fields are read or written.
        ''' </summary>
        Public ChannelStates(64) As ChannelState
        ''' <summary>
        ''' Same 65-entry shape as ChannelStates. Entry n of each table is a separate object, so
        ''' creating ChannelStates(n) does not create ChannelEmergencyTable(n), and each table's
        ''' entry must be assigned on its own.
        ''' </summary>
        Public ChannelEmergencyTable(64) As ChannelEmergency
        ''' <summary>
        ''' Holds ChannelLevels records of nine Integers each. Until it is assigned, an entry is
        ''' Nothing, and reading LevelA through it throws NullReferenceException.
        ''' </summary>
        Public ChannelLevelTable(64) As ChannelLevels
        ''' <summary>
        ''' ChannelSwitching entries follow the same rule: each one is Nothing until a New record is
        ''' stored at that index.
        ''' </summary>
        Public ChannelSwitchingTable(64) As ChannelSwitching
        ''' <summary>
        ''' Each New ChannelColour stored here allocates its own TableA and SceneTc arrays, so two
        ''' entries never share scene data.
        ''' </summary>
        Public ChannelColourTable(64) As ChannelColour
        ''' <summary>
        ''' Each InputDevice entry carries 2,632 bytes of array elements: 12 Integer arrays of 33
        ''' entries (1,584 bytes), 4 Integer arrays of 49 (784 bytes) and one Long array of 33 (264
        ''' bytes).
        ''' </summary>
        Public InputDeviceTable(64) As InputDevice
        ''' <summary>
        ''' ChannelBuffers entries hold seven 33-entry Integer arrays, which is 7 × 33 × 4 = 924
        ''' bytes of elements each.
        ''' </summary>
        Public ChannelBufferTable(64) As ChannelBuffers
        ''' <summary>
        ''' ChannelFilters entries hold eight 33-entry Integer arrays, which is 8 × 33 × 4 = 1,056
        ''' bytes of elements each.
        ''' </summary>
        Public ChannelFilterTable(64) As ChannelFilters
        ''' <summary>
        ''' ChannelWindow entries have the same eight-array layout as ChannelFilters, again 1,056
        ''' bytes of elements per entry.
        ''' </summary>
        Public ChannelWindowTable(64) As ChannelWindow

        ''' <summary>
        ''' Sends the caller's address minus one, but the log line shows the address as passed in.
        ''' For example, address 5 goes out as 4 and is logged as 5. The subtraction is done in
        ''' Integer, so address 0 gives -1, and under the default overflow checking CByte throws
        ''' OverflowException before anything is sent or logged. The value byte goes through
        ''' unchanged.
        ''' </summary>
        Public Sub DirectArcPower(ByVal address As Byte, ByVal value As Byte)
            ' DirectArcPower(164, v) sends (1, 163, v), the same triple as SetDtr0(v), and
            ' DirectArcPower(6, 0) sends (1, 5, 0) like SwitchOff(5). The value lands in the code
            ' position with no limit, so DirectArcPower(address + 1, c) reproduces each fixed-code
            ' wrapper below for any address 0 to 254.
            DeviceIO.SendCommand(1, CByte(address - 1), value)
            ' The log entry is written only after SendCommand returns, so an exception from the
            ' send leaves no log line for that attempt. Concatenating a Byte with & writes it as
            ' decimal text, so address 5 appears as "5".
            DeviceIO.AppendDebugLog(StringTable.GetString(420) & address & StringTable.GetString(460) & value & StringTable.GetString(478))
        End Sub

        ''' <summary>
        ''' Fixed-code family SwitchOff to ContinuousDown. Each passes 1 as the first argument,
        ''' the caller's address second and the code in its name third, then logs the address
        ''' between two fragments of its own. The call discards SendCommand's return value.
        ''' RecallMaxLevel(163) sends (1, 163, 5), the same call SetDtr0(5) makes, so log
        ''' wording is the only difference between such pairs.
        ''' </summary>
        Public Sub SwitchOff(ByVal address As Byte)
            ' SwitchOff(161) sends (1, 161, 0), exactly what Terminate sends. SwitchOff(171)
            ' matches Withdraw and SwitchOff(173) matches Ping, and only the log text differs
            ' within each pair.
            DeviceIO.SendCommand(1, address, 0)
            ' Only the address is inserted as a number. The code 0 never appears in the text, so
            ' the opening fragment is what identifies the command in the log.
            DeviceIO.AppendDebugLog(StringTable.GetString(486) & address & StringTable.GetString(524))
        End Sub

        ''' <summary>
        ''' Code 1. Up(163) sends (1, 163, 1), the same triple as SetDtr0(1), and Up(177) matches
        ''' SearchAddrH(1).
        ''' </summary>
        Public Sub Up(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 1)
            DeviceIO.AppendDebugLog(StringTable.GetString(548) & address & StringTable.GetString(584))
        End Sub

        ''' <summary>
        ''' Code 2. Down(181) sends (1, 181, 2) as SearchAddrL(2) does, and Down(179) matches
        ''' SearchAddrM(2).
        ''' </summary>
        Public Sub Down(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 2)
            DeviceIO.AppendDebugLog(StringTable.GetString(608) & address & StringTable.GetString(648))
        End Sub

        ''' <summary>
        ''' Code 3. StepUp(183) and ProgramShortAddress(3) both send (1, 183, 3).
        ''' </summary>
        Public Sub StepUp(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 3)
            DeviceIO.AppendDebugLog(StringTable.GetString(672) & address & StringTable.GetString(718))
        End Sub

        ''' <summary>
        ''' Code 4. StepDown(193) and EnableDeviceType(4) both send (1, 193, 4). The DeviceTerminate
        ''' group also uses 193 but calls SendExtendedCommand with four numbers, so it never
        ''' matches.
        ''' </summary>
        Public Sub StepDown(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 4)
            DeviceIO.AppendDebugLog(StringTable.GetString(742) & address & StringTable.GetString(792))
        End Sub

        ''' <summary>
        ''' Code 5. RecallMaxLevel(195) sends (1, 195, 5), which is the call SetDtr1(5) makes.
        ''' </summary>
        Public Sub RecallMaxLevel(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 5)
            DeviceIO.AppendDebugLog(StringTable.GetString(816) & address & StringTable.GetString(880))
        End Sub

        ''' <summary>
        ''' Code 6. RecallMinLevel(197) sends the same (1, 197, 6) as SetDtr2AndStore(6), but this
        ''' routine writes nothing into ChannelStates, so neither CurrentSlot nor its entry is
        ''' involved.
        ''' </summary>
        Public Sub RecallMinLevel(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 6)
            DeviceIO.AppendDebugLog(StringTable.GetString(904) & address & StringTable.GetString(968))
        End Sub

        ''' <summary>
        ''' Code 7. StepDownAndOff(201) sends (1, 201, 7), matching WriteMemoryLocationNoReply(7).
        ''' </summary>
        Public Sub StepDownAndOff(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 7)
            DeviceIO.AppendDebugLog(StringTable.GetString(992) & address & StringTable.GetString(1058))
        End Sub

        ''' <summary>
        ''' Code 8. Each wrapper in this run passes its address through unchanged, so any Byte 0 to
        ''' 255 is accepted with no range check here.
        ''' </summary>
        Public Sub OnAndStepUp(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 8)
            DeviceIO.AppendDebugLog(StringTable.GetString(1082) & address & StringTable.GetString(1142))
        End Sub

        ''' <summary>
        ''' Code 9. Apart from this wrapper, only DirectArcPower can send code 9 to an address of
        ''' the caller's choice. The number-first wrappers send it only to their own fixed address.
        ''' </summary>
        Public Sub EnableDapcSequence(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 9)
            DeviceIO.AppendDebugLog(StringTable.GetString(1166) & address & StringTable.GetString(1238))
        End Sub

        Public Sub GoToLastActiveLevel(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 10)
            DeviceIO.AppendDebugLog(StringTable.GetString(1262) & address & StringTable.GetString(1342))
        End Sub

        Public Sub ContinuousUp(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 11)
            DeviceIO.AppendDebugLog(StringTable.GetString(1368) & address & StringTable.GetString(1428))
        End Sub

        ''' <summary>
        ''' Code 12 is the highest fixed code of this run. The next code sent with first argument 1
        ''' to a caller-chosen address by a named wrapper is GoToScene's smallest result, 16.
        ''' </summary>
        Public Sub ContinuousDown(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 12)
            DeviceIO.AppendDebugLog(StringTable.GetString(1454) & address & StringTable.GetString(1518))
        End Sub

        ''' <summary>
        ''' Adds 16 to the value before sending, so the byte sent lies in 16 to 255 and never
        ''' matches the codes 0 to 12 used by SwitchOff to ContinuousDown. Value 5 is sent as 21.
        ''' A value above 239 makes CByte throw OverflowException before anything is sent.
        ''' </summary>
        Public Sub GoToScene(ByVal address As Byte, ByVal value As Byte)
            ' GoToScene(a, 208) to GoToScene(a, 222) send (1, a, 224) to (1, a, 238), the same
            ' calls as ColourSetTemporaryXCoordinate to ColourCopyReportToTemporary. GoToScene(a,
            ' 227) matches ColourStoreGearFeaturesStatusOnce, and GoToScene(163, v) equals
            ' SetDtr0(v + 16).
            DeviceIO.SendCommand(1, address, CByte(value + 16))
            ' The log recomputes value + 16 as an Integer instead of reusing the sent byte. The
            ' two agree whenever the send above did not throw.
            DeviceIO.AppendDebugLog(StringTable.GetString(1544) & address & StringTable.GetString(1606) & (value + 16) & StringTable.GetString(478))
        End Sub

        ''' <summary>
        ''' Wide family: same shape as SendCommandN but with 2 as the first DeviceIO argument. The
        ''' codes covered are 32 to 37, 42 to 48, 128 and 129. Because the first argument differs,
        ''' ResetGear is not the same call as GoToScene with value 16, even though
        ''' both carry the byte 32.
        ''' </summary>
        Public Sub ResetGear(ByVal address As Byte)
            ' ResetGear(165) sends (2, 165, 32), the same call as Initialise(32). In the same way,
            ' any wrapper in this run called with address 165 duplicates Initialise with that
            ' wrapper's code.
            DeviceIO.SendCommand(2, address, 32)
            DeviceIO.AppendDebugLog(StringTable.GetString(1630) & address & StringTable.GetString(1674))
        End Sub

        ''' <summary>
        ''' Code 33. Like every Sub here, it discards whatever SendCommand returns, so LastResult
        ''' keeps the reply of the last query.
        ''' </summary>
        Public Sub StoreActualLevelInDtr0(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 33)
            DeviceIO.AppendDebugLog(StringTable.GetString(1724) & address & StringTable.GetString(1810))
        End Sub

        ''' <summary>
        ''' Code 34. DeviceSavePersistentVariables uses mode 33 of SendExtendedCommand instead, so
        ''' these two similarly named routines never send the same arguments.
        ''' </summary>
        Public Sub SavePersistentVariables(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 34)
            DeviceIO.AppendDebugLog(StringTable.GetString(1860) & address & StringTable.GetString(1944))
        End Sub

        ''' <summary>
        ''' Code 35. DeviceSetOperatingMode uses mode 24, and QueryOperatingMode reads with first
        ''' argument 3 and code 158; all three are distinct calls.
        ''' </summary>
        Public Sub SetOperatingMode(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 35)
            DeviceIO.AppendDebugLog(StringTable.GetString(1994) & address & StringTable.GetString(2064))
        End Sub

        ''' <summary>
        ''' Code 36. DeviceResetMemoryBank sends mode 17 through SendExtendedCommand, which is a
        ''' different call.
        ''' </summary>
        Public Sub ResetMemoryBank(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 36)
            DeviceIO.AppendDebugLog(StringTable.GetString(2124) & address & StringTable.GetString(2192))
        End Sub

        ''' <summary>
        ''' Code 37 ends the first contiguous run, 32 to 37. The next code sent by this family is
        ''' 42.
        ''' </summary>
        Public Sub IdentifyGear(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 37)
            DeviceIO.AppendDebugLog(StringTable.GetString(2252) & address & StringTable.GetString(2316))
        End Sub

        ''' <summary>
        ''' Code 42. No level is passed: SetMaxLevel takes only the address, and the third number is
        ''' always 42.
        ''' </summary>
        Public Sub SetMaxLevel(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 42)
            DeviceIO.AppendDebugLog(StringTable.GetString(2366) & address & StringTable.GetString(2426))
        End Sub

        ''' <summary>
        ''' Code 43. QueryMinLevel reads with first argument 3 and code 162 as a separate call.
        ''' </summary>
        Public Sub SetMinLevel(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 43)
            DeviceIO.AppendDebugLog(StringTable.GetString(2486) & address & StringTable.GetString(2546))
        End Sub

        ''' <summary>
        ''' Code 44. QuerySystemFailureLevel uses code 164 with first argument 3.
        ''' </summary>
        Public Sub SetSystemFailureLevel(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 44)
            DeviceIO.AppendDebugLog(StringTable.GetString(2606) & address & StringTable.GetString(2688))
        End Sub

        ''' <summary>
        ''' Code 45. QueryPowerOnLevel uses code 163 with first argument 3.
        ''' </summary>
        Public Sub SetPowerOnLevel(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 45)
            DeviceIO.AppendDebugLog(StringTable.GetString(2748) & address & StringTable.GetString(2818))
        End Sub

        ''' <summary>
        ''' Code 46. SetFadeTime and SetFadeRate are separate codes, 46 and 47, while a single
        ''' query, QueryFadeTimeFadeRate with code 165, covers both names.
        ''' </summary>
        Public Sub SetFadeTime(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 46)
            DeviceIO.AppendDebugLog(StringTable.GetString(2878) & address & StringTable.GetString(2938))
        End Sub

        Public Sub SetFadeRate(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 47)
            DeviceIO.AppendDebugLog(StringTable.GetString(2998) & address & StringTable.GetString(3058))
        End Sub

        ''' <summary>
        ''' Code 48 is the last wide code before the offset run that starts at 64. No address-taking
        ''' wrapper sends codes 49 to 63 with first argument 2.
        ''' </summary>
        Public Sub SetExtendedFadeTime(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 48)
            DeviceIO.AppendDebugLog(StringTable.GetString(3118) & address & StringTable.GetString(3196))
        End Sub

        ''' <summary>
        ''' Offset family with bases 64, 80, 96 and 112. The caller's value is added to the base
        ''' before sending: value 3 with base 64 goes out as 67. The accepted value ranges are 0 to
        ''' 191, 0 to 175, 0 to 159 and 0 to 143; anything larger throws OverflowException from
        ''' CByte. With values 0 to 15 the four results stay in separate bands (64 to 79, 80 to 95,
        ''' 96 to 111, 112 to 127). Larger values run into the next band: SetScene with
        ''' value 16 sends 80, the same call as RemoveFromScene with value 0.
        ''' </summary>
        Public Sub SetScene(ByVal address As Byte, ByVal value As Byte)
            ' SetScene(a, 64) sends 128, the call SetShortAddress(a) makes. SetScene(a, 160) to
            ' SetScene(a, 176) send 224 to 240, the calls of EmergencyRest to
            ' EmergencyStartIdentification, so SetScene(a, 176) also matches
            ' ColourStoreTyPrimary(a).
            DeviceIO.SendCommand(2, address, CByte(value + 64))
            ' The logged number is the code that was sent, not the caller's value: SetScene(7, 3)
            ' logs 7 and 67. The closing fragment 3332 belongs to SetScene alone, while the other
            ' three offset wrappers and Initialise close with 3466.
            DeviceIO.AppendDebugLog(StringTable.GetString(3256) & address & StringTable.GetString(3308) & (value + 64) & StringTable.GetString(3332))
        End Sub

        ''' <summary>
        ''' Base 80, so values 0 to 175 are accepted. RemoveFromScene(a, 48) sends 128 like
        ''' SetShortAddress(a), and RemoveFromScene(a, 144) sends 224 like EmergencyRest(a).
        ''' </summary>
        Public Sub RemoveFromScene(ByVal address As Byte, ByVal value As Byte)
            DeviceIO.SendCommand(2, address, CByte(value + 80))
            DeviceIO.AppendDebugLog(StringTable.GetString(3374) & address & StringTable.GetString(3442) & (value + 80) & StringTable.GetString(3466))
        End Sub

        ''' <summary>
        ''' Base 96, so values 0 to 159 are accepted. AddToGroup(a, 16) sends 112, the same as
        ''' RemoveFromGroup(a, 0), and AddToGroup(a, 32) sends 128 like SetShortAddress(a).
        ''' </summary>
        Public Sub AddToGroup(ByVal address As Byte, ByVal value As Byte)
            DeviceIO.SendCommand(2, address, CByte(value + 96))
            DeviceIO.AppendDebugLog(StringTable.GetString(3498) & address & StringTable.GetString(3556) & (value + 96) & StringTable.GetString(3466))
        End Sub

        ''' <summary>
        ''' With value 16 or 17 this sends 128 or 129 with first argument 2, which is exactly what
        ''' SetShortAddress and EnableWriteMemory send for the same address. Only the log
        ''' wording tells the two apart.
        ''' </summary>
        Public Sub RemoveFromGroup(ByVal address As Byte, ByVal value As Byte)
            ' RemoveFromGroup(a, 112) sends 224 like EmergencyRest(a). The largest accepted value
            ' is 143, which gives 255.
            DeviceIO.SendCommand(2, address, CByte(value + 112))
            DeviceIO.AppendDebugLog(StringTable.GetString(3580) & address & StringTable.GetString(3650) & (value + 112) & StringTable.GetString(3466))
        End Sub

        ''' <summary>
        ''' Code 128 also comes from SetScene(a, 64), RemoveFromScene(a, 48), AddToGroup(a, 32) and
        ''' RemoveFromGroup(a, 16). Only the target address is a parameter, and no short-address
        ''' value is passed.
        ''' </summary>
        Public Sub SetShortAddress(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 128)
            DeviceIO.AppendDebugLog(StringTable.GetString(3676) & address & StringTable.GetString(3746))
        End Sub

        ''' <summary>
        ''' SetScene(a, 65), RemoveFromScene(a, 49), AddToGroup(a, 33) and RemoveFromGroup(a, 17)
        ''' all send the same (2, a, 129).
        ''' </summary>
        Public Sub EnableWriteMemory(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 129)
            DeviceIO.AppendDebugLog(StringTable.GetString(3808) & address & StringTable.GetString(3882))
        End Sub

        ''' <summary>
        ''' Query family: first argument 3, and SendCommand's return value is stored in LastResult,
        ''' logged and returned. The log must follow the send because the entry includes the reply.
        ''' The codes covered are 144 to 168, 170, 192 to 197 and 255.
        ''' </summary>
        Public Function QueryStatus(ByVal address As Byte) As Integer
            ' If SendCommand throws, the assignment never happens, so LastResult keeps the
            ' previous query's reply and no log line is written. QueryStatus(185) sends (3, 185,
            ' 144), the same call as VerifyShortAddress(144).
            LastResult = DeviceIO.SendCommand(3, address, 144)
            ' The log reads LastResult after it has been assigned, so it records this call's
            ' reply, and the Return then hands back that same field.
            DeviceIO.AppendDebugLog(StringTable.GetString(3934) & address & StringTable.GetString(3994) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 145. QueryControlGearPresent(199) sends (3, 199, 145), the same triple as
        ''' WriteMemoryLocation(145).
        ''' </summary>
        Public Function QueryControlGearPresent(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 145)
            DeviceIO.AppendDebugLog(StringTable.GetString(4034) & address & StringTable.GetString(4122) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 146. QueryLampFailure(185) equals VerifyShortAddress(146).
        ''' </summary>
        Public Function QueryLampFailure(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 146)
            DeviceIO.AppendDebugLog(StringTable.GetString(4162) & address & StringTable.GetString(4234) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 147 reaches the third position from three routines only: this one,
        ''' VerifyShortAddress(147) at address 185 and WriteMemoryLocation(147) at address 199.
        ''' QuerySceneLevel cannot send it, since its smallest code is 176.
        ''' </summary>
        Public Function QueryLampPowerOn(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 147)
            DeviceIO.AppendDebugLog(StringTable.GetString(4274) & address & StringTable.GetString(4348) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 148. The reply is not interpreted here: whatever SendCommand returns is stored in
        ''' LastResult and returned without any check.
        ''' </summary>
        Public Function QueryLimitError(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 148)
            DeviceIO.AppendDebugLog(StringTable.GetString(4388) & address & StringTable.GetString(4458) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 149. DeviceQueryResetState asks through mode 72 of SendExtendedCommand, a
        ''' four-number call that never matches this one.
        ''' </summary>
        Public Function QueryResetState(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 149)
            DeviceIO.AppendDebugLog(StringTable.GetString(4498) & address & StringTable.GetString(4568) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 150. The four-number call with a similar name is DeviceQueryMissingShortAddress,
        ''' mode 51.
        ''' </summary>
        Public Function QueryMissingShortAddress(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 150)
            DeviceIO.AppendDebugLog(StringTable.GetString(4608) & address & StringTable.GetString(4698) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 151. QueryExtendedVersionNumber uses 255 and DeviceQueryVersionNumber uses mode 52,
        ''' so three different calls carry a version in their names.
        ''' </summary>
        Public Function QueryVersionNumber(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 151)
            DeviceIO.AppendDebugLog(StringTable.GetString(4738) & address & StringTable.GetString(4814) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 152. QueryContentDtr0(169) sends (3, 169, 152), which differs from Compare's (3,
        ''' 169, 0) only in the third number.
        ''' </summary>
        Public Function QueryContentDtr0(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 152)
            DeviceIO.AppendDebugLog(StringTable.GetString(4854) & address & StringTable.GetString(4926) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 153. The reply is only returned. Nothing here writes it into
        ''' ChannelState.DeviceType or DeviceTypes, so those fields are left unchanged by this call.
        ''' </summary>
        Public Function QueryDeviceType(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 153)
            DeviceIO.AppendDebugLog(StringTable.GetString(4966) & address & StringTable.GetString(5036) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 154. The reply is returned without being copied into ChannelState.PhysicalMinLevel.
        ''' </summary>
        Public Function QueryPhysicalMinimum(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 154)
            DeviceIO.AppendDebugLog(StringTable.GetString(5076) & address & StringTable.GetString(5156) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryPowerFailure(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 155)
            DeviceIO.AppendDebugLog(StringTable.GetString(5196) & address & StringTable.GetString(5270) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 156. SetDtr1 writes with first argument 1 at fixed address 195, a different call
        ''' from this read at the caller's address.
        ''' </summary>
        Public Function QueryContentDtr1(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 156)
            DeviceIO.AppendDebugLog(StringTable.GetString(5310) & address & StringTable.GetString(5382) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 157. SetDtr2AndStore is the only routine here that writes ChannelState.Mode, and
        ''' this query does not update that field.
        ''' </summary>
        Public Function QueryContentDtr2(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 157)
            DeviceIO.AppendDebugLog(StringTable.GetString(5422) & address & StringTable.GetString(5494) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 158. DeviceQueryOperatingMode asks through mode 62 as a separate four-number call.
        ''' </summary>
        Public Function QueryOperatingMode(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 158)
            DeviceIO.AppendDebugLog(StringTable.GetString(5534) & address & StringTable.GetString(5610) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 159. QueryLightSourceType(187) sends (3, 187, 159), which differs from
        ''' QueryShortAddress's (3, 187, 0) only in the third number.
        ''' </summary>
        Public Function QueryLightSourceType(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 159)
            ' This entry and ReadMemoryLocation's end with their own closing fragments rather than
            ' the 478 fragment shared by the other queries. Anything parsing the debug log should
            ' not rely on one common ending.
            DeviceIO.AppendDebugLog(StringTable.GetString(5650) & address & StringTable.GetString(5732) & LastResult & StringTable.GetString(5772))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 160. ChannelState.ActualLevel is left untouched, so a caller that wants the level
        ''' cached must assign the returned value itself.
        ''' </summary>
        Public Function QueryActualLevel(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 160)
            DeviceIO.AppendDebugLog(StringTable.GetString(5812) & address & StringTable.GetString(5884) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 161. QueryMaxLevel(185) equals VerifyShortAddress(161).
        ''' </summary>
        Public Function QueryMaxLevel(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 161)
            DeviceIO.AppendDebugLog(StringTable.GetString(5924) & address & StringTable.GetString(5990) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryMinLevel(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 162)
            DeviceIO.AppendDebugLog(StringTable.GetString(6030) & address & StringTable.GetString(6096) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 163 is also SetDtr0's fixed address. There it sits in the address position with
        ''' first argument 1, so the two calls never coincide.
        ''' </summary>
        Public Function QueryPowerOnLevel(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 163)
            DeviceIO.AppendDebugLog(StringTable.GetString(6136) & address & StringTable.GetString(6212) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QuerySystemFailureLevel(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 164)
            DeviceIO.AppendDebugLog(StringTable.GetString(6252) & address & StringTable.GetString(6340) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 165 is also Initialise's fixed address, where it sits in the address position with
        ''' first argument 2.
        ''' </summary>
        Public Function QueryFadeTimeFadeRate(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 165)
            DeviceIO.AppendDebugLog(StringTable.GetString(6380) & address & StringTable.GetString(6466) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryManufacturerSpecificMode(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 166)
            DeviceIO.AppendDebugLog(StringTable.GetString(6506) & address & StringTable.GetString(6606) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 167 is also Randomise's fixed address, used there with first argument 2.
        ''' </summary>
        Public Function QueryNextDeviceType(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 167)
            DeviceIO.AppendDebugLog(StringTable.GetString(6646) & address & StringTable.GetString(6726) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryExtendedFadeTime(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 168)
            DeviceIO.AppendDebugLog(StringTable.GetString(6766) & address & StringTable.GetString(6850) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 170. No fixed-code query uses 169, although VerifyShortAddress(169) and
        ''' WriteMemoryLocation(169) can still put 169 in the third position.
        ''' </summary>
        Public Function QueryControlGearFailure(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 170)
            DeviceIO.AppendDebugLog(StringTable.GetString(6890) & address & StringTable.GetString(6978) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Adds 176 to the value, so only values 0 to 79 are accepted (255 minus 176). Value 4 is
        ''' sent as 180. A larger value makes CByte throw OverflowException before the query is
        ''' sent, and LastResult then keeps the previous reply. Values 16 to 21 produce 192 to 197
        ''' and value 79 produces 255. These are exactly the calls QueryGroups0To7 to
        ''' ReadMemoryLocation and QueryExtendedVersionNumber make for the same address.
        ''' </summary>
        Public Function QuerySceneLevel(ByVal address As Byte, ByVal value As Byte) As Integer
            ' Values 64 to 78 give codes 240 to 254. QuerySceneLevel(a, 65) sends (3, a, 241) like
            ' EmergencyQueryBatteryCharge(a), and values 61 and 62 give 237 and 238, the triples
            ' of LedQueryGearType and LedQueryDimmingCurve.
            LastResult = DeviceIO.SendCommand(3, address, CByte(value + 176))
            ' The log holds the address, the sent code and the reply in that order, so
            ' QuerySceneLevel(3, 4) logs 3, then 180, then the reply. The fragment 7122 comes
            ' before the reply here, as in VerifyShortAddress.
            DeviceIO.AppendDebugLog(StringTable.GetString(7018) & address & StringTable.GetString(7096) & (value + 176) & StringTable.GetString(7122) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 192. DeviceQueryGroups0To7 to DeviceQueryGroups24To31 use modes 65 to 68 through
        ''' SendExtendedCommand and never share arguments with this call.
        ''' </summary>
        Public Function QueryGroups0To7(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 192)
            DeviceIO.AppendDebugLog(StringTable.GetString(7142) & address & StringTable.GetString(7210) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 193, which QuerySceneLevel(a, 17) also sends. 193 is also the fixed address of
        ''' EnableDeviceType and of the DeviceTerminate group, but in a different position.
        ''' </summary>
        Public Function QueryGroups8To15(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 193)
            DeviceIO.AppendDebugLog(StringTable.GetString(7250) & address & StringTable.GetString(7320) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 194. The H, M and L queries are three separate calls, and each one overwrites
        ''' LastResult. A caller combining the three parts must keep each return value before making
        ''' the next call.
        ''' </summary>
        Public Function QueryRandomAddressH(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 194)
            DeviceIO.AppendDebugLog(StringTable.GetString(7360) & address & StringTable.GetString(7440) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryRandomAddressM(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 195)
            DeviceIO.AppendDebugLog(StringTable.GetString(7480) & address & StringTable.GetString(7560) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryRandomAddressL(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 196)
            DeviceIO.AppendDebugLog(StringTable.GetString(7600) & address & StringTable.GetString(7680) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 197. DeviceDirectWriteMemory puts 197 in the address position of a four-number
        ''' call, so it never coincides with this query.
        ''' </summary>
        Public Function ReadMemoryLocation(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 197)
            DeviceIO.AppendDebugLog(StringTable.GetString(7720) & address & StringTable.GetString(7796) & LastResult & StringTable.GetString(7836))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 255. DeviceQueryExtendedVersionNumber asks through mode 71 instead, as a separate
        ''' four-number call.
        ''' </summary>
        Public Function QueryExtendedVersionNumber(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 255)
            DeviceIO.AppendDebugLog(StringTable.GetString(7866) & address & StringTable.GetString(7960) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' From here to WriteMemoryLocationNoReply there is no address parameter. The fixed number sits in
        ''' DeviceIO's address position and the caller's value, or 0, in the code position. This is
        ''' the reverse of the per-address wrappers above, so the same triple can be produced from
        ''' either side. WriteMemoryLocation(144) and QueryStatus(199) both send (3, 199, 144).
        ''' </summary>
        Public Sub Terminate()
            ' Takes no argument and always sends (1, 161, 0), which SwitchOff(161) and
            ' DirectArcPower(162, 0) also send.
            DeviceIO.SendCommand(1, 161, 0)
            ' With nothing variable to report, the log is a single fragment. The same is true of
            ' Randomise, Withdraw, Ping, DeviceTerminate, DeviceRandomise and DeviceWithdraw.
            DeviceIO.AppendDebugLog(StringTable.GetString(8000))
        End Sub

        ''' <summary>
        ''' Any Byte 0 to 255 goes out unchanged as the third number. DirectArcPower(164, v) makes
        ''' the same call.
        ''' </summary>
        Public Sub SetDtr0(ByVal value As Byte)
            DeviceIO.SendCommand(1, 163, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(8080) & value & StringTable.GetString(478))
        End Sub

        ''' <summary>
        ''' For v from 64 to 255, Initialise(v) equals SetScene(165, v - 64). For example,
        ''' Initialise(100) and SetScene(165, 36) both send (2, 165, 100).
        ''' </summary>
        Public Sub Initialise(ByVal value As Byte)
            DeviceIO.SendCommand(2, 165, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(8144) & value & StringTable.GetString(3466))
        End Sub

        ''' <summary>
        ''' Always sends (2, 167, 0). No address-taking wrapper sends code 0 with first argument 2,
        ''' so this triple comes only from Randomise.
        ''' </summary>
        Public Sub Randomise()
            DeviceIO.SendCommand(2, 167, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(8220))
        End Sub

        ''' <summary>
        ''' Sends 0 in the third position. It overwrites LastResult like the per-address queries.
        ''' </summary>
        Public Function Compare() As Integer
            ' A caller that repeats Compare sees each reply both as the return value and in
            ' LastResult, but any other query in between replaces LastResult.
            LastResult = DeviceIO.SendCommand(3, 169, 0)
            ' Only the reply is logged, because Compare has no address or value parameter.
            DeviceIO.AppendDebugLog(StringTable.GetString(8324) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Always sends (1, 171, 0), which SwitchOff(171) and DirectArcPower(172, 0) also send.
        ''' </summary>
        Public Sub Withdraw()
            DeviceIO.SendCommand(1, 171, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(8412))
        End Sub

        ''' <summary>
        ''' Always sends (1, 173, 0). Like every Sub here, it discards what SendCommand returns.
        ''' </summary>
        Public Sub Ping()
            DeviceIO.SendCommand(1, 173, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(8490))
        End Sub

        ''' <summary>
        ''' Each of SearchAddrH, M and L takes one Byte, so a larger number has to be passed as
        ''' three separate calls. Split into high, middle and low bytes, 70,000 becomes 1, 17 and
        ''' 112, because 1 × 65,536 + 17 × 256 + 112 = 70,000.
        ''' </summary>
        Public Sub SearchAddrH(ByVal value As Byte)
            DeviceIO.SendCommand(1, 177, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(8560) & value & StringTable.GetString(478))
        End Sub

        ''' <summary>
        ''' Sends (1, 179, value). SearchAddrM(v) equals DirectArcPower(180, v).
        ''' </summary>
        Public Sub SearchAddrM(ByVal value As Byte)
            DeviceIO.SendCommand(1, 179, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(8638) & value & StringTable.GetString(478))
        End Sub

        ''' <summary>
        ''' Sends (1, 181, value). The three search wrappers neither check nor require any calling
        ''' order among themselves.
        ''' </summary>
        Public Sub SearchAddrL(ByVal value As Byte)
            DeviceIO.SendCommand(1, 181, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(8716) & value & StringTable.GetString(478))
        End Sub

        ''' <summary>
        ''' The value goes out unchanged, so any mapping from a short address to the byte sent is
        ''' left to the caller.
        ''' </summary>
        Public Sub ProgramShortAddress(ByVal value As Byte)
            DeviceIO.SendCommand(1, 183, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(8794) & value & StringTable.GetString(478))
        End Sub

        ''' <summary>
        ''' The caller's value fills the third position of a query, and the log shows it before the
        ''' reply using the same middle fragment as QuerySceneLevel.
        ''' </summary>
        Public Function VerifyShortAddress(ByVal value As Byte) As Integer
            ' VerifyShortAddress(v) equals the per-address query whose code is v, called with
            ' address 185. For example, VerifyShortAddress(144) matches QueryStatus(185).
            LastResult = DeviceIO.SendCommand(3, 185, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(8892) & value & StringTable.GetString(7122) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Always sends (3, 187, 0). Only the reply varies, and it is logged on its own.
        ''' </summary>
        Public Function QueryShortAddress() As Integer
            LastResult = DeviceIO.SendCommand(3, 187, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(8988) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Sends three numbers with 193 as the address, whereas the DeviceTerminate group sends
        ''' four numbers starting with 193, so the two never coincide. Any Byte value is accepted.
        ''' </summary>
        Public Sub EnableDeviceType(ByVal value As Byte)
            DeviceIO.SendCommand(1, 193, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(9100) & value & StringTable.GetString(478))
        End Sub

        ''' <summary>
        ''' SetDtr1(v) equals DirectArcPower(196, v); both send (1, 195, v).
        ''' </summary>
        Public Sub SetDtr1(ByVal value As Byte)
            DeviceIO.SendCommand(1, 195, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(9192) & value & StringTable.GetString(478))
        End Sub

        ''' <summary>
        ''' Sends and logs like the other number-first wrappers, then records the value as Mode of
        ''' the ChannelStates entry selected by CurrentSlot. That entry must already hold a
        ''' ChannelState, and CurrentSlot must be 0 to 64. Otherwise the store throws
        ''' NullReferenceException or IndexOutOfRangeException after the command has already gone
        ''' out and been logged.
        ''' </summary>
        Public Sub SetDtr2AndStore(ByVal value As Byte)
            ' DirectArcPower(198, v) sends the same (1, 197, v), but only this routine goes on to
            ' write into ChannelStates.
            DeviceIO.SendCommand(1, 197, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(9256) & value & StringTable.GetString(478))
            ' This write comes after SendCommand and AppendDebugLog have both returned, so an
            ' exception from either leaves the stored Mode at its previous value. Values stored
            ' this way always lie in 0 to 255 because the parameter is a Byte.
            ChannelStates(CurrentSlot).Mode = value
        End Sub

        ''' <summary>
        ''' The log closes with the same fragment as ReadMemoryLocation rather than the common 478
        ''' ending.
        ''' </summary>
        Public Function WriteMemoryLocation(ByVal value As Byte) As Integer
            ' For v from 176 to 255, WriteMemoryLocation(v) equals QuerySceneLevel(199, v - 176).
            ' Like any query, it stores the reply in LastResult.
            LastResult = DeviceIO.SendCommand(3, 199, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(9320) & value & StringTable.GetString(7122) & LastResult & StringTable.GetString(7836))
            Return LastResult
        End Function

        ''' <summary>
        ''' Sends (1, 201, value) and returns nothing, so unlike WriteMemoryLocation it leaves
        ''' LastResult as it was.
        ''' </summary>
        Public Sub WriteMemoryLocationNoReply(ByVal value As Byte)
            DeviceIO.SendCommand(1, 201, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(9418) & value & StringTable.GetString(7836))
        End Sub

        ''' <summary>
        ''' Channel send family 224 to 240, all with first argument 2. The Alt and Echo variants
        ''' further down send identical arguments for the codes they share, so only the opening log
        ''' fragment tells them apart.
        ''' </summary>
        Public Sub EmergencyRest(ByVal address As Byte)
            ' SetScene(a, 160), RemoveFromScene(a, 144), AddToGroup(a, 128) and RemoveFromGroup(a,
            ' 112) also send (2, a, 224).
            DeviceIO.SendCommand(2, address, 224)
            DeviceIO.AppendDebugLog(StringTable.GetString(9534) & address & StringTable.GetString(9588))
        End Sub

        ''' <summary>
        ''' Code 225. With first argument 1, the same code belongs to ColourSetTemporaryYCoordinate,
        ''' which is a distinct call.
        ''' </summary>
        Public Sub EmergencyInhibit(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 225)
            DeviceIO.AppendDebugLog(StringTable.GetString(9640) & address & StringTable.GetString(9698))
        End Sub

        ''' <summary>
        ''' Code 226. ColourActivate carries 226 with first argument 1.
        ''' </summary>
        Public Sub EmergencyReLightResetInhibit(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 226)
            DeviceIO.AppendDebugLog(StringTable.GetString(9750) & address & StringTable.GetString(9838))
        End Sub

        ''' <summary>
        ''' Code 227. SetScene(a, 163) sends the same triple.
        ''' </summary>
        Public Sub EmergencyStartFunctionTest(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 227)
            DeviceIO.AppendDebugLog(StringTable.GetString(9890) & address & StringTable.GetString(9976))
        End Sub

        ''' <summary>
        ''' Code 228. The arguments match LedStoreDtrAsFastFadeTime and
        ''' SwitchingStoreDownSwitchOffThreshold exactly; only the log text differs.
        ''' </summary>
        Public Sub EmergencyStartDurationTest(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 228)
            DeviceIO.AppendDebugLog(StringTable.GetString(10028) & address & StringTable.GetString(10114))
        End Sub

        ''' <summary>
        ''' Code 229 is the last code shared with the Switching send wrappers. Codes 230 to 238
        ''' reappear only in the colour wrappers, and there with first argument 1.
        ''' </summary>
        Public Sub EmergencyStopTest(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 229)
            DeviceIO.AppendDebugLog(StringTable.GetString(10166) & address & StringTable.GetString(10228))
        End Sub

        ''' <summary>
        ''' Code 230. Resetting the function flag and the duration flag uses separate codes, 230 and
        ''' 231, so resetting both takes two calls.
        ''' </summary>
        Public Sub EmergencyResetFunctionTestDoneFlag(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 230)
            DeviceIO.AppendDebugLog(StringTable.GetString(10280) & address & StringTable.GetString(10382))
        End Sub

        Public Sub EmergencyResetDurationTestDoneFlag(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 231)
            DeviceIO.AppendDebugLog(StringTable.GetString(10434) & address & StringTable.GetString(10536))
        End Sub

        ''' <summary>
        ''' Code 232. ColourTemperatureStepCooler sends it with first argument 1.
        ''' </summary>
        Public Sub EmergencyResetLampTime(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 232)
            DeviceIO.AppendDebugLog(StringTable.GetString(10588) & address & StringTable.GetString(10662))
        End Sub

        ''' <summary>
        ''' Code 233. No level is passed here, only the address and the code.
        ''' ColourTemperatureStepWarmer uses 233 with first argument 1.
        ''' </summary>
        Public Sub EmergencyStoreDtrAsEmergencyLevel(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 233)
            DeviceIO.AppendDebugLog(StringTable.GetString(10714) & address & StringTable.GetString(10800))
        End Sub

        ''' <summary>
        ''' Code 234. The high-byte and low-byte wrappers are separate calls that each send only
        ''' their own code, and nothing here orders them.
        ''' </summary>
        Public Sub EmergencyStoreTestDelayTimeHighByte(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 234)
            DeviceIO.AppendDebugLog(StringTable.GetString(10852) & address & StringTable.GetString(10958))
        End Sub

        Public Sub EmergencyStoreTestDelayTimeLowByte(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 235)
            DeviceIO.AppendDebugLog(StringTable.GetString(11010) & address & StringTable.GetString(11114))
        End Sub

        Public Sub EmergencyStoreFunctionTestInterval(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 236)
            DeviceIO.AppendDebugLog(StringTable.GetString(11166) & address & StringTable.GetString(11266))
        End Sub

        ''' <summary>
        ''' Code 237 is sent three ways: here with first argument 2, by LedQueryGearType with 3 and
        ''' by ColourSetTemporaryRgbwafControl with 1.
        ''' </summary>
        Public Sub EmergencyStoreDurationTestInterval(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 237)
            DeviceIO.AppendDebugLog(StringTable.GetString(11318) & address & StringTable.GetString(11418))
        End Sub

        ''' <summary>
        ''' Code 238. LedQueryDimmingCurve sends it with first argument 3 and
        ''' ColourCopyReportToTemporary with 1.
        ''' </summary>
        Public Sub EmergencyStoreTestExecutionTimeout(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 238)
            DeviceIO.AppendDebugLog(StringTable.GetString(11470) & address & StringTable.GetString(11570))
        End Sub

        ''' <summary>
        ''' No other fixed-code wrapper uses code 239. SetScene(a, 175) and RemoveFromScene(a, 159)
        ''' send the same triple.
        ''' </summary>
        Public Sub EmergencyStoreProlongTime(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 239)
            DeviceIO.AppendDebugLog(StringTable.GetString(11622) & address & StringTable.GetString(11702))
        End Sub

        ''' <summary>
        ''' Code 240. SetScene(a, 176) and AddToGroup(a, 144) send the same triple.
        ''' </summary>
        Public Sub EmergencyStartIdentification(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 240)
            DeviceIO.AppendDebugLog(StringTable.GetString(11754) & address & StringTable.GetString(11838))
        End Sub

        ''' <summary>
        ''' Channel query family 241 to 254, first argument 3. The Alt, Retry and Read variants of
        ''' these codes reuse both the arguments and the closing log fragment.
        ''' </summary>
        Public Function EmergencyQueryBatteryCharge(ByVal address As Byte) As Integer
            ' Code 241 with first argument 3 comes from three wrappers (this one,
            ' LedQueryFailureStatus and SwitchingQuerySwitchStatus) and also from
            ' QuerySceneLevel(a, 65).
            LastResult = DeviceIO.SendCommand(3, address, 241)
            DeviceIO.AppendDebugLog(StringTable.GetString(11890) & address & StringTable.GetString(11974) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 242, shared with SwitchingQueryUpSwitchOnThreshold.
        ''' ColourStoreColourTemperatureLimit sends 242 with first argument 2 instead.
        ''' </summary>
        Public Function EmergencyQueryTestTiming(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 242)
            DeviceIO.AppendDebugLog(StringTable.GetString(12014) & address & StringTable.GetString(12104) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 243. Among the fixed-code queries, only this one and
        ''' SwitchingQueryUpSwitchOffThreshold use it. The two colour store wrappers send 243 with
        ''' first arguments 2 and 1.
        ''' </summary>
        Public Function EmergencyQueryDurationTestResult(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 243)
            DeviceIO.AppendDebugLog(StringTable.GetString(12144) & address & StringTable.GetString(12240) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 244, shared with LedQueryLoadDecrease and SwitchingQueryDownSwitchOnThreshold.
        ''' </summary>
        Public Function EmergencyQueryLampEmergencyTime(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 244)
            DeviceIO.AppendDebugLog(StringTable.GetString(12280) & address & StringTable.GetString(12374) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 245, shared with LedQueryLoadIncrease and SwitchingQueryDownSwitchOffThreshold.
        ''' ColourAssignColourToLinkedChannel sends 245 with first argument 2.
        ''' </summary>
        Public Function EmergencyQueryLampTotalOperationTime(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 245)
            DeviceIO.AppendDebugLog(StringTable.GetString(12414) & address & StringTable.GetString(12520) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 246, shared with SwitchingQueryErrorHoldOffTime. ColourStartAutoCalibration sends
        ''' it with first argument 2.
        ''' </summary>
        Public Function EmergencyQueryEmergencyLevel(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 246)
            DeviceIO.AppendDebugLog(StringTable.GetString(12560) & address & StringTable.GetString(12646) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 247 is one of three codes sent by four wrappers. LedQueryThermalShutdown,
        ''' SwitchingQueryGearType and ColourQueryGearFeaturesStatus send the same (3, a, 247).
        ''' </summary>
        Public Function EmergencyQueryEmergencyMinLevel(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 247)
            DeviceIO.AppendDebugLog(StringTable.GetString(12686) & address & StringTable.GetString(12798) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 248, shared with LedQueryThermalOverload and ColourQueryColourStatus. No Switching
        ''' query uses it.
        ''' </summary>
        Public Function EmergencyQueryEmergencyMaxLevel(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 248)
            DeviceIO.AppendDebugLog(StringTable.GetString(12838) & address & StringTable.GetString(12950) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 249. LedQueryReferenceRunning, SwitchingQueryReferenceRunning and
        ''' ColourQueryColourTypeFeatures send it too.
        ''' </summary>
        Public Function EmergencyQueryRatedDuration(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 249)
            DeviceIO.AppendDebugLog(StringTable.GetString(12990) & address & StringTable.GetString(13074) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 250. LedQueryReferenceMeasurementFailed, SwitchingQueryReferenceMeasurementFailed
        ''' and ColourQueryColourValue send it too.
        ''' </summary>
        Public Function EmergencyQueryEmergencyMode(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 250)
            DeviceIO.AppendDebugLog(StringTable.GetString(13114) & address & StringTable.GetString(13198) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 251. Among the fixed-code wrappers, only ColourQueryRgbwafControl shares it.
        ''' </summary>
        Public Function EmergencyQueryFeatures(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 251)
            DeviceIO.AppendDebugLog(StringTable.GetString(13238) & address & StringTable.GetString(13310) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 252. Only ColourQueryAssignedColour shares it.
        ''' </summary>
        Public Function EmergencyQueryFailureStatus(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 252)
            DeviceIO.AppendDebugLog(StringTable.GetString(13350) & address & StringTable.GetString(13434) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 253. Only LedQueryFastFadeTime shares it.
        ''' </summary>
        Public Function EmergencyQueryEmergencyStatus(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 253)
            DeviceIO.AppendDebugLog(StringTable.GetString(13474) & address & StringTable.GetString(13562) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Built as a query, with first argument 3 and the reply kept in LastResult, even though no
        ''' value is passed. Code 254 is shared only with LedQueryMinFastFadeTime, and
        ''' QuerySceneLevel(a, 78) also sends it.
        ''' </summary>
        Public Function EmergencyPerformDtrSelectedFunction(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 254)
            DeviceIO.AppendDebugLog(StringTable.GetString(13602) & address & StringTable.GetString(13696) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Sends exactly the same arguments as EmergencyRest and ends its log line with the
        ''' same fragment. Only the opening log text differs, so the two calls have the same effect
        ''' on the bus.
        ''' </summary>
        Public Sub LedReferenceSystemPower(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 224)
            DeviceIO.AppendDebugLog(StringTable.GetString(13736) & address & StringTable.GetString(9588))
        End Sub

        ''' <summary>
        ''' Same arguments as EmergencyStartFunctionTest and SwitchingStoreDownSwitchOnThreshold, but this variant
        ''' has its own closing log fragment.
        ''' </summary>
        Public Sub LedSelectDimmingCurve(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 227)
            DeviceIO.AppendDebugLog(StringTable.GetString(13824) & address & StringTable.GetString(13908))
        End Sub

        ''' <summary>
        ''' Same (2, a, 228) as EmergencyStartDurationTest and SwitchingStoreDownSwitchOffThreshold,
        ''' but it closes with its own fragment 14050, where those two share 10114.
        ''' </summary>
        Public Sub LedStoreDtrAsFastFadeTime(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 228)
            DeviceIO.AppendDebugLog(StringTable.GetString(13970) & address & StringTable.GetString(14050))
        End Sub

        ''' <summary>
        ''' Uses first argument 3 with code 237 and returns the reply. EmergencyStoreDurationTestInterval and
        ''' ColourSetTemporaryRgbwafControl carry the same code with first arguments 2 and 1, so these
        ''' three calls are not interchangeable. The same holds for the 238 and 240 Alt queries.
        ''' </summary>
        Public Function LedQueryGearType(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 237)
            DeviceIO.AppendDebugLog(StringTable.GetString(14112) & address & StringTable.GetString(14202) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' No other fixed-code wrapper sends code 238 with first argument 3. QuerySceneLevel(a, 62)
        ''' sends the same triple.
        ''' </summary>
        Public Function LedQueryDimmingCurve(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 238)
            DeviceIO.AppendDebugLog(StringTable.GetString(14242) & address & StringTable.GetString(14324) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Same arguments and closing fragment 14436 as SwitchingQueryFeatures. QuerySceneLevel(a,
        ''' 64) sends the same triple as well.
        ''' </summary>
        Public Function LedQueryFeatures(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 240)
            DeviceIO.AppendDebugLog(StringTable.GetString(14364) & address & StringTable.GetString(14436) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Same arguments and closing fragment as EmergencyQueryBatteryCharge; only the opening log text
        ''' differs. The other Alt queries for 244, 245, 247 to 250, 253 and 254 follow this
        ''' pattern, and each one overwrites LastResult.
        ''' </summary>
        Public Function LedQueryFailureStatus(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 241)
            DeviceIO.AppendDebugLog(StringTable.GetString(14476) & address & StringTable.GetString(11974) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function LedQueryLoadDecrease(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 244)
            DeviceIO.AppendDebugLog(StringTable.GetString(14560) & address & StringTable.GetString(12374) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function LedQueryLoadIncrease(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 245)
            DeviceIO.AppendDebugLog(StringTable.GetString(14642) & address & StringTable.GetString(12520) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function LedQueryThermalShutdown(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 247)
            DeviceIO.AppendDebugLog(StringTable.GetString(14724) & address & StringTable.GetString(12798) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function LedQueryThermalOverload(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 248)
            DeviceIO.AppendDebugLog(StringTable.GetString(14812) & address & StringTable.GetString(12950) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function LedQueryReferenceRunning(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 249)
            DeviceIO.AppendDebugLog(StringTable.GetString(14900) & address & StringTable.GetString(13074) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function LedQueryReferenceMeasurementFailed(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 250)
            DeviceIO.AppendDebugLog(StringTable.GetString(14990) & address & StringTable.GetString(13198) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function LedQueryFastFadeTime(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 253)
            DeviceIO.AppendDebugLog(StringTable.GetString(15102) & address & StringTable.GetString(13562) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function LedQueryMinFastFadeTime(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 254)
            DeviceIO.AppendDebugLog(StringTable.GetString(15186) & address & StringTable.GetString(13696) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Echo family 224 to 229: arguments and closing log fragments match EmergencyRest
        ''' to 229 exactly.
        ''' </summary>
        Public Sub SwitchingReferenceSystemPower(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 224)
            DeviceIO.AppendDebugLog(StringTable.GetString(15278) & address & StringTable.GetString(9588))
        End Sub

        Public Sub SwitchingStoreUpSwitchOnThreshold(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 225)
            DeviceIO.AppendDebugLog(StringTable.GetString(15366) & address & StringTable.GetString(9698))
        End Sub

        Public Sub SwitchingStoreUpSwitchOffThreshold(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 226)
            DeviceIO.AppendDebugLog(StringTable.GetString(15466) & address & StringTable.GetString(9838))
        End Sub

        Public Sub SwitchingStoreDownSwitchOnThreshold(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 227)
            DeviceIO.AppendDebugLog(StringTable.GetString(15568) & address & StringTable.GetString(9976))
        End Sub

        Public Sub SwitchingStoreDownSwitchOffThreshold(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 228)
            DeviceIO.AppendDebugLog(StringTable.GetString(15672) & address & StringTable.GetString(10114))
        End Sub

        Public Sub SwitchingStoreErrorHoldOffTime(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 229)
            DeviceIO.AppendDebugLog(StringTable.GetString(15778) & address & StringTable.GetString(10228))
        End Sub

        ''' <summary>
        ''' Each function in this family makes a single SendCommand call, with the same arguments as
        ''' the QueryChannelCommand of the same code. Any repetition is up to the caller. The codes
        ''' covered are 240 to 247, 249 and 250.
        ''' </summary>
        Public Function SwitchingQueryFeatures(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 240)
            DeviceIO.AppendDebugLog(StringTable.GetString(15880) & address & StringTable.GetString(14436) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function SwitchingQuerySwitchStatus(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 241)
            DeviceIO.AppendDebugLog(StringTable.GetString(15952) & address & StringTable.GetString(11974) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function SwitchingQueryUpSwitchOnThreshold(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 242)
            DeviceIO.AppendDebugLog(StringTable.GetString(16034) & address & StringTable.GetString(12104) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function SwitchingQueryUpSwitchOffThreshold(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 243)
            DeviceIO.AppendDebugLog(StringTable.GetString(16120) & address & StringTable.GetString(12240) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function SwitchingQueryDownSwitchOnThreshold(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 244)
            DeviceIO.AppendDebugLog(StringTable.GetString(16208) & address & StringTable.GetString(12374) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function SwitchingQueryDownSwitchOffThreshold(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 245)
            DeviceIO.AppendDebugLog(StringTable.GetString(16298) & address & StringTable.GetString(12520) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function SwitchingQueryErrorHoldOffTime(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 246)
            DeviceIO.AppendDebugLog(StringTable.GetString(16390) & address & StringTable.GetString(12646) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' SwitchingQueryGearType sends code 247 while LedQueryGearType sends 237, so which
        ''' gear-type triple goes out depends on the wrapper chosen.
        ''' </summary>
        Public Function SwitchingQueryGearType(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 247)
            DeviceIO.AppendDebugLog(StringTable.GetString(16478) & address & StringTable.GetString(12798) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function SwitchingQueryReferenceRunning(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 249)
            DeviceIO.AppendDebugLog(StringTable.GetString(16552) & address & StringTable.GetString(13074) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function SwitchingQueryReferenceMeasurementFailed(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 250)
            DeviceIO.AppendDebugLog(StringTable.GetString(16642) & address & StringTable.GetString(13198) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Read family 224 to 238 passes 1 as the first argument, whereas EmergencyRest to
        ''' 238 pass 2 for the same codes. From 240 on the Read sends pass 2.
        ''' ColourStoreTyPrimary then makes the same call as EmergencyStartIdentification, including
        ''' the closing log fragment.
        ''' </summary>
        Public Sub ColourSetTemporaryXCoordinate(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 224)
            DeviceIO.AppendDebugLog(StringTable.GetString(16754) & address & StringTable.GetString(16850))
        End Sub

        Public Sub ColourSetTemporaryYCoordinate(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 225)
            DeviceIO.AppendDebugLog(StringTable.GetString(16878) & address & StringTable.GetString(16974))
        End Sub

        ''' <summary>
        ''' No colour data is passed. Only the address and code 226 are sent, with first argument 1.
        ''' </summary>
        Public Sub ColourActivate(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 226)
            DeviceIO.AppendDebugLog(StringTable.GetString(17002) & address & StringTable.GetString(17062))
        End Sub

        Public Sub ColourXCoordinateStepUp(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 227)
            DeviceIO.AppendDebugLog(StringTable.GetString(17090) & address & StringTable.GetString(17174))
        End Sub

        Public Sub ColourXCoordinateStepDown(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 228)
            DeviceIO.AppendDebugLog(StringTable.GetString(17202) & address & StringTable.GetString(17290))
        End Sub

        Public Sub ColourYCoordinateStepUp(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 229)
            DeviceIO.AppendDebugLog(StringTable.GetString(17318) & address & StringTable.GetString(17402))
        End Sub

        Public Sub ColourYCoordinateStepDown(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 230)
            DeviceIO.AppendDebugLog(StringTable.GetString(17430) & address & StringTable.GetString(17518))
        End Sub

        Public Sub ColourSetTemporaryColourTemperature(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 231)
            DeviceIO.AppendDebugLog(StringTable.GetString(17546) & address & StringTable.GetString(17660))
        End Sub

        ''' <summary>
        ''' Cooler and warmer use codes 232 and 233. Each call is a single send with no step count.
        ''' </summary>
        Public Sub ColourTemperatureStepCooler(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 232)
            DeviceIO.AppendDebugLog(StringTable.GetString(17688) & address & StringTable.GetString(17798))
        End Sub

        Public Sub ColourTemperatureStepWarmer(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 233)
            DeviceIO.AppendDebugLog(StringTable.GetString(17826) & address & StringTable.GetString(17936))
        End Sub

        Public Sub ColourSetTemporaryPrimaryDimLevel(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 234)
            DeviceIO.AppendDebugLog(StringTable.GetString(17964) & address & StringTable.GetString(18072))
        End Sub

        Public Sub ColourSetTemporaryRgbDimLevel(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 235)
            DeviceIO.AppendDebugLog(StringTable.GetString(18100) & address & StringTable.GetString(18196))
        End Sub

        Public Sub ColourSetTemporaryWafDimLevel(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 236)
            DeviceIO.AppendDebugLog(StringTable.GetString(18224) & address & StringTable.GetString(18320))
        End Sub

        Public Sub ColourSetTemporaryRgbwafControl(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 237)
            DeviceIO.AppendDebugLog(StringTable.GetString(18348) & address & StringTable.GetString(18448))
        End Sub

        ''' <summary>
        ''' Code 238 is the last of the first-argument-1 colour run. No colour wrapper sends 239.
        ''' </summary>
        Public Sub ColourCopyReportToTemporary(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 238)
            DeviceIO.AppendDebugLog(StringTable.GetString(18476) & address & StringTable.GetString(18568))
        End Sub

        Public Sub ColourStoreTyPrimary(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 240)
            DeviceIO.AppendDebugLog(StringTable.GetString(18596) & address & StringTable.GetString(11838))
        End Sub

        ''' <summary>
        ''' Code 241 with first argument 2. No Emergency send uses 241, so only AddToGroup(a, 145),
        ''' SetScene(a, 177), RemoveFromScene(a, 161) and RemoveFromGroup(a, 129) produce the same
        ''' call.
        ''' </summary>
        Public Sub ColourStoreXyCoordinatePrimary(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 241)
            DeviceIO.AppendDebugLog(StringTable.GetString(18676) & address & StringTable.GetString(18776))
        End Sub

        ''' <summary>
        ''' Code 242 with first argument 2. The Emergency and Switching queries use 242 with first
        ''' argument 3, so the calls do not coincide.
        ''' </summary>
        Public Sub ColourStoreColourTemperatureLimit(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 242)
            DeviceIO.AppendDebugLog(StringTable.GetString(18828) & address & StringTable.GetString(18938))
        End Sub

        Public Sub ColourStoreGearFeaturesStatus(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 243)
            DeviceIO.AppendDebugLog(StringTable.GetString(18990) & address & StringTable.GetString(19086))
        End Sub

        ''' <summary>
        ''' Same code as ColourStoreGearFeaturesStatus, but first argument 1 instead of 2. The two
        ''' variants are distinct calls.
        ''' </summary>
        Public Sub ColourStoreGearFeaturesStatusOnce(ByVal address As Byte)
            DeviceIO.SendCommand(1, address, 243)
            DeviceIO.AppendDebugLog(StringTable.GetString(19138) & address & StringTable.GetString(19252))
        End Sub

        ''' <summary>
        ''' No colour store wrapper sends code 244, so the codes jump from 243 to 245.
        ''' </summary>
        Public Sub ColourAssignColourToLinkedChannel(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 245)
            DeviceIO.AppendDebugLog(StringTable.GetString(19280) & address & StringTable.GetString(19386))
        End Sub

        ''' <summary>
        ''' Code 246 is the highest fixed code sent with first argument 2 by any three-number
        ''' wrapper here.
        ''' </summary>
        Public Sub ColourStartAutoCalibration(ByVal address As Byte)
            DeviceIO.SendCommand(2, address, 246)
            DeviceIO.AppendDebugLog(StringTable.GetString(19438) & address & StringTable.GetString(19526))
        End Sub

        ''' <summary>
        ''' ColourQueryGearFeaturesStatus to ColourQueryAssignedColour send the same arguments and use the same closing
        ''' fragments as EmergencyQueryEmergencyMinLevel to EmergencyQueryFailureStatus.
        ''' </summary>
        Public Function ColourQueryGearFeaturesStatus(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 247)
            DeviceIO.AppendDebugLog(StringTable.GetString(19578) & address & StringTable.GetString(12798) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function ColourQueryColourStatus(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 248)
            DeviceIO.AppendDebugLog(StringTable.GetString(19674) & address & StringTable.GetString(12950) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function ColourQueryColourTypeFeatures(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 249)
            DeviceIO.AppendDebugLog(StringTable.GetString(19756) & address & StringTable.GetString(13074) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function ColourQueryColourValue(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 250)
            DeviceIO.AppendDebugLog(StringTable.GetString(19852) & address & StringTable.GetString(13198) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function ColourQueryRgbwafControl(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 251)
            DeviceIO.AppendDebugLog(StringTable.GetString(19932) & address & StringTable.GetString(13310) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function ColourQueryAssignedColour(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendCommand(3, address, 252)
            DeviceIO.AppendDebugLog(StringTable.GetString(20016) & address & StringTable.GetString(13434) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Extended family: SendExtendedCommand takes four numbers, here with 254 third and the
        ''' mode fourth. Modes 0, 1, 16, 17 and 20 to 33 are sent with first argument 2. Modes 48 to
        ''' 72 are queries with first argument 3 and store their reply in LastResult.
        ''' </summary>
        Public Sub DeviceIdentify(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(20102) & address & StringTable.GetString(20172))
        End Sub

        Public Sub DeviceResetPowerCycleSeen(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 1)
            DeviceIO.AppendDebugLog(StringTable.GetString(20252) & address & StringTable.GetString(20328))
        End Sub

        ''' <summary>
        ''' Mode 16. ButtonSetRepeatTimer(a, 254) and ButtonSetStuckTimer(a, 254) send modes 2 and 3
        ''' in this same layout, and no Device wrapper sends those modes by name.
        ''' </summary>
        Public Sub DeviceReset(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 16)
            DeviceIO.AppendDebugLog(StringTable.GetString(20408) & address & StringTable.GetString(20460))
        End Sub

        ''' <summary>
        ''' Mode 17. ResetMemoryBank sends code 36 through SendCommand, so the two never coincide.
        ''' </summary>
        Public Sub DeviceResetMemoryBank(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 17)
            DeviceIO.AppendDebugLog(StringTable.GetString(20542) & address & StringTable.GetString(20618))
        End Sub

        ''' <summary>
        ''' Mode 20. No short address is passed; unlike ProgramShortAddress and
        ''' DeviceProgramShortAddress, this routine carries no caller value.
        ''' </summary>
        Public Sub DeviceSetShortAddress(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 20)
            DeviceIO.AppendDebugLog(StringTable.GetString(20700) & address & StringTable.GetString(20776))
        End Sub

        ''' <summary>
        ''' Mode 21. EnableWriteMemory sends code 129 as a three-number call instead.
        ''' </summary>
        Public Sub DeviceEnableWriteMemory(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 21)
            DeviceIO.AppendDebugLog(StringTable.GetString(20858) & address & StringTable.GetString(20938))
        End Sub

        ''' <summary>
        ''' Modes 22 and 23 are separate single calls. Neither reads the current state first;
        ''' DeviceQueryApplicationControlEnabled reads it with mode 61.
        ''' </summary>
        Public Sub DeviceEnableApplicationController(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 22)
            DeviceIO.AppendDebugLog(StringTable.GetString(21020) & address & StringTable.GetString(21112))
        End Sub

        Public Sub DeviceDisableApplicationController(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 23)
            DeviceIO.AppendDebugLog(StringTable.GetString(21194) & address & StringTable.GetString(21288))
        End Sub

        Public Sub DeviceSetOperatingMode(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 24)
            DeviceIO.AppendDebugLog(StringTable.GetString(21370) & address & StringTable.GetString(21440))
        End Sub

        ''' <summary>
        ''' Mode 25. The groups are not parameters, only the address and mode are sent.
        ''' DeviceQueryGroups0To7 to DeviceQueryGroups24To31 read back with modes 65 to 68.
        ''' </summary>
        Public Sub DeviceAddToGroups0To15(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 25)
            DeviceIO.AppendDebugLog(StringTable.GetString(21522) & address & StringTable.GetString(21606))
        End Sub

        Public Sub DeviceAddToGroups16To31(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 26)
            DeviceIO.AppendDebugLog(StringTable.GetString(21688) & address & StringTable.GetString(21774))
        End Sub

        Public Sub DeviceRemoveFromGroups0To15(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 27)
            DeviceIO.AppendDebugLog(StringTable.GetString(21856) & address & StringTable.GetString(21950))
        End Sub

        Public Sub DeviceRemoveFromGroups16To31(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 28)
            DeviceIO.AppendDebugLog(StringTable.GetString(22032) & address & StringTable.GetString(22128))
        End Sub

        ''' <summary>
        ''' Modes 29 and 30 start and stop. DeviceQueryQuiescentMode reads with mode 64.
        ''' </summary>
        Public Sub DeviceStartQuiescentMode(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 29)
            DeviceIO.AppendDebugLog(StringTable.GetString(22210) & address & StringTable.GetString(22284))
        End Sub

        Public Sub DeviceStopQuiescentMode(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 30)
            DeviceIO.AppendDebugLog(StringTable.GetString(22366) & address & StringTable.GetString(22438))
        End Sub

        ''' <summary>
        ''' Modes 31 and 32. DeviceQueryPowerCycleNotification reads with mode 69.
        ''' </summary>
        Public Sub DeviceEnablePowerCycleNotification(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 31)
            DeviceIO.AppendDebugLog(StringTable.GetString(22520) & address & StringTable.GetString(22616))
        End Sub

        Public Sub DeviceDisablePowerCycleNotification(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 32)
            DeviceIO.AppendDebugLog(StringTable.GetString(22698) & address & StringTable.GetString(22796))
        End Sub

        Public Sub DeviceSavePersistentVariables(ByVal address As Byte)
            DeviceIO.SendExtendedCommand(2, address, 254, 33)
            DeviceIO.AppendDebugLog(StringTable.GetString(22878) & address & StringTable.GetString(22962))
        End Sub

        ''' <summary>
        ''' Query counterpart of the Mode wrappers: the reply of SendExtendedCommand is kept in
        ''' LastResult, logged and returned. Modes 48 to 51 here use first argument 3, while
        ''' SendPairedExtendedCommand48 to 51 with value 254 would send first argument 2, so those
        ''' do not coincide.
        ''' </summary>
        Public Function DeviceQueryStatus(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 48)
            DeviceIO.AppendDebugLog(StringTable.GetString(23044) & address & StringTable.GetString(23116) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' DeviceDirectWriteMemory(254, 49) sends (3, 197, 254, 49), the same call as
        ''' DeviceQueryApplicationControllerError(197). In the same way,
        ''' DeviceDirectWriteMemory(254, m) matches each query here called at address 197.
        ''' </summary>
        Public Function DeviceQueryApplicationControllerError(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 49)
            DeviceIO.AppendDebugLog(StringTable.GetString(23186) & address & StringTable.GetString(23288) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryInputDeviceError(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 50)
            DeviceIO.AppendDebugLog(StringTable.GetString(23358) & address & StringTable.GetString(23440) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryMissingShortAddress(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 51)
            DeviceIO.AppendDebugLog(StringTable.GetString(23510) & address & StringTable.GetString(23598) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryVersionNumber(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 52)
            DeviceIO.AppendDebugLog(StringTable.GetString(23668) & address & StringTable.GetString(23742) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Mode 53. The instance arguments of the paired wrappers below are plain Bytes that are
        ''' never checked against the count this query returns.
        ''' </summary>
        Public Function DeviceQueryNumberOfInstances(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 53)
            DeviceIO.AppendDebugLog(StringTable.GetString(23812) & address & StringTable.GetString(23896) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryContentDtr0(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 54)
            DeviceIO.AppendDebugLog(StringTable.GetString(23966) & address & StringTable.GetString(24036) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryContentDtr1(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 55)
            DeviceIO.AppendDebugLog(StringTable.GetString(24106) & address & StringTable.GetString(24176) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryContentDtr2(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 56)
            DeviceIO.AppendDebugLog(StringTable.GetString(24246) & address & StringTable.GetString(24316) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Mode 57. As with QueryRandomAddressH, the three parts need three calls, and each call
        ''' overwrites LastResult.
        ''' </summary>
        Public Function DeviceQueryRandomAddressH(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 57)
            DeviceIO.AppendDebugLog(StringTable.GetString(24386) & address & StringTable.GetString(24464) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryRandomAddressM(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 58)
            DeviceIO.AppendDebugLog(StringTable.GetString(24534) & address & StringTable.GetString(24612) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryRandomAddressL(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 59)
            DeviceIO.AppendDebugLog(StringTable.GetString(24682) & address & StringTable.GetString(24760) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceReadMemoryLocation(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 60)
            DeviceIO.AppendDebugLog(StringTable.GetString(24830) & address & StringTable.GetString(24904) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryApplicationControlEnabled(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 61)
            DeviceIO.AppendDebugLog(StringTable.GetString(24974) & address & StringTable.GetString(25074) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryOperatingMode(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 62)
            DeviceIO.AppendDebugLog(StringTable.GetString(25144) & address & StringTable.GetString(25218) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryManufacturerSpecificMode(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 63)
            DeviceIO.AppendDebugLog(StringTable.GetString(25288) & address & StringTable.GetString(25386) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryQuiescentMode(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 64)
            DeviceIO.AppendDebugLog(StringTable.GetString(25456) & address & StringTable.GetString(25530) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Modes 65 to 68 return one group range per call. A caller that wants all four makes four
        ''' calls and keeps each return value.
        ''' </summary>
        Public Function DeviceQueryGroups0To7(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 65)
            DeviceIO.AppendDebugLog(StringTable.GetString(25600) & address & StringTable.GetString(25680) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryGroups8To15(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 66)
            DeviceIO.AppendDebugLog(StringTable.GetString(25750) & address & StringTable.GetString(25832) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryGroups16To23(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 67)
            DeviceIO.AppendDebugLog(StringTable.GetString(25902) & address & StringTable.GetString(25986) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryGroups24To31(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 68)
            DeviceIO.AppendDebugLog(StringTable.GetString(26056) & address & StringTable.GetString(26140) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryPowerCycleNotification(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 69)
            DeviceIO.AppendDebugLog(StringTable.GetString(26210) & address & StringTable.GetString(26304) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryCapabilities(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 70)
            DeviceIO.AppendDebugLog(StringTable.GetString(26374) & address & StringTable.GetString(26458) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function DeviceQueryExtendedVersionNumber(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 71)
            DeviceIO.AppendDebugLog(StringTable.GetString(26528) & address & StringTable.GetString(26620) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Mode 72 is the highest query mode. The query wrappers cover modes 48 to 72 without gaps.
        ''' </summary>
        Public Function DeviceQueryResetState(ByVal address As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 72)
            DeviceIO.AppendDebugLog(StringTable.GetString(26690) & address & StringTable.GetString(26758) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' In the paired extended wrappers the caller's value goes in the third position and the
        ''' fixed code in the fourth. These are the same positions that carry 254 and the mode
        ''' number in the SendExtendedCommand254 wrappers above. Passing 254 as the value therefore
        ''' reproduces a Mode call whenever the first argument and code match.
        ''' ButtonSetShortTimer(a, 254) equals DeviceIdentify(a), and
        ''' OccupancySetHoldTimer(a, 254) equals DeviceSavePersistentVariables(a).
        ''' QueryPairedExtendedCommand60 to 63 with 254 equal DeviceReadMemoryLocation to DeviceQueryManufacturerSpecificMode.
        ''' </summary>
        Public Sub SetEventPriority(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 97)
            ' The instance is logged after the address, separated by fragment 26898, which every
            ' paired wrapper shares. Only the opening and closing fragments name the command.
            DeviceIO.AppendDebugLog(StringTable.GetString(26828) & address & StringTable.GetString(26898) & instance & StringTable.GetString(26924))
        End Sub

        ''' <summary>
        ''' EnableInstance(193, 1) sends (2, 193, 1, 98), the same call as DeviceInitialise(98). Any
        ''' paired send at address 193 with instance 1 matches DeviceInitialise with that wrapper's
        ''' code.
        ''' </summary>
        Public Sub EnableInstance(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 98)
            DeviceIO.AppendDebugLog(StringTable.GetString(26978) & address & StringTable.GetString(26898) & instance & StringTable.GetString(27042))
        End Sub

        ''' <summary>
        ''' Code 99. Enabling and disabling use codes 98 and 99, and QueryInstanceEnabled reads with
        ''' 134.
        ''' </summary>
        Public Sub DisableInstance(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 99)
            DeviceIO.AppendDebugLog(StringTable.GetString(27096) & address & StringTable.GetString(26898) & instance & StringTable.GetString(27162))
        End Sub

        ''' <summary>
        ''' SetPrimaryInstanceGroup, SetInstanceGroup1 and SetInstanceGroup2 use codes 100 to 102.
        ''' QueryPrimaryInstanceGroup to QueryInstanceGroup2 read with 136 to 138.
        ''' </summary>
        Public Sub SetPrimaryInstanceGroup(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 100)
            DeviceIO.AppendDebugLog(StringTable.GetString(27216) & address & StringTable.GetString(26898) & instance & StringTable.GetString(27304))
        End Sub

        Public Sub SetInstanceGroup1(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 101)
            DeviceIO.AppendDebugLog(StringTable.GetString(27360) & address & StringTable.GetString(26898) & instance & StringTable.GetString(27436))
        End Sub

        Public Sub SetInstanceGroup2(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 102)
            DeviceIO.AppendDebugLog(StringTable.GetString(27492) & address & StringTable.GetString(26898) & instance & StringTable.GetString(27568))
        End Sub

        ''' <summary>
        ''' Code 103. QueryEventScheme reads with 139.
        ''' </summary>
        Public Sub SetEventScheme(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 103)
            DeviceIO.AppendDebugLog(StringTable.GetString(27624) & address & StringTable.GetString(26898) & instance & StringTable.GetString(27692))
        End Sub

        ''' <summary>
        ''' Code 104 is the highest paired send code. The paired sends with first argument 2 use
        ''' codes 0 to 3, 33 to 35, 37, 38, 48 to 51 and 97 to 104.
        ''' </summary>
        Public Sub SetEventFilter(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 104)
            DeviceIO.AppendDebugLog(StringTable.GetString(27748) & address & StringTable.GetString(26898) & instance & StringTable.GetString(27816))
        End Sub

        ''' <summary>
        ''' Paired extended queries for codes 128 to 132, 134 and 136 to 146. The value in the third
        ''' position and the code in the fourth are logged around the shared middle fragment before
        ''' the reply.
        ''' </summary>
        Public Function QueryInstanceType(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 128)
            DeviceIO.AppendDebugLog(StringTable.GetString(27872) & address & StringTable.GetString(26898) & instance & StringTable.GetString(27946) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' QueryResolution(193, 9) sends (3, 193, 9, 129), exactly the call
        ''' DeviceVerifyShortAddress(129) makes. Any paired query at address 193 with instance 9
        ''' matches DeviceVerifyShortAddress with that query's code.
        ''' </summary>
        Public Function QueryResolution(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 129)
            DeviceIO.AppendDebugLog(StringTable.GetString(27990) & address & StringTable.GetString(26898) & instance & StringTable.GetString(28058) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' QueryInstanceError(197, i) equals DeviceDirectWriteMemory(i, 130). Each paired query at
        ''' address 197 matches DeviceDirectWriteMemory with the query's code.
        ''' </summary>
        Public Function QueryInstanceError(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 130)
            DeviceIO.AppendDebugLog(StringTable.GetString(28102) & address & StringTable.GetString(26898) & instance & StringTable.GetString(28178) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' QueryInstanceStatus(193, 32) sends (3, 193, 32, 131), the same as
        ''' DeviceWriteMemoryLocation(131).
        ''' </summary>
        Public Function QueryInstanceStatus(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 131)
            DeviceIO.AppendDebugLog(StringTable.GetString(28222) & address & StringTable.GetString(26898) & instance & StringTable.GetString(28300) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 132. Codes 133 and 135 are skipped, and the next query code is 134.
        ''' </summary>
        Public Function QueryEventPriority(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 132)
            DeviceIO.AppendDebugLog(StringTable.GetString(28344) & address & StringTable.GetString(26898) & instance & StringTable.GetString(28420) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryInstanceEnabled(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 134)
            DeviceIO.AppendDebugLog(StringTable.GetString(28464) & address & StringTable.GetString(26898) & instance & StringTable.GetString(28544) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryPrimaryInstanceGroup(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 136)
            DeviceIO.AppendDebugLog(StringTable.GetString(28588) & address & StringTable.GetString(26898) & instance & StringTable.GetString(28680) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryInstanceGroup1(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 137)
            DeviceIO.AppendDebugLog(StringTable.GetString(28724) & address & StringTable.GetString(26898) & instance & StringTable.GetString(28804) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryInstanceGroup2(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 138)
            DeviceIO.AppendDebugLog(StringTable.GetString(28848) & address & StringTable.GetString(26898) & instance & StringTable.GetString(28928) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryEventScheme(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 139)
            DeviceIO.AppendDebugLog(StringTable.GetString(28972) & address & StringTable.GetString(26898) & instance & StringTable.GetString(29044) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Codes 140 and 141 (QueryInputValueLatch) are separate calls, and each stores its own
        ''' reply in LastResult.
        ''' </summary>
        Public Function QueryInputValue(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 140)
            DeviceIO.AppendDebugLog(StringTable.GetString(29088) & address & StringTable.GetString(26898) & instance & StringTable.GetString(29158) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryInputValueLatch(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 141)
            DeviceIO.AppendDebugLog(StringTable.GetString(29202) & address & StringTable.GetString(26898) & instance & StringTable.GetString(29284) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryFeatureType(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 142)
            DeviceIO.AppendDebugLog(StringTable.GetString(29328) & address & StringTable.GetString(26898) & instance & StringTable.GetString(29400) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryNextFeatureType(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 143)
            DeviceIO.AppendDebugLog(StringTable.GetString(29444) & address & StringTable.GetString(26898) & instance & StringTable.GetString(29526) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Codes 144 to 146 read three filter ranges. SetEventFilter writes with code 104.
        ''' </summary>
        Public Function QueryEventFilter0To7(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 144)
            DeviceIO.AppendDebugLog(StringTable.GetString(29570) & address & StringTable.GetString(26898) & instance & StringTable.GetString(29650) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryEventFilter8To15(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 145)
            DeviceIO.AppendDebugLog(StringTable.GetString(29694) & address & StringTable.GetString(26898) & instance & StringTable.GetString(29776) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 146 is the highest paired query code.
        ''' </summary>
        Public Function QueryEventFilter16To23(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 146)
            DeviceIO.AppendDebugLog(StringTable.GetString(29820) & address & StringTable.GetString(26898) & instance & StringTable.GetString(29904) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' In the 193 group, 193 occupies the address position, a sub-code the third and the
        ''' caller's value or 0 the fourth. The first argument is set per sub-code and does not
        ''' follow from whether a value is passed. DeviceTerminate and DeviceWithdraw use 1 while DeviceRandomise and DeviceInitialise use
        ''' 2. DeviceSearchAddrH to DeviceProgramShortAddress, DeviceWriteMemoryLocationNoReply and DeviceSetDtr0 to DeviceSendTestframe use 1, and sub-codes 3, 9, 10 and 32
        ''' are queries with 3.
        ''' </summary>
        Public Sub DeviceTerminate()
            ' Always sends (1, 193, 0, 0). No other routine here sends a four-number call with
            ' first argument 1 and code 0 at address 193, so this call comes only from
            ' DeviceTerminate.
            DeviceIO.SendExtendedCommand(1, 193, 0, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(29948))
        End Sub

        ''' <summary>
        ''' ButtonSetDoubleTimer(193, 1) sends (2, 193, 1, 1), the same call as DeviceInitialise(1).
        ''' </summary>
        Public Sub DeviceInitialise(ByVal value As Byte)
            DeviceIO.SendExtendedCommand(2, 193, 1, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(30058) & value & StringTable.GetString(3466))
        End Sub

        ''' <summary>
        ''' Always sends (2, 193, 2, 0), which ButtonSetShortTimer(193, 2) also sends.
        ''' </summary>
        Public Sub DeviceRandomise()
            DeviceIO.SendExtendedCommand(2, 193, 2, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(30162))
        End Sub

        ''' <summary>
        ''' Sends 0 as the fourth argument; only the reply is logged. DeviceQueryShortAddress
        ''' follows the same pattern.
        ''' </summary>
        Public Function DeviceCompare() As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, 193, 3, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(30294) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Always sends (1, 193, 4, 0). Only the opening fragment is logged.
        ''' </summary>
        Public Sub DeviceWithdraw()
            DeviceIO.SendExtendedCommand(1, 193, 4, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(30410))
        End Sub

        ''' <summary>
        ''' DeviceSearchAddrH(32) sends (1, 193, 5, 32), the same as OccupancyCatchMovement(193, 5),
        ''' and DeviceSearchAddrH(36) matches OccupancyCancelHoldTimer(193, 5).
        ''' </summary>
        Public Sub DeviceSearchAddrH(ByVal value As Byte)
            DeviceIO.SendExtendedCommand(1, 193, 5, value)
            ' Every value-taking send with first argument 1 in this group closes its log with
            ' 30624, whereas the three-number SearchAddr wrappers close with 478.
            DeviceIO.AppendDebugLog(StringTable.GetString(30518) & value & StringTable.GetString(30624))
        End Sub

        Public Sub DeviceSearchAddrM(ByVal value As Byte)
            DeviceIO.SendExtendedCommand(1, 193, 6, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(30634) & value & StringTable.GetString(30624))
        End Sub

        Public Sub DeviceSearchAddrL(ByVal value As Byte)
            DeviceIO.SendExtendedCommand(1, 193, 7, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(30740) & value & StringTable.GetString(30624))
        End Sub

        ''' <summary>
        ''' Sub-code 8. The value goes out unchanged, while the three-number ProgramShortAddress
        ''' sends to fixed address 183 instead.
        ''' </summary>
        Public Sub DeviceProgramShortAddress(ByVal value As Byte)
            DeviceIO.SendExtendedCommand(1, 193, 8, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(30846) & value & StringTable.GetString(30624))
        End Sub

        ''' <summary>
        ''' The caller's value is the fourth argument, logged before the reply. The sub-code 9 in
        ''' the third position is fixed.
        ''' </summary>
        Public Function DeviceVerifyShortAddress(ByVal value As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, 193, 9, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(30972) & value & StringTable.GetString(7122) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Always sends (3, 193, 10, 0). No paired query uses code 0, so no paired call at address
        ''' 193 reproduces it.
        ''' </summary>
        Public Function DeviceQueryShortAddress() As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, 193, 10, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(31096) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Sub-code 32 with first argument 3 returns a reply. DeviceWriteMemoryLocationNoReply uses
        ''' sub-code 33 with first argument 1 and leaves LastResult unchanged.
        ''' </summary>
        Public Function DeviceWriteMemoryLocation(ByVal value As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, 193, 32, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(31238) & value & StringTable.GetString(7122) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' OccupancyCatchMovement(193, 33) sends (1, 193, 33, 32), the same as
        ''' DeviceWriteMemoryLocationNoReply(32).
        ''' </summary>
        Public Sub DeviceWriteMemoryLocationNoReply(ByVal value As Byte)
            DeviceIO.SendExtendedCommand(1, 193, 33, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(31366) & value & StringTable.GetString(30624))
        End Sub

        ''' <summary>
        ''' OccupancyCancelHoldTimer(193, 48) sends (1, 193, 48, 36), which is the call
        ''' DeviceSetDtr0(36) makes.
        ''' </summary>
        Public Sub DeviceSetDtr0(ByVal value As Byte)
            DeviceIO.SendExtendedCommand(1, 193, 48, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(31512) & value & StringTable.GetString(30624))
        End Sub

        Public Sub DeviceSetDtr1(ByVal value As Byte)
            DeviceIO.SendExtendedCommand(1, 193, 49, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(31606) & value & StringTable.GetString(30624))
        End Sub

        Public Sub DeviceSetDtr2(ByVal value As Byte)
            DeviceIO.SendExtendedCommand(1, 193, 50, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(31700) & value & StringTable.GetString(30624))
        End Sub

        ''' <summary>
        ''' Sub-code 51 is the last of the value-taking sends in this group, and the value goes out
        ''' unchanged.
        ''' </summary>
        Public Sub DeviceSendTestframe(ByVal value As Byte)
            DeviceIO.SendExtendedCommand(1, 193, 51, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(31794) & value & StringTable.GetString(30624))
        End Sub

        ''' <summary>
        ''' The index goes in the third position and the value in the fourth. Both are logged,
        ''' separated by the fragment that DeviceSetDtr1Dtr0 and 201 also use.
        ''' DeviceDirectWriteMemory goes through SendExtendedCommand, unlike SetDtr2AndStore,
        ''' and does not touch ChannelStates.
        ''' </summary>
        Public Function DeviceDirectWriteMemory(ByVal index As Byte, ByVal value As Byte) As Integer
            ' For m from 48 to 72, DeviceDirectWriteMemory(254, m) equals the Device query of mode
            ' m called with address 197. For example, DeviceDirectWriteMemory(254, 48) matches
            ' DeviceQueryStatus(197).
            LastResult = DeviceIO.SendExtendedCommand(3, 197, index, value)
            ' Logs the index, then the value, then the reply, with 32010 between index and value
            ' and 7122 before the reply.
            DeviceIO.AppendDebugLog(StringTable.GetString(31908) & index & StringTable.GetString(32010) & value & StringTable.GetString(7122) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' DeviceSetDtr1Dtr0 and 201 use first argument 1 and send four numbers. WriteMemoryLocation
        ''' and WriteMemoryLocationNoReply above send only three through SendCommand, so the index-taking forms
        ''' are distinct calls.
        ''' </summary>
        Public Sub DeviceSetDtr1Dtr0(ByVal index As Byte, ByVal value As Byte)
            ' OccupancyCatchMovement(199, i) sends (1, 199, i, 32), the same call as
            ' DeviceSetDtr1Dtr0(i, 32).
            DeviceIO.SendExtendedCommand(1, 199, index, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(32032) & index & StringTable.GetString(32010) & value & StringTable.GetString(30624))
        End Sub

        ''' <summary>
        ''' OccupancyCancelHoldTimer(201, i) equals DeviceSetDtr2Dtr1(i, 36). Neither the index nor
        ''' the value is range-checked, so any Byte goes out as given.
        ''' </summary>
        Public Sub DeviceSetDtr2Dtr1(ByVal index As Byte, ByVal value As Byte)
            DeviceIO.SendExtendedCommand(1, 201, index, value)
            DeviceIO.AppendDebugLog(StringTable.GetString(32114) & index & StringTable.GetString(32010) & value & StringTable.GetString(30624))
        End Sub

        ''' <summary>
        ''' Codes 0 to 3 go in the fourth position with first argument 2. ButtonSetShortTimer and ButtonSetDoubleTimer with value 254
        ''' coincide with DeviceIdentify and DeviceResetPowerCycleSeen for the same address.
        ''' </summary>
        Public Sub ButtonSetShortTimer(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 0)
            DeviceIO.AppendDebugLog(StringTable.GetString(32196) & address & StringTable.GetString(26898) & instance & StringTable.GetString(32266))
        End Sub

        Public Sub ButtonSetDoubleTimer(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 1)
            DeviceIO.AppendDebugLog(StringTable.GetString(32318) & address & StringTable.GetString(26898) & instance & StringTable.GetString(32390))
        End Sub

        ''' <summary>
        ''' ButtonSetRepeatTimer(193, 1) sends (2, 193, 1, 2), the same as DeviceInitialise(2).
        ''' </summary>
        Public Sub ButtonSetRepeatTimer(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 2)
            DeviceIO.AppendDebugLog(StringTable.GetString(32442) & address & StringTable.GetString(26898) & instance & StringTable.GetString(32514))
        End Sub

        Public Sub ButtonSetStuckTimer(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 3)
            DeviceIO.AppendDebugLog(StringTable.GetString(32566) & address & StringTable.GetString(26898) & instance & StringTable.GetString(32636))
        End Sub

        ''' <summary>
        ''' Paired extended queries for codes 10 to 15. Each stores its reply in LastResult before
        ''' logging it.
        ''' </summary>
        Public Function ButtonQueryShortTimer(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 10)
            DeviceIO.AppendDebugLog(StringTable.GetString(32688) & address & StringTable.GetString(26898) & instance & StringTable.GetString(32764) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' ButtonQueryShortTimerMin(193, 9) sends (3, 193, 9, 11), which is
        ''' DeviceVerifyShortAddress(11).
        ''' </summary>
        Public Function ButtonQueryShortTimerMin(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 11)
            DeviceIO.AppendDebugLog(StringTable.GetString(32806) & address & StringTable.GetString(26898) & instance & StringTable.GetString(32890) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Codes 12 and 13 pair a timer with its minimum, as 10 and 11 do. Each is still a separate
        ''' call with its own reply.
        ''' </summary>
        Public Function ButtonQueryDoubleTimer(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 12)
            DeviceIO.AppendDebugLog(StringTable.GetString(32932) & address & StringTable.GetString(26898) & instance & StringTable.GetString(33010) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function ButtonQueryDoubleTimerMin(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 13)
            DeviceIO.AppendDebugLog(StringTable.GetString(33052) & address & StringTable.GetString(26898) & instance & StringTable.GetString(33138) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' ButtonQueryRepeatTimer(197, i) equals DeviceDirectWriteMemory(i, 14).
        ''' </summary>
        Public Function ButtonQueryRepeatTimer(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 14)
            DeviceIO.AppendDebugLog(StringTable.GetString(33180) & address & StringTable.GetString(26898) & instance & StringTable.GetString(33258) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 15. No paired query uses codes 16 to 40, so the next paired query code is 41.
        ''' </summary>
        Public Function ButtonQueryStuckTimer(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 15)
            DeviceIO.AppendDebugLog(StringTable.GetString(33300) & address & StringTable.GetString(26898) & instance & StringTable.GetString(33376) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Within codes 32 to 38, this wrapper and OccupancyCancelHoldTimer pass 1 as the first
        ''' argument. Codes 33 to 35, 37 and 38 pass 2, so the first argument cannot be inferred
        ''' from the code.
        ''' </summary>
        Public Sub OccupancyCatchMovement(ByVal address As Byte, ByVal instance As Byte)
            ' With instance 254 this sends (1, a, 254, 32), which differs from
            ' DeviceDisablePowerCycleNotification(a) only in the first argument, 1 versus 2.
            DeviceIO.SendExtendedCommand(1, address, instance, 32)
            DeviceIO.AppendDebugLog(StringTable.GetString(33418) & address & StringTable.GetString(26898) & instance & StringTable.GetString(33488))
        End Sub

        Public Sub OccupancySetHoldTimer(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 33)
            DeviceIO.AppendDebugLog(StringTable.GetString(33518) & address & StringTable.GetString(26898) & instance & StringTable.GetString(33588))
        End Sub

        ''' <summary>
        ''' Code 34. With instance 254 no Device mode wrapper matches, because mode 34 is not sent
        ''' by name.
        ''' </summary>
        Public Sub OccupancySetReportTimer(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 34)
            DeviceIO.AppendDebugLog(StringTable.GetString(33642) & address & StringTable.GetString(26898) & instance & StringTable.GetString(33716))
        End Sub

        Public Sub OccupancySetDeadtimeTimer(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 35)
            DeviceIO.AppendDebugLog(StringTable.GetString(33770) & address & StringTable.GetString(26898) & instance & StringTable.GetString(33848))
        End Sub

        ''' <summary>
        ''' Code 36 with first argument 1. OccupancyCancelHoldTimer and OccupancyCatchMovement are
        ''' the only paired sends that use 1.
        ''' </summary>
        Public Sub OccupancyCancelHoldTimer(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(1, address, instance, 36)
            DeviceIO.AppendDebugLog(StringTable.GetString(33902) & address & StringTable.GetString(26898) & instance & StringTable.GetString(33978))
        End Sub

        ''' <summary>
        ''' Code 37 with first argument 2. SetSensitivity follows with 38.
        ''' </summary>
        Public Sub SendPairedExtendedCommand37(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 37)
            DeviceIO.AppendDebugLog(StringTable.GetString(34032) & address & StringTable.GetString(26898) & instance & StringTable.GetString(34112))
        End Sub

        ''' <summary>
        ''' Code 38. QuerySensitivity reads with code 43, and nothing here stores either value in
        ''' ChannelFilters.SensitivityValues.
        ''' </summary>
        Public Sub SetSensitivity(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 38)
            DeviceIO.AppendDebugLog(StringTable.GetString(34166) & address & StringTable.GetString(26898) & instance & StringTable.GetString(34238))
        End Sub

        ''' <summary>
        ''' Paired extended queries for codes 41 to 47, same shape as the 10 to 15 group.
        ''' </summary>
        Public Function QueryPairedExtendedCommand41(ByVal address As Byte, ByVal instance As Byte) As Integer
            ' QueryPairedExtendedCommand41(193, 32) sends (3, 193, 32, 41), the same as
            ' DeviceWriteMemoryLocation(41).
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 41)
            DeviceIO.AppendDebugLog(StringTable.GetString(34292) & address & StringTable.GetString(26898) & instance & StringTable.GetString(34388) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryPairedExtendedCommand42(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 42)
            DeviceIO.AppendDebugLog(StringTable.GetString(34430) & address & StringTable.GetString(26898) & instance & StringTable.GetString(34514) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QuerySensitivity(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 43)
            DeviceIO.AppendDebugLog(StringTable.GetString(34556) & address & StringTable.GetString(26898) & instance & StringTable.GetString(34632) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryPairedExtendedCommand44(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 44)
            DeviceIO.AppendDebugLog(StringTable.GetString(34674) & address & StringTable.GetString(26898) & instance & StringTable.GetString(34756) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryPairedExtendedCommand45(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 45)
            DeviceIO.AppendDebugLog(StringTable.GetString(34798) & address & StringTable.GetString(26898) & instance & StringTable.GetString(34872) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryPairedExtendedCommand46(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 46)
            DeviceIO.AppendDebugLog(StringTable.GetString(34914) & address & StringTable.GetString(26898) & instance & StringTable.GetString(34992) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Code 47 is the last of the 41 to 47 run. The next paired query codes are 60 to 63.
        ''' </summary>
        Public Function QueryPairedExtendedCommand47(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 47)
            DeviceIO.AppendDebugLog(StringTable.GetString(35034) & address & StringTable.GetString(26898) & instance & StringTable.GetString(35104) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Codes 48 to 51 are sent with first argument 2, while the DeviceQueryStatus to DeviceQueryMissingShortAddress wrappers are
        ''' queries with 3, so these never reproduce them.
        ''' </summary>
        Public Sub SendPairedExtendedCommand48(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 48)
            DeviceIO.AppendDebugLog(StringTable.GetString(35146) & address & StringTable.GetString(26898) & instance & StringTable.GetString(35220))
        End Sub

        Public Sub SendPairedExtendedCommand49(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 49)
            DeviceIO.AppendDebugLog(StringTable.GetString(35274) & address & StringTable.GetString(26898) & instance & StringTable.GetString(35344))
        End Sub

        Public Sub SendPairedExtendedCommand50(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 50)
            DeviceIO.AppendDebugLog(StringTable.GetString(35398) & address & StringTable.GetString(26898) & instance & StringTable.GetString(35476))
        End Sub

        ''' <summary>
        ''' Code 51. These four differ from the 193-group sub-codes 48 to 51, because those sit in
        ''' the third position rather than the fourth.
        ''' </summary>
        Public Sub SendPairedExtendedCommand51(ByVal address As Byte, ByVal instance As Byte)
            DeviceIO.SendExtendedCommand(2, address, instance, 51)
            DeviceIO.AppendDebugLog(StringTable.GetString(35530) & address & StringTable.GetString(26898) & instance & StringTable.GetString(35608))
        End Sub

        ''' <summary>
        ''' Codes 60 to 63 are queries with first argument 3. With value 254 each makes exactly the
        ''' call of DeviceReadMemoryLocation to DeviceQueryManufacturerSpecificMode.
        ''' </summary>
        Public Function QueryPairedExtendedCommand60(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 60)
            DeviceIO.AppendDebugLog(StringTable.GetString(35662) & address & StringTable.GetString(26898) & instance & StringTable.GetString(35744) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' QueryPairedExtendedCommand61(197, i) equals DeviceDirectWriteMemory(i, 61).
        ''' </summary>
        Public Function QueryPairedExtendedCommand61(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 61)
            DeviceIO.AppendDebugLog(StringTable.GetString(35786) & address & StringTable.GetString(26898) & instance & StringTable.GetString(35868) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryPairedExtendedCommand62(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 62)
            DeviceIO.AppendDebugLog(StringTable.GetString(35910) & address & StringTable.GetString(26898) & instance & StringTable.GetString(35988) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        Public Function QueryPairedExtendedCommand63(ByVal address As Byte, ByVal instance As Byte) As Integer
            LastResult = DeviceIO.SendExtendedCommand(3, address, instance, 63)
            DeviceIO.AppendDebugLog(StringTable.GetString(36030) & address & StringTable.GetString(26898) & instance & StringTable.GetString(36104) & LastResult & StringTable.GetString(478))
            Return LastResult
        End Function

        ''' <summary>
        ''' Per-slot record held in ChannelStates. It holds public fields only, and the one field
        ''' written in this module is Mode, by SetDtr2AndStore.
        ''' </summary>
        Public Class ChannelState
            ''' <summary>
            ''' Starts at -1, not the Integer default of 0, so a freshly created record cannot be
            ''' mistaken for one holding slot 0, the first valid index of ChannelStates.
            ''' </summary>
            Public ShortAddress As Integer = -1
            ''' <summary>
            ''' String fields start as Nothing. Reading Length or calling a method on one throws
            ''' NullReferenceException until it has been assigned.
            ''' </summary>
            Public Caption As String
            Public TypeName As String
            Public StatusText As String
            Public NameFour As String
            Public GtinText As String
            ''' <summary>
            ''' Starts at -1, while StampLongB and RandomAddress start at the Long default of 0.
            ''' </summary>
            Public CommittedRandomAddress As Long = -1
            ''' <summary>
            ''' Among the scalar fields, only ShortAddress, CommittedRandomAddress and Mode start at
            ''' something other than 0 or Nothing, so the Integer fields from here on start at 0.
            ''' </summary>
            Public ActualLevel As Integer
            Public DelayA As Integer
            Public DelayB As Integer
            Public DelayC As Integer
            ''' <summary>
            ''' StampLongB is a Long, 8 bytes wide, and starts at 0, unlike CommittedRandomAddress.
            ''' </summary>
            Public StampLongB As Long
            Public LevelA As Integer
            Public LevelB As Integer
            Public GearStatus As Integer
            ''' <summary>
            ''' Every new instance starts with 222. SetDtr2AndStore later overwrites it with
            ''' a byte in 0 to 255.
            ''' </summary>
            Public Mode As Integer = 222
            Public PowerOnLevel As Integer
            Public SystemFailureLevel As Integer
            Public MinLevel As Integer
            Public MaxLevel As Integer
            Public FadeRate As Integer
            Public FadeTime As Integer
            Public CountC As Integer
            Public CountD As Integer
            Public CountE As Integer
            ''' <summary>
            ''' RandomAddress and CommittedRandomAddress are separate Long fields, and assigning one
            ''' does not update the other.
            ''' </summary>
            Public RandomAddress As Long
            Public FlagA As Integer
            ''' <summary>
            ''' GroupMask is Integer here but Long in InputDevice. Copying from that record to this
            ''' one narrows the value and throws OverflowException under default checking for values
            ''' above 2,147,483,647.
            ''' </summary>
            Public GroupMask As Integer
            ''' <summary>
            ''' Upper bound 16 gives 17 entries, indices 0 to 16.
            ''' </summary>
            Public SceneLevels(16) As Integer
            ''' <summary>
            ''' Upper bound 256 gives 257 entries, so every Byte value 0 to 255 is a valid index.
            ''' The twelve tables of this size take 12 × 257 × 4 = 12,336 bytes per record, and
            ''' filling all 65 ChannelStates entries allocates about 802,000 bytes for them alone.
            ''' Each instance gets its own arrays.
            ''' </summary>
            Public MemoryBank1(256) As Integer
            Public TableC(256) As Integer
            Public TableD(256) As Integer
            Public MemoryBank201(256) As Integer
            Public MemoryBank202(256) As Integer
            Public MemoryBank203(256) As Integer
            Public MemoryBank204(256) As Integer
            Public MemoryBank205(256) As Integer
            Public MemoryBank206(256) As Integer
            Public MemoryBank207(256) As Integer
            Public PhysicalMinLevel As Integer
            Public VersionNumber As Integer
            Public DeviceType As Integer
            ''' <summary>
            ''' DeviceTypes has 257 entries like the memory banks, while DeviceType beside it holds
            ''' a single Integer.
            ''' </summary>
            Public DeviceTypes(256) As Integer
            Public MemoryBank0(256) As Integer
        End Class

        ''' <summary>
        ''' Plain record with no initialisers, so every field of a new instance is 0.
        ''' </summary>
        Public Class ChannelEmergency
            ''' <summary>
            ''' Twenty-four Integer fields, giving 24 × 4 = 96 bytes of field data per instance.
            ''' </summary>
            Public StartA As Integer
            Public BatteryCharge As Integer
            Public EmergencyMode As Integer
            Public StartD As Integer
            Public EmergencyLevel As Integer
            Public ProlongTime As Integer
            ''' <summary>
            ''' NextFunctionTestTime and NextDurationTestTime are Integers, so they cap at
            ''' 2,147,483,647, and nothing in this module updates them.
            ''' </summary>
            Public NextFunctionTestTime As Integer
            Public NextDurationTestTime As Integer
            Public FunctionTestInterval As Integer
            Public DurationTestInterval As Integer
            Public TestExecutionTimeout As Integer
            ''' <summary>
            ''' EmergencyQueryDurationTestResult returns its reply without writing this field.
            ''' </summary>
            Public DurationTestResult As Integer
            Public LampEmergencyTime As Integer
            Public LampTotalOperationTime As Integer
            Public RatedDuration As Integer
            Public SpanD As Integer
            Public EmergencyStatus As Integer
            Public FailureStatus As Integer
            Public WidthC As Integer
            Public WidthD As Integer
            Public HeightA As Integer
            Public EmergencyMaxLevel As Integer
            Public EmergencyMinLevel As Integer
            Public HeightD As Integer
        End Class

        ''' <summary>
        ''' Nine Integer fields, all starting at 0, which is 36 bytes of field data.
        ''' </summary>
        Public Class ChannelLevels
            Public LevelA As Integer
            Public LevelB As Integer
            Public LevelC As Integer
            ''' <summary>
            ''' LedSelectDimmingCurve and LedQueryDimmingCurve only send; neither reads nor writes
            ''' CurveType.
            ''' </summary>
            Public CurveType As Integer
            Public LevelE As Integer
            Public LevelF As Integer
            Public LevelG As Integer
            Public LevelH As Integer
            Public LevelI As Integer
        End Class

        ''' <summary>
        ''' Eight Integer fields starting at 0. The Switching wrappers only send and never write
        ''' these threshold fields.
        ''' </summary>
        Public Class ChannelSwitching
            Public SwitchStatus As Integer
            Public UpSwitchOnThreshold As Integer
            Public UpSwitchOffThreshold As Integer
            Public DownSwitchOnThreshold As Integer
            Public DownSwitchOffThreshold As Integer
            Public RouteF As Integer
            Public RouteG As Integer
            Public Features As Integer
        End Class

        ''' <summary>
        ''' Mixes Integer and Long fields. TableA and SceneTc each hold 17 entries, indices 0 to 16,
        ''' allocated per instance.
        ''' </summary>
        Public Class ChannelColour
            Public MapA As Integer
            Public MapB As Integer
            ''' <summary>
            ''' ColourTemperatureKelvin is an Integer while ColourTemperature is a Long. They are
            ''' separate fields, and nothing here keeps them in step.
            ''' </summary>
            Public ColourTemperatureKelvin As Integer
            Public StampA As Long
            Public StampB As Long
            Public ColourTemperature As Long
            Public MapD As Integer
            Public MapE As Integer
            Public MapF As Integer
            Public MapG As Integer
            ''' <summary>
            ''' The Kelvin limits are Integers, while CoolestTc to PhysicalWarmestTc further down
            ''' are Longs, and each field is stored independently.
            ''' </summary>
            Public CoolestTcKelvin As Integer
            Public WarmestTcKelvin As Integer
            Public PhysicalCoolestTcKelvin As Integer
            Public PhysicalWarmestTcKelvin As Integer
            Public CoolestTc As Long
            Public WarmestTc As Long
            Public PhysicalCoolestTc As Long
            Public PhysicalWarmestTc As Long
            Public TableA(16) As Integer
            Public SceneTc(16) As Integer
            Public MapL As Integer
            ''' <summary>
            ''' PowerOnTc and SystemFailureTc are single Integers, while SceneTc holds one value per
            ''' scene index from 0 to 16.
            ''' </summary>
            Public PowerOnTc As Integer
            Public MapN As Integer
            Public SystemFailureTc As Integer
        End Class

        ''' <summary>
        ''' ShortAddress and CommittedRandomAddress start at -1 and ModeA at 222, the same starting values as ShortAddress,
        ''' CommittedRandomAddress and Mode in ChannelState. Arrays with bound 32 hold 33 entries and those with
        ''' bound 48 hold 49.
        ''' </summary>
        Public Class InputDevice
            Public ShortAddress As Integer = -1
            ''' <summary>
            ''' The seven String fields of this record start as Nothing until they are assigned.
            ''' </summary>
            Public ProductName As String
            Public ProductType As String
            Public ProductFileName As String
            Public ProductImageFile As String
            Public GtinText As String
            Public ManufacturerName As String
            Public ArticleNumber As String
            Public CommittedRandomAddress As Long = -1
            Public OptionFlags As Integer
            ''' <summary>
            ''' 33 entries, indices 0 to 32. The four Block arrays after it hold 49 entries each.
            ''' </summary>
            Public BlockOneValues(32) As Integer
            ''' <summary>
            ''' BlockTwoValues to BlockFiveValues take 4 × 49 × 4 = 784 bytes of elements in total.
            ''' </summary>
            Public BlockTwoValues(48) As Integer
            Public BlockThreeValues(48) As Integer
            Public BlockFourValues(48) As Integer
            Public BlockFiveValues(48) As Integer
            Public StampB As Long
            Public ModeA As Integer = 222
            Public StatusBits As Integer
            Public ModeC As Integer
            Public ArrayF(32) As Integer
            Public ArrayG(32) As Integer
            Public CountA As Integer
            Public RandomAddress As Long
            Public GroupMask As Long
            Public CountB As Integer
            Public CountC As Integer
            Public PowerCycleFlag As Integer
            Public ArrayH(32) As Integer
            Public ArrayI(32) As Integer
            Public ArrayJ(32) As Integer
            Public ArrayK(32) As Integer
            Public ArrayL(32) As Integer
            ''' <summary>
            ''' InstanceTypes has 33 entries, so an instance Byte above 32 cannot index it and
            ''' raises IndexOutOfRangeException.
            ''' </summary>
            Public InstanceTypes(32) As Integer
            ''' <summary>
            ''' The only Long array in the record, with 33 entries like the Integer arrays beside
            ''' it.
            ''' </summary>
            Public LongArray(32) As Long
            ''' <summary>
            ''' Same bound as InstanceTypes, so the same instance index range of 0 to 32 applies.
            ''' </summary>
            Public ExtendedSettings(32) As Integer
            ''' <summary>
            ''' InstanceCount starts at 0, and nothing ties it to the 33-entry arrays, so a count
            ''' above 33 would run past them if used as a loop bound.
            ''' </summary>
            Public InstanceCount As Integer
            Public VersionNumber As Integer
            Public ArrayO(32) As Integer
            Public ArrayP(32) As Integer
            Public CountG As Integer
        End Class

        ''' <summary>
        ''' Seven arrays of 33 entries each, indices 0 to 32, allocated when an instance is created.
        ''' ChannelFilters and ChannelWindow below follow the same layout with eight arrays.
        ''' </summary>
        Public Class ChannelBuffers
            ''' <summary>
            ''' The seven arrays take 7 × 33 × 4 = 924 bytes of elements per instance.
            ''' </summary>
            Public Setting10(32) As Integer
            Public Setting11(32) As Integer
            Public Setting12(32) As Integer
            Public Setting13(32) As Integer
            Public Setting14(32) As Integer
            Public Setting15(32) As Integer
            Public BufferG(32) As Integer
        End Class

        ''' <summary>
        ''' Eight 33-entry arrays, which is 8 × 33 × 4 = 1,056 bytes of elements per instance.
        ''' </summary>
        Public Class ChannelFilters
            Public FilterA(32) As Integer
            Public FilterB(32) As Integer
            Public FilterC(32) As Integer
            Public FilterD(32) As Integer
            Public FilterE(32) As Integer
            Public FilterF(32) As Integer
            ''' <summary>
            ''' SensitivityValues has 33 entries, indices 0 to 32, like the other filter arrays.
            ''' </summary>
            Public SensitivityValues(32) As Integer
            Public FilterH(32) As Integer
        End Class

        ''' <summary>
        ''' Eight 33-entry arrays, 1,056 bytes of elements per instance, the same as ChannelFilters.
        ''' </summary>
        Public Class ChannelWindow
            Public WindowA(32) As Integer
            Public WindowB(32) As Integer
            Public WindowC(32) As Integer
            Public WindowD(32) As Integer
            Public WindowE(32) As Integer
            Public WindowF(32) As Integer
            Public WindowG(32) As Integer
            Public WindowH(32) As Integer
        End Class

        ''' <summary>
        ''' Six arrays of 33 entries each, indices 0 to 32, allocated per instance.
        ''' </summary>
        Public Class ChannelCalibration
            ''' <summary>
            ''' The six arrays take 6 × 33 × 4 = 792 bytes of elements per instance.
            ''' </summary>
            Public CalibrationA(32) As Integer
            Public CalibrationB(32) As Integer
            Public CalibrationC(32) As Integer
            Public CalibrationD(32) As Integer
            Public CalibrationE(32) As Integer
            Public CalibrationF(32) As Integer
        End Class
    End Module
End Namespace
