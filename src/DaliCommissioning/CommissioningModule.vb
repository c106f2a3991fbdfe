' Drives commissioning and configuration of bus devices through CommandSet and DeviceIO, and
' copies what it reads into CommandSet's per-slot tables and into controls on the main form.
' CommissionDevices runs a three-pass bit-by-bit search over each gear's 24-bit random address and
' programs short addresses. ReadControllerInfo fills the controller tab through direct
' DeviceIO.SendCommand reads. ShowSelectedDeviceDetails reads a device's descriptor and identity,
' shows them, hands off to a product-specific page and then commits the cache, so later
' IsRefreshNeeded checks skip bus reads until the stored random address changes or a read is
' forced. Nearly every Device* call reports its reply through CommandSet.LastResult, so the line
' after each call reads that value before another command overwrites it.
Imports App.Localization
Imports App.Panels
Imports App.PirV1
Imports App.PirV2
Imports Device
Imports Device.Protocol
Imports Imaging
Imports RotaryPanel
Imports RotSwitchUi
Imports SwitchBUi
Imports SwitchUi

Namespace DaliCommissioning
''' <summary>
''' The module keeps no state of its own. Results go into CommandSet tables (InputDeviceTable,
''' ChannelBufferTable, ChannelFilterTable), CommandSet selection fields and controls on
''' My.Forms.MainForm. Methods touch form controls directly and pump messages with DoEvents between
''' bus calls, so they run on the UI thread, and other UI handlers can fire while a search or read
''' is still in progress.
''' </summary>
Module CommissioningModule
    'Search Control Gear
    Public Function CommissionDevices(ByVal subfunction As Byte) As Byte
        ' newAddr is set on both programming paths before it is used. The 127 path leaves the
        ' While loop instead when no slot is free.
        Dim newAddr As Byte

        ' The start and end log lines bracket the run. The early returns skip the end lines, so a
        ' log without them shows a run that returned 0.
        Call DeviceIO.AppendDebugLog(StringTable.GetString(39260) & subfunction & StringTable.GetString(38634))

        ' Counts verified addressings across all three passes. The count also feeds the wait text
        ' and, for subfunction 255, becomes the next short address: the first gear found gets 0,
        ' the second 1, and so on.
        Dim addressedCount As Byte = 0
        ' Quiescent mode starts first and is stopped only at the very end of a run that addressed
        ' something. Terminate then ends any initialise state left over from an earlier run before
        ' this run initialises.
        Call CommandSet.DeviceStartQuiescentMode(&HFF)
        Call CommandSet.DeviceTerminate()
        If subfunction = 255 Then
            ' DTR0 is loaded right before SetShortAddress, and DTR1/DTR2 before each group-removal
            ' command. Each command acts on the DTR values already sent, so these pairs must stay
            ' together and in this order.
            Call CommandSet.DeviceSetDtr0(&HFF)
            Call CommandSet.DeviceSetShortAddress(&HFF)
            Call CommandSet.DeviceSetDtr1(&HFF)
            Call CommandSet.DeviceSetDtr2(&HFF)
            Call CommandSet.DeviceRemoveFromGroups0To15(&HFF)
            Call CommandSet.DeviceSetDtr1(&HFF)
            Call CommandSet.DeviceSetDtr2(&HFF)
            Call CommandSet.DeviceRemoveFromGroups16To31(&HFF)
            ' Initialise follows the reset commands, and Randomise then gives each gear the random
            ' address that the search below narrows down.
            Call CommandSet.DeviceInitialise(&HFF)
            Call CommandSet.DeviceRandomise()

            ' Marks all 64 slots as free with -1, so the table matches a bus on which every short
            ' address was just reset.
            For slot = 0 To 63
                CommandSet.InputDeviceTable(slot).ShortAddress = -1              'Init short address
            Next
        ElseIf subfunction = 127 Then
            ' InputDeviceTable is left as it is, so slots that already hold a short address are
            ' skipped when addresses are picked below.
            Call CommandSet.DeviceInitialise(&H7F)
            Call CommandSet.DeviceRandomise()
        Else
            ' Return Nothing in a Byte function yields 0, the same result as a search that found
            ' nothing. This path also skips the end log lines and StopQuiescentMode.
            Return Nothing
        End If

        ' Runs the whole search three times. Passes 1 and 2 re-initialise with &H7F and randomise
        ' again, even when pass 0 used &HFF, so later passes work with new random addresses. The
        ' 200 ms waits keep the pass start and the randomise apart from the first search commands.
        For pass = 0 To 2

            Call DeviceIO.WaitMilliseconds(200)

            If pass > 0 Then
                Call CommandSet.DeviceInitialise(&H7F)
                Call CommandSet.DeviceRandomise()
            End If
            Call DeviceIO.WaitMilliseconds(200)


            Dim searchActive = True
            Dim slot As Byte
            ' addressedCount is not reset between passes, so the three passes together stop after 64
            ' addressed gear. That matches the 64 table slots.
            While addressedCount < 64

                ' A device is found by building its random address as three bytes (high, middle,
                ' low), one bit per step from the top bit down. The *Trial variables hold the
                ' value under test; searchHigh, searchMiddle and searchLow hold the bits already
                ' kept.
                Dim searchHigh, middleTrial, searchLow, highTrial, lowTrial, searchMiddle, topBit As Byte
                searchHigh = 0
                middleTrial = 0
                searchLow = 0
                highTrial = 0
                lowTrial = 0
                searchMiddle = 0
                ' topBit is only ever 128. The shift comes from dividing by 2 raised to the step
                ' within the byte. All search values restart at 0 for every device.
                topBit = 128

                ' Search address 0,0,0 is sent before the first compare, so all three search bytes
                ' start from a known value. After this the loop re-sends only the byte under test,
                ' except at steps 8 and 16, where the finished byte is re-sent.
                Call CommandSet.DeviceSearchAddrH(searchHigh)
                Call CommandSet.DeviceSearchAddrM(searchMiddle)
                Call CommandSet.DeviceSearchAddrL(searchLow)
                ' reply starts at 1 so that step 0 takes the non-negative branch and keeps no bit
                ' from a trial that was never sent.
                Dim reply As Integer = 1

                'Search the long address of the control gear
                For searchStep = 0 To 24

                    If searchActive = False Then
                        Exit While
                    End If

                    'Wait label
                    Call MainFormHelper.SetWaitInfo(UiTextLocalizer.TranslateText(StringTable.GetString(39308)) & StringTable.GetString(38300) & addressedCount)

                    ' Progress spans all three passes as 72 steps of 24 each. For example, pass 1
                    ' step 12 gives (24 + 12) * 100 / 72 = 50, and step 24 of pass 2 reaches 100.
                    ' The Double result is converted to Integer on assignment.
                    My.Forms.MainForm.WaitCircle_ProgressBar.Value = (pass * 24 + searchStep) * 100 / 72

                    ' Step 24 turns the largest search value that got no answer into the smallest
                    ' one that does. If the last trial (searchLow Or 1) answered, searchLow + 1 equals that
                    ' trial. If it did not, the answer lies one above it: lowTrial = &H3F gives searchLow =
                    ' &H40. Only the low byte is adjusted.
                    If searchStep = 24 Then
                        If reply >= 0 Then
                            searchLow = searchLow + 1
                        ElseIf reply < 0 Then
                            ' lowTrial + 1 would be 256, which overflows the Byte and raises an
                            ' OverflowException under VB's default overflow checking. In that case
                            ' searchLow is left unchanged.
                            If lowTrial <> 255 Then
                                searchLow = lowTrial + 1
                            End If
                        End If
                        ' Only the low search byte is re-sent here. High and middle already hold
                        ' their kept values from steps 8 and 16, so the gear now compares against
                        ' the full finished address.
                        Call CommandSet.DeviceSearchAddrL(searchLow)
                        ' Exit For skips the DoEvents at the loop end. The compare after the loop
                        ' then checks the finished address.
                        Exit For
                    ElseIf searchStep < 8 Then
                        If reply < 0 Then
                            ' A negative result for the previous trial keeps that trial's bit, so
                            ' the kept value becomes the trial before the next bit is tried. A
                            ' non-negative result leaves searchHigh as it is, which drops the bit.
                            searchHigh = highTrial                                                              'Save highTrial
                            ' Tries the next bit of the high byte on top of the bits already kept
                            ' in searchHigh. 128 / 2^searchStep equals 128 >> searchStep, so searchStep = 3 gives
                            ' 16, and searchHigh = &H40 then yields highTrial = &H50. The quotient is always an
                            ' exact power of two, so the Or stays integral.
                            highTrial = searchHigh Or topBit / (2 ^ (searchStep))                                      'highTrial=searchHigh|(topBit>>searchStep)
                            Call CommandSet.DeviceSearchAddrH(highTrial)                       'searchAddrH(highTrial)
                            Call CommandSet.DeviceCompare()                         'Setup Command
                            ' LastResult is read straight after Compare because the next Device*
                            ' call replaces it.
                            reply = CommandSet.LastResult
                        ElseIf reply >= 0 Then
                            highTrial = searchHigh Or topBit / (2 ^ (searchStep))                                      'highTrial=searchHigh|(topBit>>searchStep)
                            Call CommandSet.DeviceSearchAddrH(highTrial)                       'searchAddrH(highTrial)
                            Call CommandSet.DeviceCompare()                         'Setup Command
                            reply = CommandSet.LastResult
                        End If
                    ElseIf searchStep = 8 Then
                        ' topBit is already 128 here. The shift for the middle byte comes from
                        ' searchStep - 8, so step 8 tries 128 and step 15 tries 1.
                        topBit = 128
                        If reply < 0 Then
                            searchHigh = highTrial                                                              'Save highTrial
                            ' Step 8 closes the high byte. It keeps or drops that byte's last bit
                            ' (value 1), then tries bit 7 of the middle byte. It re-sends searchHigh so
                            ' the gear compares against the kept high byte and not against the
                            ' last trial highTrial.
                            middleTrial = searchMiddle Or topBit / (2 ^ (searchStep - 8))                                 'middleTrial=searchMiddle|(topBit>>(searchStep-8))
                            Call CommandSet.DeviceSearchAddrH(searchHigh)                       'searchAddrH(searchHigh)
                            Call CommandSet.DeviceSearchAddrM(middleTrial)                       'searchAddrM(middleTrial)
                            Call CommandSet.DeviceCompare()                         'Setup Command
                            reply = CommandSet.LastResult
                        ElseIf reply >= 0 Then
                            middleTrial = searchMiddle Or topBit / (2 ^ (searchStep - 8))                                 'middleTrial=searchMiddle|(topBit>>(searchStep-8))
                            Call CommandSet.DeviceSearchAddrH(searchHigh)                       'searchAddrH(searchHigh)
                            Call CommandSet.DeviceSearchAddrM(middleTrial)                       'searchAddrM(middleTrial)
                            Call CommandSet.DeviceCompare()                         'Setup Command
                            reply = CommandSet.LastResult
                        End If
                    ElseIf searchStep > 8 And searchStep < 16 Then
                        If reply < 0 Then
                            searchMiddle = middleTrial                                                             'Save searchMiddle
                            middleTrial = searchMiddle Or topBit / (2 ^ (searchStep - 8))                                 'middleTrial=searchMiddle|(topBit>>(searchStep-8))
                            Call CommandSet.DeviceSearchAddrM(middleTrial)                       'searchAddrM(middleTrial)
                            Call CommandSet.DeviceCompare()                         'Setup Command
                            reply = CommandSet.LastResult
                        ElseIf reply >= 0 Then
                            middleTrial = searchMiddle Or topBit / (2 ^ (searchStep - 8))                                 'middleTrial=searchMiddle|(topBit>>(searchStep-8))
                            Call CommandSet.DeviceSearchAddrM(middleTrial)                       'searchAddrM(middleTrial)
                            Call CommandSet.DeviceCompare()                         'Setup Command
                            reply = CommandSet.LastResult
                        End If
                    ElseIf searchStep = 16 Then
                        topBit = 128
                        If reply < 0 Then
                            searchMiddle = middleTrial                                                             'Save searchMiddle
                            ' Step 16 closes the middle byte in the same way: searchMiddle is re-sent as
                            ' the kept value, then the top bit of the low byte is tried.
                            lowTrial = searchLow Or topBit / (2 ^ (searchStep - 16))                                'lowTrial=searchLow|(topBit>>(searchStep-16))
                            Call CommandSet.DeviceSearchAddrM(searchMiddle)                      'searchAddrM(searchMiddle)
                            Call CommandSet.DeviceSearchAddrL(lowTrial)                      'searchAddrL(lowTrial)
                            Call CommandSet.DeviceCompare()                         'Setup Command
                            reply = CommandSet.LastResult
                        ElseIf reply >= 0 Then
                            lowTrial = searchLow Or topBit / (2 ^ (searchStep - 16))                                'lowTrial=searchLow|(topBit>>(searchStep-16))
                            Call CommandSet.DeviceSearchAddrM(searchMiddle)                      'searchAddrM(searchMiddle)
                            Call CommandSet.DeviceSearchAddrL(lowTrial)                      'searchAddrL(lowTrial)
                            Call CommandSet.DeviceCompare()                         'Setup Command
                            reply = CommandSet.LastResult
                        End If
                    ElseIf searchStep > 16 And searchStep < 24 Then
                        If reply < 0 Then
                            searchLow = lowTrial                                                             'Save searchLow
                            lowTrial = searchLow Or topBit / (2 ^ (searchStep - 16))                                'lowTrial=searchLow|(topBit>>(searchStep-16))
                            Call CommandSet.DeviceSearchAddrL(lowTrial)                      'searchAddrL(lowTrial)
                            Call CommandSet.DeviceCompare()                         'Setup Command
                            reply = CommandSet.LastResult
                        ElseIf reply >= 0 Then
                            lowTrial = searchLow Or topBit / (2 ^ (searchStep - 16))                                'lowTrial=searchLow|(topBit>>(searchStep-16))
                            Call CommandSet.DeviceSearchAddrL(lowTrial)                      'searchAddrL(lowTrial)
                            Call CommandSet.DeviceCompare()                         'Setup Command
                            reply = CommandSet.LastResult
                        End If
                    End If

                    ' DoEvents after each step keeps the wait label and progress bar painted
                    ' during the 25 round trips per device, and lets other queued UI events run.
                    Call System.Windows.Forms.Application.DoEvents()
                Next

                ' This compare tests the finished address. Only a reply of exactly 255 counts as a
                ' gear found there; any other value, including no answer, ends this pass's While
                ' loop.
                Call CommandSet.DeviceCompare()                                     'Setup Command
                reply = CommandSet.LastResult
                If reply = 255 Then
                    If subfunction = 255 Then
                        ' InputDeviceTable is not updated on this path; the count alone decides
                        ' the address.
                        newAddr = addressedCount
                    ElseIf subfunction = 127 Then
                        'Next free short address
                        For slot = 0 To 63
                            ' Picks the lowest slot whose ShortAddress is negative and claims it
                            ' before programming, so slot index and short address are equal. If
                            ' all 64 slots are taken, the pass ends without programming the gear
                            ' that answered.
                            If CommandSet.InputDeviceTable(slot).ShortAddress < 0 Then
                                CommandSet.InputDeviceTable(slot).ShortAddress = slot
                                newAddr = slot
                                Exit For
                            ElseIf slot = 63 Then
                                Exit While
                            End If
                        Next
                    Else
                        Exit While
                    End If

                    ' The new address is programmed and then checked with VerifyShortAddress. Only
                    ' a 255 reply withdraws the gear from further searching and raises the count.
                    ' Without it the gear is not withdrawn, and the next While iteration searches
                    ' again.
                    Call CommandSet.DeviceProgramShortAddress(newAddr)                          'Program Short Address (Write new address)
                    Call CommandSet.DeviceVerifyShortAddress(newAddr)                         'Verify Short Address
                    reply = CommandSet.LastResult
                    If reply = 255 Then
                        Call CommandSet.DeviceWithdraw()
                        addressedCount = addressedCount + 1
                    End If

                    Call System.Windows.Forms.Application.DoEvents()
                Else
                    ' No answer at the finished address ends this pass.
                    Exit While
                End If


            End While
            ' Terminate after each pass ends the search before the next pass initialises again.
            Call CommandSet.DeviceTerminate()

        Next

        ' A result of 0 means either nothing was addressed or subfunction was unsupported. Mode30 is
        ' sent only after at least one gear got an address.
        If addressedCount <= 0 Then Call CommandSet.DeviceTerminate() : Return Nothing

        ' Reached only when at least one gear was addressed; the early return above leaves
        ' quiescent mode unstopped.
        Call CommandSet.DeviceStopQuiescentMode(&HFF)
        Call DeviceIO.AppendDebugLog(StringTable.GetString(38772) & addressedCount & StringTable.GetString(39374))
        Call DeviceIO.AppendDebugLog(StringTable.GetString(39260) & subfunction & StringTable.GetString(38840))
        Return addressedCount
    End Function

    ''' <summary>
    ''' Reads identification and status through DeviceIO.SendCommand with fixed first arguments and
    ''' writes each field into a controller-tab label. Any field that cannot be read gets fallback
    ''' text 36178. Each call passes the byte position explicitly, and apart from LastResult nothing
    ''' is stored in CommandSet tables.
    ''' </summary>
    Public Sub ReadControllerInfo()
        Call MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))

        'Read Manufacturer
        Dim text As String = ""
        ' Positions 7–18 give up to 12 ASCII characters. A 0 byte ends the text early and keeps
        ' what was read so far; a negative reply discards everything, which shows the fallback.
        For position = 7 To 18
            CommandSet.LastResult = DeviceIO.SendCommand(4, &HC, position)
            Call DeviceIO.AppendDebugLog(StringTable.GetString(39428) & position & StringTable.GetString(39492) & CommandSet.LastResult)
            If CommandSet.LastResult > 0 Then
                text = text + Chr(CommandSet.LastResult)
            ElseIf CommandSet.LastResult < 0 Then
                text = ""
                Exit For
            Else
                Exit For
            End If

            System.Windows.Forms.Application.DoEvents()
        Next
        If text = "" Then
            My.Forms.MainForm.Ctrl_Label_Manufacturer.Text = StringTable.GetString(36178)
        Else
            My.Forms.MainForm.Ctrl_Label_Manufacturer.Text = text
        End If

        'Read Article number (bytes)
        text = ""
        ' Four bytes become eight hex digits, with each byte split into its high and low nibble: 5
        ' gives "05" and &HA3 gives "A3". A 0 byte is kept as "00" here instead of ending the
        ' loop.
        For position = 19 To 22
            CommandSet.LastResult = DeviceIO.SendCommand(4, &HC, position)
            Call DeviceIO.AppendDebugLog(StringTable.GetString(39506) & position & StringTable.GetString(39492) & CommandSet.LastResult)
            If CommandSet.LastResult >= 0 Then
                text = text + Hex(CommandSet.LastResult \ 16)
                text = text + Hex(CommandSet.LastResult Mod 16)
            ElseIf CommandSet.LastResult < 0 Then
                text = ""
                Exit For
            End If

            System.Windows.Forms.Application.DoEvents()
        Next
        If text = "" Then
            My.Forms.MainForm.Ctrl_Label_ArticleNumber.Text = StringTable.GetString(36178)
        Else
            My.Forms.MainForm.Ctrl_Label_ArticleNumber.Text = text
        End If

        'Read Product ASCII
        text = ""
        ' Uses the same ASCII rules as the manufacturer read, over positions 23–34. Which image is
        ' shown depends only on whether any product text was read.
        For position = 23 To 34
            CommandSet.LastResult = DeviceIO.SendCommand(4, &HC, position)
            Call DeviceIO.AppendDebugLog(StringTable.GetString(39574) & position & StringTable.GetString(39492) & CommandSet.LastResult)
            If CommandSet.LastResult > 0 Then
                text = text + Chr(CommandSet.LastResult)
            ElseIf CommandSet.LastResult < 0 Then
                text = ""
                Exit For
            Else
                Exit For
            End If

            System.Windows.Forms.Application.DoEvents()
        Next
        If text = "" Then
            My.Forms.MainForm.Ctrl_Label_Product.Text = StringTable.GetString(36178)
            ImageLoader.ShowScaledImage(My.Forms.MainForm.Ctrl_PictureBox, StringTable.GetString(39628))

        Else
            My.Forms.MainForm.Ctrl_Label_Product.Text = text
            ImageLoader.ShowScaledImage(My.Forms.MainForm.Ctrl_PictureBox, StringTable.GetString(39646))
        End If

        'Read Firmware Version
        text = ""
        ' Positions 0 and 1 form the version as first byte, separator string, second byte, so
        ' replies 2 and 5 give "2", separator, "5". A failure on either position clears the whole
        ' text. A 0 byte is shown as 0, not treated as an end.
        For position = 0 To 1
            CommandSet.LastResult = DeviceIO.SendCommand(4, &HC, position)
            Call DeviceIO.AppendDebugLog(StringTable.GetString(39664) & position & StringTable.GetString(39492) & CommandSet.LastResult)
            If CommandSet.LastResult >= 0 Then
                If position = 0 Then
                    text = CommandSet.LastResult
                Else
                    text = text & StringTable.GetString(38948) & CommandSet.LastResult
                End If
            ElseIf CommandSet.LastResult < 0 Then
                text = ""
                Exit For
            End If

            System.Windows.Forms.Application.DoEvents()
        Next
        If text = "" Then
            My.Forms.MainForm.Ctrl_Label_FirewareVersion.Text = StringTable.GetString(36178)
        Else
            My.Forms.MainForm.Ctrl_Label_FirewareVersion.Text = text
        End If


        'Internal power status
        CommandSet.LastResult = DeviceIO.SendCommand(4, 11, 1)
        Call DeviceIO.AppendDebugLog(StringTable.GetString(39736) & CommandSet.LastResult)
        ' The status reads use second argument 11 instead of &HC. A reply of 0 shows the red text,
        ' 1 the green text, and any other value, including a negative failure, the fallback text
        ' in black.
        If CommandSet.LastResult = 0 Then
            My.Forms.MainForm.Ctrl_Label_InternalPower.Text = StringTable.GetString(39816)
            My.Forms.MainForm.Ctrl_Label_InternalPower.ForeColor = Color.Red
        ElseIf CommandSet.LastResult = 1 Then
            My.Forms.MainForm.Ctrl_Label_InternalPower.Text = StringTable.GetString(39826)
            My.Forms.MainForm.Ctrl_Label_InternalPower.ForeColor = Color.Green
        Else
            My.Forms.MainForm.Ctrl_Label_InternalPower.Text = StringTable.GetString(36178)
            My.Forms.MainForm.Ctrl_Label_InternalPower.ForeColor = Color.Black
        End If


        'DALI bus status
        CommandSet.LastResult = DeviceIO.SendCommand(4, 11, 2)
        Call DeviceIO.AppendDebugLog(StringTable.GetString(39834) & CommandSet.LastResult)
        ' Same three-way mapping for selector 2 as for the power status above.
        If CommandSet.LastResult = 0 Then
            My.Forms.MainForm.Ctrl_Label_DaliBus.Text = StringTable.GetString(39914)
            My.Forms.MainForm.Ctrl_Label_DaliBus.ForeColor = Color.Red
        ElseIf CommandSet.LastResult = 1 Then
            My.Forms.MainForm.Ctrl_Label_DaliBus.Text = StringTable.GetString(39932)
            My.Forms.MainForm.Ctrl_Label_DaliBus.ForeColor = Color.Green
        Else
            My.Forms.MainForm.Ctrl_Label_DaliBus.Text = StringTable.GetString(36178)
            My.Forms.MainForm.Ctrl_Label_DaliBus.ForeColor = Color.Black
        End If

        ' The tab is selected before the wait circle is hidden, so the filled page is already in
        ' front when the circle goes away.
        Call MainFormHelper.SelectTab(My.Forms.MainForm.App_TabPage_Controller)
        Call MainFormHelper.HideWaitCircle()
    End Sub

    'Query Control Gear
    Public Sub LoadSingleRegister(ByVal busAddress As Byte, ByVal slot As Byte)
        ' Accepts addresses 0–127 and 255; anything else leaves the table untouched. slot is not
        ' range-checked here.
        If busAddress < 128 Or busAddress = 255 Then
            ' The Load/Save routines below share one pattern: select a location with
            ' DeviceSetDtr1Dtr0, read from busAddress or write a value, then copy LastResult into
            ' the matching InputDeviceTable field. Load stores the reply without a check; Save
            ' stores it only when it is >= 0, so a failed write leaves the cached value unchanged.
            Call CommandSet.DeviceSetDtr1Dtr0(3, 3)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).OptionFlags = CommandSet.LastResult
        End If
    End Sub

    ''' <summary>
    ''' Writes entry at location 3 and caches the reply. busAddress only decides whether the write
    ''' happens; it is not passed to DeviceWriteMemoryLocation.
    ''' </summary>
    Public Sub SaveSingleRegister(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte)
        If busAddress < 128 Or busAddress = 255 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, 3)
            Call CommandSet.DeviceWriteMemoryLocation(entry)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).OptionFlags = CommandSet.LastResult
            End If
        End If
    End Sub

    Public Sub LoadCompactBlockOne(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte)
        ' &H4 + entry with entry < 32 covers offsets &H04–&H23, ending just below block two at &H24.
        If (busAddress < 128 Or busAddress = 255) And entry < 32 Then
            ' Example: entry 5 selects location &H09. An entry of 32 or more fails the guard, and
            ' nothing is sent.
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H4 + entry)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).BlockOneValues(entry) = CommandSet.LastResult
        End If
    End Sub

    ''' <summary>
    ''' Writes value at &amp;H04 + entry. The reply, not value, is cached, so the table holds what
    ''' the write call reported.
    ''' </summary>
    Public Sub SaveCompactBlockOne(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte, ByVal value As Byte)
        If (busAddress < 128 Or busAddress = 255) And entry < 32 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H4 + entry)
            Call CommandSet.DeviceWriteMemoryLocation(value)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).BlockOneValues(entry) = CommandSet.LastResult
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the guard fails, the function ends without Return and yields 0, which the caller cannot
    ''' tell apart from a read 0.
    ''' </summary>
    Public Function LoadCompactBlockTwo(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte) As Byte
        ' Covers &H24–&H37 for entry < 20; block three starts at &H38.
        If (busAddress < 128 Or busAddress = 255) And entry < 20 Then
            ' Entry 19 is the last one, at &H37.
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H24 + entry)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).BlockTwoValues(entry) = CommandSet.LastResult
            Return CommandSet.InputDeviceTable(slot).BlockTwoValues(entry)
        End If
    End Function

    Public Sub SaveCompactBlockTwo(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte, ByVal value As Byte)
        If (busAddress < 128 Or busAddress = 255) And entry < 20 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H24 + entry)
            Call CommandSet.DeviceWriteMemoryLocation(value)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).BlockTwoValues(entry) = CommandSet.LastResult
            End If
        End If
    End Sub

    ''' <summary>
    ''' Block three spans &amp;H38–&amp;H4F for entry &lt; 24; entry 23 reads &amp;H4F, just below
    ''' block four.
    ''' </summary>
    Public Function LoadCompactBlockThree(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte) As Byte
        If (busAddress < 128 Or busAddress = 255) And entry < 24 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H38 + entry)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).BlockThreeValues(entry) = CommandSet.LastResult
            Return CommandSet.InputDeviceTable(slot).BlockThreeValues(entry)
        End If
    End Function

    Public Sub SaveCompactBlockThree(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte, ByVal value As Byte)
        If (busAddress < 128 Or busAddress = 255) And entry < 24 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H38 + entry)
            Call CommandSet.DeviceWriteMemoryLocation(value)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).BlockThreeValues(entry) = CommandSet.LastResult
            End If
        End If
    End Sub

    ''' <summary>
    ''' Block four spans &amp;H50–&amp;H67; entry 5 reads &amp;H55.
    ''' </summary>
    Public Function LoadCompactBlockFour(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte) As Byte
        If (busAddress < 128 Or busAddress = 255) And entry < 24 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H50 + entry)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).BlockFourValues(entry) = CommandSet.LastResult
            Return CommandSet.InputDeviceTable(slot).BlockFourValues(entry)
        End If
    End Function

    Public Sub SaveCompactBlockFour(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte, ByVal value As Byte)
        If (busAddress < 128 Or busAddress = 255) And entry < 24 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H50 + entry)
            Call CommandSet.DeviceWriteMemoryLocation(value)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).BlockFourValues(entry) = CommandSet.LastResult
            End If
        End If
    End Sub

    ''' <summary>
    ''' Block five spans &amp;H68–&amp;H7F, so the compact layout runs without gaps from &amp;H04 to
    ''' &amp;H7F.
    ''' </summary>
    Public Function LoadCompactBlockFive(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte) As Byte
        If (busAddress < 128 Or busAddress = 255) And entry < 24 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H68 + entry)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).BlockFiveValues(entry) = CommandSet.LastResult
            Return CommandSet.InputDeviceTable(slot).BlockFiveValues(entry)
        End If
    End Function

    Public Sub SaveCompactBlockFive(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte, ByVal value As Byte)
        If (busAddress < 128 Or busAddress = 255) And entry < 24 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H68 + entry)
            Call CommandSet.DeviceWriteMemoryLocation(value)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).BlockFiveValues(entry) = CommandSet.LastResult
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends exactly the same commands as LoadSingleRegister: location 3, read into OptionFlags.
    ''' </summary>
    Public Sub LoadStatusRegister(ByVal busAddress As Byte, ByVal slot As Byte)           'DALI-2 213
        If busAddress < 128 Or busAddress = 255 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, 3)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).OptionFlags = CommandSet.LastResult
        End If
    End Sub

    ''' <summary>
    ''' Same as SaveSingleRegister: writes entry at location 3 and caches a non-negative reply in
    ''' OptionFlags.
    ''' </summary>
    Public Sub SaveStatusRegister(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte)
        If busAddress < 128 Or busAddress = 255 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, 3)
            Call CommandSet.DeviceWriteMemoryLocation(entry)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).OptionFlags = CommandSet.LastResult
            End If
        End If
    End Sub

    'DT8
    Public Function LoadWideBlockOne(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte) As Byte
        ' Uses the same offsets as LoadCompactBlockOne, &H04–&H23.
        If (busAddress < 128 Or busAddress = 255) And entry < 32 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H4 + entry)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).BlockOneValues(entry) = CommandSet.LastResult
            Return CommandSet.InputDeviceTable(slot).BlockOneValues(entry)
        End If
    End Function

    Public Sub SaveWideBlockOne(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte, ByVal value As Byte)
        If (busAddress < 128 Or busAddress = 255) And entry < 32 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H4 + entry)
            Call CommandSet.DeviceWriteMemoryLocation(value)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).BlockOneValues(entry) = CommandSet.LastResult
            End If
        End If
    End Sub

    ''' <summary>
    ''' The wide layout fills the same BlockOne–BlockFive arrays as the compact layout but uses
    ''' 48-entry blocks after block one, so whichever layout was read last decides what each array
    ''' element means. Wide block two spans &amp;H24–&amp;H53.
    ''' </summary>
    Public Function LoadWideBlockTwo(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte) As Byte
        If (busAddress < 128 Or busAddress = 255) And entry < 48 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H24 + entry)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).BlockTwoValues(entry) = CommandSet.LastResult
            Return CommandSet.InputDeviceTable(slot).BlockTwoValues(entry)
        End If
    End Function

    Public Sub SaveWideBlockTwo(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte, ByVal value As Byte)
        If (busAddress < 128 Or busAddress = 255) And entry < 48 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H24 + entry)
            Call CommandSet.DeviceWriteMemoryLocation(value)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).BlockTwoValues(entry) = CommandSet.LastResult
            End If
        End If
    End Sub

    ''' <summary>
    ''' Block three spans &amp;H54–&amp;H83 and starts right after wide block two.
    ''' </summary>
    Public Function LoadWideBlockThree(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte) As Byte
        If (busAddress < 128 Or busAddress = 255) And entry < 48 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H54 + entry)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).BlockThreeValues(entry) = CommandSet.LastResult
            Return CommandSet.InputDeviceTable(slot).BlockThreeValues(entry)
        End If
    End Function

    Public Sub SaveWideBlockThree(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte, ByVal value As Byte)
        If (busAddress < 128 Or busAddress = 255) And entry < 48 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H54 + entry)
            Call CommandSet.DeviceWriteMemoryLocation(value)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).BlockThreeValues(entry) = CommandSet.LastResult
            End If
        End If
    End Sub

    ''' <summary>
    ''' Block four spans &amp;H84–&amp;HB3; entry 16 reads &amp;H94.
    ''' </summary>
    Public Function LoadWideBlockFour(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte) As Byte
        If (busAddress < 128 Or busAddress = 255) And entry < 48 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H84 + entry)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            CommandSet.InputDeviceTable(slot).BlockFourValues(entry) = CommandSet.LastResult
            Return CommandSet.InputDeviceTable(slot).BlockFourValues(entry)
        End If
    End Function

    Public Sub SaveWideBlockFour(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte, ByVal value As Byte)
        If (busAddress < 128 Or busAddress = 255) And entry < 48 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &H84 + entry)
            Call CommandSet.DeviceWriteMemoryLocation(value)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).BlockFourValues(entry) = CommandSet.LastResult
            End If
        End If
    End Sub

    Public Sub LoadWideBlockFive(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte)
        ' Covers &HB4–&HE3 for entry < 48.
        If (busAddress < 128 Or busAddress = 255) And entry < 48 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &HB4 + entry)
            Call CommandSet.DeviceReadMemoryLocation(busAddress)
            ' Unlike the other wide loads this is a Sub, so callers read the value back from
            ' BlockFiveValues.
            CommandSet.InputDeviceTable(slot).BlockFiveValues(entry) = CommandSet.LastResult
        End If
    End Sub

    ''' <summary>
    ''' With block five at &amp;HB4–&amp;HE3, the wide layout runs without gaps from &amp;H04 to
    ''' &amp;HE3.
    ''' </summary>
    Public Sub SaveWideBlockFive(ByVal busAddress As Byte, ByVal slot As Byte, ByVal entry As Byte, ByVal value As Byte)
        If (busAddress < 128 Or busAddress = 255) And entry < 48 Then
            Call CommandSet.DeviceSetDtr1Dtr0(3, &HB4 + entry)
            Call CommandSet.DeviceWriteMemoryLocation(value)
            If CommandSet.LastResult >= 0 Then
                CommandSet.InputDeviceTable(slot).BlockFiveValues(entry) = CommandSet.LastResult
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads and shows the selected device, then loads its product page. The reads use
    ''' CommandSet.SelectedAddress and CommandSet.CurrentSlot, and forceRead is passed on so the
    ''' group read and the page loaders can bypass the cache.
    ''' </summary>
    Public Sub ShowSelectedDeviceDetails(ByVal busAddress As Byte, ByVal forceRead As Byte)
        Call MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38862))

        'Query device data
        Call ReadDeviceDescriptor(CommandSet.SelectedAddress, CommandSet.CurrentSlot, forceRead)
        Call ShowDeviceType(CommandSet.CurrentSlot)
        Call ReadDeviceIdentity(CommandSet.SelectedAddress, CommandSet.CurrentSlot)
        Call ShowDeviceVersionLabels(CommandSet.CurrentSlot)

        ' When the product name contains the marker string, only the text before it names the
        ' image. This matches how ReadDeviceDescriptor builds ProductImageFile.
        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductName.Contains(StringTable.GetString(36644)) Then
            ImageLoader.ShowScaledImage(My.Forms.MainForm.T103_PictureBox, MainFormHelper.TextBeforeMarker(CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductName, StringTable.GetString(36644)))
        Else
            ImageLoader.ShowScaledImage(My.Forms.MainForm.T103_PictureBox, CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductName)
        End If

        'Query Addr103 according product
        If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(39948) Then
            ' ProductType picks the page loader. Some types must match exactly, others only on
            ' their first six or four characters. The first matching branch wins, so a type that
            ' passes two tests goes to the earlier one.
            RotaryPanelView.LoadRotaryPage(forceRead)
        ElseIf Left(CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType, 6) = StringTable.GetString(39958) Then
            RotSwitchPanel.LoadRotSwitch(forceRead)
        ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(39974) Then
            SwitchPageLoader.LoadSwitchTab(forceRead)
        ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(39990) Then
            SwitchPageLoader.LoadSwitchTab(forceRead)
        ElseIf Left(CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType, 4) = StringTable.GetString(40008) Then
            SwitchBPageLoader.LoadSwitchBPage(StringTable.GetString(40020), forceRead)
        ElseIf Left(CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType, 4) = StringTable.GetString(40048) Then
            SwitchBPageLoader.LoadSwitchBPage(StringTable.GetString(40020), forceRead)
        ElseIf Left(CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType, 4) = StringTable.GetString(40060) Then
            SwitchBPageLoader.LoadSwitchBPage(StringTable.GetString(38148), forceRead)
        ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(40072) Then
            PirPageModule.LoadPirPage(forceRead)
        ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(40082) Then
            PirPageModuleV2.LoadPirPageByModel(StringTable.GetString(40096), forceRead)
        ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(40126) Then
            PirPageModuleV2.LoadPirPageByModel(StringTable.GetString(37936), forceRead)
        ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(40142) Then
            PirPageModuleV2.LoadPirPageByModel(StringTable.GetString(40158), forceRead)
        Else
            ' Unknown types get the generic T3x sub-tab, and nothing product-specific is read.
            My.Forms.MainForm.TabControlT103.SelectedTab = My.Forms.MainForm.TabControlT103_T3x
            Call MainFormHelper.SelectTab(My.Forms.MainForm.App_TabPage_Addr103)
        End If

        ' Selects the Addr103 tab for every product, including the fallback branch that already
        ' did so.
        Call MainFormHelper.SelectTab(My.Forms.MainForm.App_TabPage_Addr103)
        ' Committing last means every IsRefreshNeeded call made during the reads and page loads
        ' above still saw the old committed value. The next call without forceRead skips bus reads
        ' unless RandomAddress changes.
        Call MarkCacheCurrent(CommandSet.CurrentSlot)

        Call MainFormHelper.HideWaitCircle()
    End Sub

    'Save Addr103 settings according product
    Public Sub SaveSelectedDeviceSettings(ByVal busAddress As Byte)
        ' Saves only for addresses 1–127, and only while SelectedNodeKind is 103. Otherwise nothing is
        ' shown or written.
        If busAddress > 0 And busAddress < &H80 Then
            Call MainFormHelper.ShowWaitCircle(False, StringTable.GetString(38974))

            ' Types that no branch matches show and hide the wait circle without writing anything.
            If CommandSet.SelectedNodeKind = 103 Then
                If CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(39974) Then
                    SwitchPageLoader.SaveSwitchSettings()
                ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(39990) Then
                    SwitchPageLoader.SaveSwitchSettings()
                ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType.Contains(StringTable.GetString(40008)) Then
                    SwitchBPageLoader.SaveSwitchBSettings()
                ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType.Contains(StringTable.GetString(40048)) Then
                    SwitchBPageLoader.SaveSwitchBSettings()
                ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType.Contains(StringTable.GetString(40060)) Then
                    SwitchBPageLoader.SaveSwitchBSettings()
                ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(39948) Then
                    RotaryPanelView.SaveRotarySettings()
                ElseIf Left(CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType, 6) = StringTable.GetString(39958) Then
                    RotSwitchPanel.SaveToDevice()
                ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(40072) Then
                    PirPageModule.SavePirConfig()
                ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(40082) Then
                    PirPageModuleV2.SavePirConfigV2()
                ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(40126) Then
                    PirPageModuleV2.SavePirConfigV2()
                ElseIf CommandSet.InputDeviceTable(CommandSet.CurrentSlot).ProductType = StringTable.GetString(40142) Then
                    PirPageModuleV2.SavePirConfigV2()
                End If

            End If

            Call MainFormHelper.HideWaitCircle()
        End If

    End Sub

    'Device descriptor
    Public Function ReadDeviceDescriptor(ByVal busAddress As Byte, ByVal slot As Byte, ByVal forceRead As Byte) As Integer
        ' Status is read first. No answer (a negative reply) marks the slot free with ShortAddress
        ' -1; any answer records slot itself as the short address, so slot number and short
        ' address are treated as equal.
        Call CommandSet.DeviceQueryStatus(busAddress)
        CommandSet.InputDeviceTable(slot).StatusBits = CommandSet.LastResult
        If CommandSet.InputDeviceTable(slot).StatusBits < 0 Then
            CommandSet.InputDeviceTable(slot).ShortAddress = -1                      'Reset Short Address
        Else
            CommandSet.InputDeviceTable(slot).ShortAddress = slot                     'Save ShortAddr
        End If

        Dim reserveHigh, reserveMiddle, reserveLow As Integer

        ' The three random-address bytes are queried on every call, even when the cache is
        ' current, because IsRefreshNeeded compares this fresh value against
        ' CommittedRandomAddress.
        reserveHigh = CommandSet.DeviceQueryRandomAddressH(busAddress)
        reserveMiddle = CommandSet.DeviceQueryRandomAddressM(busAddress)
        reserveLow = CommandSet.DeviceQueryRandomAddressL(busAddress)

        ' A failed byte counts as 0 rather than making the whole value negative. For example, H =
        ' &H12, M failing and L = &H56 give &H120056. If all three fail, RandomAddress becomes 0.
        If reserveHigh < 0 Then reserveHigh = 0
        If reserveMiddle < 0 Then reserveMiddle = 0
        If reserveLow < 0 Then reserveLow = 0

        CommandSet.InputDeviceTable(slot).RandomAddress = (reserveHigh << 16) + (reserveMiddle << 8) + reserveLow             'Save reserve count

        'Availability mask
        If IsRefreshNeeded(slot, forceRead) Then
            ' Long because maskByte3 << 24 exceeds the Integer range once maskByte3 is 128 or more.
            Dim maskByte0, maskByte1, maskByte2, maskByte3 As Long
            ' This block honours forceRead. The product-data block below passes 0 and is re-read
            ' only when the cache check itself fails.
            Call CommandSet.DeviceQueryGroups0To7(busAddress)                        'Send Command
            maskByte0 = CommandSet.LastResult

            Call CommandSet.DeviceQueryGroups8To15(busAddress)                        'Send Command
            maskByte1 = CommandSet.LastResult

            Call CommandSet.DeviceQueryGroups16To23(busAddress)                        'Send Command
            maskByte2 = CommandSet.LastResult

            Call CommandSet.DeviceQueryGroups24To31(busAddress)                        'Send Command
            maskByte3 = CommandSet.LastResult

            If maskByte0 >= 0 And maskByte1 >= 0 And maskByte2 >= 0 And maskByte3 >= 0 Then
                ' maskByte0 is the lowest byte and maskByte3 the highest; bit n drives button n in
                ' ShowDeviceType. If any byte fails, -1 is stored, which shows as all unavailable.
                CommandSet.InputDeviceTable(slot).GroupMask = (maskByte3 << 24) + (maskByte2 << 16) + (maskByte1 << 8) + maskByte0
            Else
                CommandSet.InputDeviceTable(slot).GroupMask = -1
            End If
        End If

        'Product data
        If IsRefreshNeeded(slot, 0) Then

            'GTIN
            Call CommandSet.DeviceQueryNumberOfInstances(busAddress)                       'QueryStringLength
            ' A count of 0 or a failed query stores 0 and skips the per-instance reads, leaving
            ' InstanceTypes as it was.
            If CommandSet.LastResult > 0 Then
                CommandSet.InputDeviceTable(slot).InstanceCount = CommandSet.LastResult          'GTIN-Length
            Else
                CommandSet.InputDeviceTable(slot).InstanceCount = 0
            End If

            If CommandSet.InputDeviceTable(slot).InstanceCount > 0 Then
                ' SelectedDeviceType is set on every iteration but always from InstanceTypes(0),
                ' so after the loop it holds the first instance's type.
                For instance = 0 To CommandSet.InputDeviceTable(slot).InstanceCount - 1
                    Call CommandSet.QueryInstanceType(busAddress, instance)                  'QueryStringCharacter
                    CommandSet.InputDeviceTable(slot).InstanceTypes(instance) = CommandSet.LastResult
                    CommandSet.SelectedDeviceType = CommandSet.InputDeviceTable(slot).InstanceTypes(0)
                Next

            End If

            'Query Product
            Dim text As String = ""
            ' One DTR setup precedes the twelve reads. position is not sent, so successive bytes
            ' depend on the read location moving on after each ReadMemoryLocation. With the DTR
            ' call inside the loop, &H17 would be read twelve times.
            Call CommandSet.DeviceSetDtr1Dtr0(&H2, &H17)
            For position = &H17 To &H22                                                       '23-34
                Call CommandSet.DeviceReadMemoryLocation(busAddress)                        'Send Command
                If CommandSet.LastResult > 0 Then
                    ' The stop string 38886 ends the text without being added, and a 0 byte does
                    ' the same. A negative reply empties the text.
                    If Chr(CommandSet.LastResult) = StringTable.GetString(38886) Then Exit For
                    text = text + Chr(CommandSet.LastResult)
                ElseIf CommandSet.LastResult < 0 Then
                    text = ""
                    Exit For
                Else
                    Exit For
                End If

                System.Windows.Forms.Application.DoEvents()
            Next

            'Save Product
            CommandSet.InputDeviceTable(slot).ProductName = text
            text = ""

            'Query Product Type
            Call CommandSet.DeviceSetDtr1Dtr0(&H2, &H23)
            ' The DTR is set to &H23 again before this loop, so the product-type read starts at
            ' the right place wherever the name loop stopped. The same stepping and stop rules
            ' apply over eight locations.
            For position = &H23 To &H2A                                                       '35-42
                Call CommandSet.DeviceReadMemoryLocation(busAddress)                        'Send Command
                If CommandSet.LastResult > 0 Then
                    If Chr(CommandSet.LastResult) = StringTable.GetString(38886) Then Exit For
                    text = text + Chr(CommandSet.LastResult)
                ElseIf CommandSet.LastResult < 0 Then
                    text = ""
                    Exit For
                Else
                    Exit For
                End If

                System.Windows.Forms.Application.DoEvents()
            Next

            'Save Product Type
            CommandSet.InputDeviceTable(slot).ProductType = text

            ' Both file names use the text before the marker when the marker is present, otherwise
            ' the whole name, each followed by its own suffix string. An empty name gives only the
            ' suffixes.
            If CommandSet.InputDeviceTable(slot).ProductName.Contains(StringTable.GetString(36644)) Then
                CommandSet.InputDeviceTable(slot).ProductFileName = MainFormHelper.TextBeforeMarker(CommandSet.InputDeviceTable(slot).ProductName, StringTable.GetString(36644)) & StringTable.GetString(38340)
                CommandSet.InputDeviceTable(slot).ProductImageFile = MainFormHelper.TextBeforeMarker(CommandSet.InputDeviceTable(slot).ProductName, StringTable.GetString(36644)) & StringTable.GetString(38936)
            Else
                CommandSet.InputDeviceTable(slot).ProductFileName = CommandSet.InputDeviceTable(slot).ProductName & StringTable.GetString(38340)
                CommandSet.InputDeviceTable(slot).ProductImageFile = CommandSet.InputDeviceTable(slot).ProductName & StringTable.GetString(38936)
            End If
            Call DeviceIO.AppendDebugLog(StringTable.GetString(40208) & slot & StringTable.GetString(40222) & CommandSet.InputDeviceTable(slot).ProductFileName)
        End If

        ' Returns slot when the status query answered, else -1.
        Return CommandSet.InputDeviceTable(slot).ShortAddress
    End Function

    'Device identity
    Public Sub ReadDeviceIdentity(ByVal busAddress As Byte, ByVal addr As Byte)
        ' Everything here is read only when the cache check fails; forceRead is not considered.
        ' addr is the table slot, and busAddress is the bus address.
        If IsRefreshNeeded(addr, 0) Then
            'Query version
            Call CommandSet.DeviceQueryVersionNumber(busAddress)
            CommandSet.InputDeviceTable(addr).VersionNumber = CommandSet.LastResult

            ' GtinText comes from MainFormHelper.ReadValueString(&H67) rather than from a query on
            ' busAddress.
            CommandSet.InputDeviceTable(addr).GtinText = MainFormHelper.ReadValueString(&H67)


            'Manufacturer (ASCII)
            Dim text As String = ""
            ' Manufacturer and article number are read only while their labels are visible; when
            ' hidden, an empty string is stored, which ShowDeviceVersionLabels shows as the
            ' fallback. The start location is set once, and the reads step on from 7 through 18.
            If My.Forms.MainForm.T103_Label_Manufacturer.Visible = True Then
                Call CommandSet.DeviceSetDtr1Dtr0(2, 7)
                For position = 7 To 18
                    Call CommandSet.DeviceReadMemoryLocation(busAddress)
                    If CommandSet.LastResult > 0 Then
                        If Chr(CommandSet.LastResult) = StringTable.GetString(38886) Then Exit For
                        text = text + Chr(CommandSet.LastResult)
                    ElseIf CommandSet.LastResult < 0 Then
                        text = ""
                        Exit For
                    Else
                        Exit For
                    End If

                    System.Windows.Forms.Application.DoEvents()
                Next
            End If
            CommandSet.InputDeviceTable(addr).ManufacturerName = text


            'Query Article Number
            text = ""
            If My.Forms.MainForm.T103_Label_ArticleNumber.Visible = True Then
                Call CommandSet.DeviceSetDtr1Dtr0(2, 19)
                For position = 19 To 22
                    Call CommandSet.DeviceReadMemoryLocation(busAddress)
                    ' Bytes are hex-formatted as in ReadControllerInfo, and 0 bytes do not stop
                    ' the loop.
                    If CommandSet.LastResult >= 0 Then
                        text = text + Hex(CommandSet.LastResult \ 16)
                        text = text + Hex(CommandSet.LastResult Mod 16)
                    ElseIf CommandSet.LastResult < 0 Then
                        text = ""
                        Exit For
                    End If

                    System.Windows.Forms.Application.DoEvents()
                Next
            End If
            CommandSet.InputDeviceTable(addr).ArticleNumber = text

            'Query DT
            Call CommandSet.DeviceQueryStatus(busAddress)
            ' StatusBits is read again here, after the identity reads, replacing the value
            ' ReadDeviceDescriptor stored.
            CommandSet.InputDeviceTable(addr).StatusBits = CommandSet.LastResult

        End If
    End Sub

    ''' <summary>
    ''' Caches one QueryResolution reply per instance in ExtendedSettings. The read is skipped when
    ''' the cache is current and forceRead is 0.
    ''' </summary>
    Public Sub ReadExtendedSetting(ByVal busAddress As Byte, ByVal addr As Byte, ByVal instance As Byte, ByVal forceRead As Byte)
        'Query Name
        If IsRefreshNeeded(addr, forceRead) Then
            Call CommandSet.QueryResolution(busAddress, instance)
            CommandSet.InputDeviceTable(addr).ExtendedSettings(instance) = CommandSet.LastResult
        End If
    End Sub

    Public Sub ReadGroupAssignments(ByVal busAddress As Byte, ByVal addr As Byte, ByVal instance As Byte, ByVal forceRead As Byte)
        'Query settings
        If IsRefreshNeeded(addr, forceRead) Then
            ' Read only when the InstanceTypes entry at index instance is 1. Otherwise the buffer values
            ' are left as they were.
            If CommandSet.InputDeviceTable(addr).InstanceTypes(instance) = 1 Then
                ' Six timer values for this instance go into ChannelBufferTable, each copied from
                ' LastResult before the next query replaces it.
                Call CommandSet.ButtonQueryShortTimerMin(busAddress, instance)
                CommandSet.ChannelBufferTable(addr).Setting11(instance) = CommandSet.LastResult
                Call CommandSet.ButtonQueryDoubleTimerMin(busAddress, instance)
                CommandSet.ChannelBufferTable(addr).Setting13(instance) = CommandSet.LastResult
                Call CommandSet.ButtonQueryShortTimer(busAddress, instance)
                CommandSet.ChannelBufferTable(addr).Setting10(instance) = CommandSet.LastResult
                Call CommandSet.ButtonQueryDoubleTimer(busAddress, instance)
                CommandSet.ChannelBufferTable(addr).Setting12(instance) = CommandSet.LastResult
                Call CommandSet.ButtonQueryRepeatTimer(busAddress, instance)
                CommandSet.ChannelBufferTable(addr).Setting14(instance) = CommandSet.LastResult
                Call CommandSet.ButtonQueryStuckTimer(busAddress, instance)
                CommandSet.ChannelBufferTable(addr).Setting15(instance) = CommandSet.LastResult
            End If
        End If
    End Sub

    Public Sub ReadDeviceFlags(ByVal busAddress As Byte, ByVal addr As Byte, ByVal instance As Byte, ByVal forceRead As Byte)
        'Query flags
        If IsRefreshNeeded(addr, forceRead) Then
            ' Read only when the InstanceTypes entry at index instance is 3.
            If CommandSet.InputDeviceTable(addr).InstanceTypes(instance) = 3 Then
                ' The sensitivity reply is stored without a check, so a failed query leaves its
                ' negative result in ChannelFilterTable.
                Call CommandSet.QuerySensitivity(busAddress, instance)
                CommandSet.ChannelFilterTable(addr).SensitivityValues(instance) = CommandSet.LastResult
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the first instance type, the product name, a one-entry address combo and 32 group
    ''' buttons for slot. It reads nothing from the bus, only InputDeviceTable.
    ''' </summary>
    Public Sub ShowDeviceType(ByVal slot As Byte)
        ' A negative first instance type shows the fallback text.
        If CommandSet.InputDeviceTable(slot).InstanceTypes(0) < 0 Then
            My.Forms.MainForm.T103_Label_DeviceType.Text = StringTable.GetString(36178)
        Else
            My.Forms.MainForm.T103_Label_DeviceType.Text = CommandSet.InputDeviceTable(slot).InstanceTypes(0)
        End If

        If CommandSet.InputDeviceTable(slot).ProductName = "" Then
            My.Forms.MainForm.T103_Label_Product.Text = StringTable.GetString(36178)
        Else
            My.Forms.MainForm.T103_Label_Product.Text = CommandSet.InputDeviceTable(slot).ProductName
        End If

        ' The combo is rebuilt with a single DescribeChannel entry, built from
        ' CommandSet.CurrentSlot rather than the slot argument, and that entry is selected.
        My.Forms.MainForm.T103_ComboBox_ShortAddr.Items.Clear()
        My.Forms.MainForm.T103_ComboBox_ShortAddr.Items.Add(MainFormHelper.DescribeChannel(CommandSet.SelectedNodeKind, CommandSet.CurrentSlot))                                                       'Default Addr103
        My.Forms.MainForm.T103_ComboBox_ShortAddr.SelectedIndex = 0

        'Display Control Gear available status
        If CommandSet.InputDeviceTable(slot).GroupMask < 0 Then
            ' A negative mask, which ReadDeviceDescriptor stores when a group query fails, greys
            ' all 32 buttons.
            For index = 0 To 31
                MainFormHelper.Tab103Buttons(index).BackColor = Color.Gainsboro
                System.Windows.Forms.Application.DoEvents()
            Next
        Else
            For index = 0 To 31
                ' Tests bit index. With a mask of 5, buttons 0 and 2 turn SkyBlue and the rest
                ' Gainsboro.
                If ((CommandSet.InputDeviceTable(slot).GroupMask And (2 ^ index)) / (2 ^ index)) = 1 Then
                    MainFormHelper.Tab103Buttons(index).BackColor = Color.SkyBlue
                Else
                    MainFormHelper.Tab103Buttons(index).BackColor = Color.Gainsboro
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
        End If
    End Sub

    ''' <summary>
    ''' VersionNumber is shown as VersionNumber \ 4, the separator string, then VersionNumber Mod 4,
    ''' so 9 shows 2, separator, 1.
    ''' </summary>
    Public Sub ShowDeviceVersionLabels(ByVal slot As Byte)
        'Device information
        If (CommandSet.InputDeviceTable(slot).VersionNumber < 0) Then
            My.Forms.MainForm.T103_Label_DaliVersion.Text = StringTable.GetString(36178)
        Else
            My.Forms.MainForm.T103_Label_DaliVersion.Text = CommandSet.InputDeviceTable(slot).VersionNumber \ 4 & StringTable.GetString(38948) & CommandSet.InputDeviceTable(slot).VersionNumber Mod 4
        End If

        ' GtinText is shown as stored, with no fallback for an empty value.
        My.Forms.MainForm.T103_Label_Gtin.Text = CommandSet.InputDeviceTable(slot).GtinText


        If CommandSet.InputDeviceTable(slot).ManufacturerName = "" Then
            My.Forms.MainForm.T103_Label_Manufacturer.Text = StringTable.GetString(36178)
        Else
            My.Forms.MainForm.T103_Label_Manufacturer.Text = CommandSet.InputDeviceTable(slot).ManufacturerName
        End If

        If CommandSet.InputDeviceTable(slot).ArticleNumber = "" Then
            My.Forms.MainForm.T103_Label_ArticleNumber.Text = StringTable.GetString(36178)
        Else
            My.Forms.MainForm.T103_Label_ArticleNumber.Text = CommandSet.InputDeviceTable(slot).ArticleNumber
        End If
    End Sub

    Public Function IsRefreshNeeded(ByVal addr As Byte, ByVal forceRead As Byte) As Byte
        ' Returns 1 when the slot must be read from the bus. That is the case when the cache was
        ' invalidated (-1), when the reserve count changed since MarkCacheCurrent, when the count
        ' is &HFFFFFF, or when the caller forces it with forceRead > 0. The Byte result is used as a
        ' Boolean.
        If (CommandSet.InputDeviceTable(addr).CommittedRandomAddress <> CommandSet.InputDeviceTable(addr).RandomAddress) Or (CommandSet.InputDeviceTable(addr).CommittedRandomAddress < 0) Or (CommandSet.InputDeviceTable(addr).RandomAddress = &HFFFFFF) Or (forceRead > 0) Then
            Return 1
        Else
            Return 0
        End If
    End Function

    Public Sub InvalidateCache(ByVal slot As Byte)
        ' Any slot of &H40 or more invalidates all 64 slots.
        If slot < &H40 Then
            ' -1 makes IsRefreshNeeded return 1 for this slot until MarkCacheCurrent runs again.
            CommandSet.InputDeviceTable(slot).CommittedRandomAddress = -1
        Else
            For i = 0 To 63
                CommandSet.InputDeviceTable(i).CommittedRandomAddress = -1
            Next
        End If

    End Sub

    ''' <summary>
    ''' Records the current RandomAddress so that later IsRefreshNeeded calls skip bus reads. The
    ''' value is not checked, so a RandomAddress of &amp;HFFFFFF still forces a refresh every time.
    ''' </summary>
    Public Sub MarkCacheCurrent(ByVal slot As Byte)
        CommandSet.InputDeviceTable(slot).CommittedRandomAddress = CommandSet.InputDeviceTable(slot).RandomAddress
    End Sub

    Public Sub ClearDeviceIndexes(ByVal slot As Byte)
        ' Any slot of &H40 or more clears all 64 slots.
        If slot < &H40 Then
            ' -1 is the free marker that CommissionDevices with subfunction 127 looks for when it
            ' picks the next short address. ReadDeviceDescriptor stores the same value when the
            ' status query fails.
            CommandSet.InputDeviceTable(slot).ShortAddress = -1
        Else
            For i = 0 To 63
                CommandSet.InputDeviceTable(i).ShortAddress = -1
            Next
        End If
    End Sub

End Module
End Namespace
