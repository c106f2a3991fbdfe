' Helpers shared by the main form. They draw shapes on controls, read a six-byte value from the
' device through CommandSet, and convert between device byte codes and the texts shown in combo
' boxes for addresses 102 and 103. They also show or hide a wait panel that starts and stops
' quiescent mode. InitializeControlArrays fills the control arrays, Labels and the 64-entry
' CommandSet tables, and must run before DescribeChannel or the combo-box fillers read those
' tables. DescribeGroup and DescribeChannel build entry texts, ParseCodeByte turns a chosen text
' into a byte, and DescribeValue turns a byte back into text.
Imports Device.Protocol
Imports App.Localization

Namespace App.Panels
Module MainFormHelper

    ''' <summary>
    ''' The upper bound is 16, so there are 17 slots; InitializeControlArrays fills 0 to 15, so slot
    ''' 16 stays Nothing.
    ''' </summary>
    Public Tab102Buttons(16) As Button
    ''' <summary>
    ''' The upper bound is 32, so there are 33 slots; InitializeControlArrays fills 0 to 31, so slot
    ''' 32 stays Nothing.
    ''' </summary>
    Public Tab103Buttons(32) As Button
    ''' <summary>
    ''' There are 17 slots and InitializeControlArrays fills 0 to 15.
    ''' </summary>
    Public Tab207Combos(16) As ComboBox
    ''' <summary>
    ''' There are 33 slots and InitializeControlArrays fills 0 to 31.
    ''' </summary>
    Public Tab209Combos(32) As ComboBox
    ''' <summary>
    ''' There are 11 slots; InitializeControlArrays sets 0 to 9, so slot 10 stays Nothing.
    ''' </summary>
    Public Labels(10) As String


    '-------------------------------------------------------------------------------
    Public Sub DrawDot(ByVal target As Object, ByVal x As Integer, ByVal y As Integer, ByVal radius As Integer, ByVal fillColor As Color)
        ' The target is late bound and must expose CreateGraphics, as a Control does. What is
        ' painted this way is not kept, so the next repaint, such as RefreshPicture, erases it.
        Dim fillBrush As New SolidBrush(fillColor)
        Dim outlinePen As New Pen(fillColor)
        Dim canvas As System.Drawing.Graphics
        canvas = target.CreateGraphics()
        ' This is the square around the centre with side 2 * radius; x=50, y=40, radius=5 gives
        ' Rectangle(45, 35, 10, 10).
        Dim bounds As New Rectangle(x - radius, y - radius, 2 * radius, 2 * radius)

        canvas.FillEllipse(fillBrush, bounds)
        canvas.Dispose()
        outlinePen.Dispose()
        fillBrush.Dispose()
    End Sub

    Public Sub DrawMarker(ByVal target As Object, ByVal x As Integer, ByVal y As Integer, ByVal radius As Integer, ByVal fillColor As Color)
        Dim fillBrush As New SolidBrush(fillColor)
        Dim outlinePen As New Pen(fillColor)
        Dim canvas As System.Drawing.Graphics
        canvas = target.CreateGraphics()
        ' Define an array of points
        Dim points() As System.Drawing.PointF
        ' The tip is at (x, y), the shoulders are radius to each side and radius down, and the
        ' base is 4 * radius down. For x=100, y=20, radius=3 the points are (100,20), (103,23),
        ' (103,32), (97,32), (97,23), and FillPolygon closes the shape back to the tip.
        Dim point1 As New PointF(x, y)
        ' Upper right corner.
        Dim point2 As New PointF(x + radius, y + radius)
        ' Lower right corner.
        Dim point3 As New PointF(x + radius, y + 4 * radius)
        ' Lower left corner.
        Dim point4 As New PointF(x - radius, y + 4 * radius)
        ' Upper left corner.
        Dim point5 As New PointF(x - radius, y + radius)

        ' Create an array of points that define the marker.
        points = {point1, point2, point3, point4, point5}

        canvas.FillPolygon(fillBrush, points)
        canvas.Dispose()
        outlinePen.Dispose()
        fillBrush.Dispose()

    End Sub


    '-------------------------------------------------------------------------------
    Public Sub RefreshPicture(ByVal picture As PictureBox)
        ' Refresh repaints at once, which wipes anything DrawDot or DrawMarker drew on this
        ' control.
        picture.Refresh()
    End Sub

    '-------------------------------------------------------------------------------

    Public Function ReadValueString(ByVal address As Integer) As String
        ' The loop reads device memory locations 3 to 8 one at a time: it puts the location in
        ' DTR0, puts 0 in DTR1, then reads at CommandSet.SelectedAddress. Each result comes back
        ' in CommandSet.LastResult.
        Dim highPart As ULong
        Dim lowPart As ULong
        Dim bytes(6) As Byte

        For index As Byte = 3 To 8
            ' Address 103 goes through the Device-prefixed calls; every other address uses the
            ' plain ones.
            If address = 103 Then
                CommandSet.DeviceSetDtr0(index)
                CommandSet.DeviceSetDtr1(0)
                CommandSet.DeviceReadMemoryLocation(CommandSet.SelectedAddress)
            Else
                CommandSet.SetDtr0(index)
                CommandSet.SetDtr1(0)
                CommandSet.ReadMemoryLocation(CommandSet.SelectedAddress)
            End If
            ' A negative LastResult marks a failed read. The loop stops there, and the check after
            ' the loop returns the message text in place of a number.
            If CommandSet.LastResult < 0 Then Exit For
            ' Subtracting 3 maps locations 3..8 onto bytes(0..5); bytes(6) is never written.
            bytes((index - 3)) = CommandSet.LastResult
            ' DoEvents lets the form process messages between the six device round trips.
            Windows.Forms.Application.DoEvents()
        Next
        If CommandSet.LastResult < 0 Then
            ReadValueString = "Pas de code sommeil !"
            Exit Function
        Else
            ' Bytes 3 to 5 form a big-endian 24-bit number: bytes 1, 2, 3 give 1*65536 + 2*256 + 3
            ' = 66051. Bytes 0 to 2 form highPart the same way.
            lowPart = bytes(5)
            lowPart = lowPart + bytes(4) * 256UL
            lowPart = lowPart + bytes(3) * 65536UL
            highPart = bytes(2)
            highPart = highPart + bytes(1) * 256UL
            highPart = highPart + bytes(0) * 65536UL
            ' Multiplying highPart by 16777216 (2^24) puts it above lowPart's 24 bits. Format pads
            ' it to 11 digits, CDbl reads it back, and lowPart is added. For example, highPart=1
            ' and lowPart=5 give 16777221, which is returned as a string.
            ReadValueString = CDbl(Format(highPart * 16777216UL, "00000000000")) + lowPart
            Exit Function
        End If
    End Function


    Public Function TextBeforeMarker(ByVal text As String, ByVal marker As String) As String
        ' Returns everything before the first occurrence of marker. If marker is absent, IndexOf
        ' gives -1 and Substring throws ArgumentOutOfRangeException.
        TextBeforeMarker = text.Substring(0, text.IndexOf(marker))
        Exit Function
    End Function

    Public Function ParseByteBeforeMarker(ByVal text As String, ByVal marker As String) As Byte
        ' Val reads only the leading numeric part, so "12abc" gives 12 and text with no leading
        ' digits gives 0. CByte rounds half to even and throws OverflowException outside 0 to 255.
        Dim prefix As String = text.Substring(0, text.IndexOf(marker))
        Dim value As Double
        value = Val(prefix)
        ParseByteBeforeMarker = CByte(value)
        Exit Function
    End Function
    Public Function ParseIntBeforeMarker(ByVal text As String, ByVal marker As String) As Integer
        ' Same as ParseByteBeforeMarker, except CInt allows the full Integer range.
        Dim prefix As String = text.Substring(0, text.IndexOf(marker))
        Dim value As Double
        value = Val(prefix)
        ParseIntBeforeMarker = CInt(value)
        Exit Function
    End Function
    ''' <summary>
    ''' Mid is 1-based, so this takes the eighth and ninth characters. Text that matches neither
    ''' address gives "00".
    ''' </summary>
    Public Function ExtractCode(ByVal address As Integer, ByVal text As String) As String
        If address = 102 Then
            ' DescribeChannel and DescribeGroup write "Groupe NN=...", so "Groupe 05=..." yields
            ' "05".
            If text.Contains("Groupe") Then
                'Groupe in / out
                ExtractCode = Mid(text, 8, 2)
                Exit Function
            End If
        ElseIf address = 103 Then
            ' Texts from DescribeChannel or DescribeGroup for 103 look like "Delais 12=...",
            ' giving "12".
            If text.Contains("Delais") Then
                'Delais In / Out
                ExtractCode = Mid(text, 8, 2)
                Exit Function
            End If
        End If
        ExtractCode = "00"
        Exit Function
    End Function

    '-------------------------------------------------------------------------------
    Public Function ParseCodeByte(ByVal address As Integer, ByVal text As String) As Byte
        ' The first kind is stored as n * 2 + &H81 and the second as n * 2 + 1, so n = 3 gives 135
        ' or 7. DescribeValue undoes this. &HFF means off, and 0 means no label matched.
        ' DescribeGroup and DescribeChannel put the number at characters 8 and 9.
        If text.StartsWith("Groupe ") Or text.StartsWith("Delais ") Then
            ' The prefix test runs before the address test, so any DescribeGroup or
            ' DescribeChannel text decodes the same way whatever address is passed. The suffix
            ' decides the kind: DescribeGroup texts end this way, while DescribeChannel texts end
            ' with a caption or product name.
            If text.EndsWith("=Veilleur: OFF") Then
                ' With n above 62 the result passes 255 and the assignment to Byte throws
                ' OverflowException; n from DescribeGroup goes up to 31, giving at most 191.
                ParseCodeByte = CByte(Mid(text, 8, 2)) * 2 + &H81
            Else
                ParseCodeByte = CByte(Mid(text, 8, 2)) * 2 + &H1
            End If
            Exit Function
        End If
        ' Other texts carry their number at characters 4 and 5 (Mid is 1-based), so Mid("abc12",
        ' 4, 2) gives "12". A non-numeric pair makes CByte throw InvalidCastException.
        If address = 102 Then
            ' This is tested first, so a text holding "Veilleur: OFF" never reaches the number
            ' branches below.
            If text.Contains("Veilleur: OFF") Then
                ParseCodeByte = &HFF
                Exit Function
            ElseIf text.Contains("Groupe") Then
                'Groupe in / out
                ParseCodeByte = CByte(Mid(text, 4, 2)) * 2 + &H81
                Exit Function
            ElseIf text.Contains("Sortie") Then
                'Groupe in / out
                ParseCodeByte = CByte(Mid(text, 4, 2)) * 2 + &H1
                Exit Function
            End If
        ElseIf address = 103 Then
            If text.Contains("Veilleur: OFF") Then
                ParseCodeByte = &HFF
                Exit Function
            ElseIf text.Contains("Delais de sortie") Then
                'Delais In / Out
                ParseCodeByte = CByte(Mid(text, 4, 2)) * 2 + &H81
                Exit Function
            ElseIf text.Contains("Delais") Then
                'Delais In / Out
                ParseCodeByte = CByte(Mid(text, 4, 2)) * 2 + &H1
                Exit Function
            End If
        End If
        ParseCodeByte = &H0
        Exit Function
    End Function

    '-------------------------------------------------------------------------------

    Public Function GetModeCode(ByVal mode As String) As Byte
        ' The tests run in order, so a text holding both "RGB" and "HSI" gives 10. Any text
        ' matching none of them, including an empty one, gives 2.
        If mode.Contains("RGB") Then
            GetModeCode = CByte(10)
        ElseIf mode.Contains("HSI") Then
            GetModeCode = CByte(6)
        ElseIf mode.Contains("OFF") Then
            GetModeCode = CByte(0)
        Else
            GetModeCode = CByte(2)
        End If
        Exit Function
    End Function

    '-------------------------------------------------------------------------------
    Public Function ConvertDisplayToCode(ByVal display As String, ByVal value As String) As Byte
        ' Uses the same offset as ConvertCodeToDisplay's 16..31 range, so "Groupe 3" gives 19.
        ' Replace removes only "Groupe " with its space, so the rest must be a number.
        If display.Contains("Groupe") Then
            ' Groupe in / out
            ConvertDisplayToCode = CByte(display.Replace("Groupe ", "")) + 16
        ElseIf display.Equals("RGB") Then
            ConvertDisplayToCode = CByte(10)
        ElseIf display.Equals("OFF") Then
            ConvertDisplayToCode = CByte(0)
        ElseIf display.Equals("ROUGE") Then
            ConvertDisplayToCode = CByte(1)
        ElseIf display.Equals("VERT") Then
            ConvertDisplayToCode = CByte(2)
        ElseIf display.Equals("BLEU") Then
            ConvertDisplayToCode = CByte(3)
        ElseIf display.Equals("JAUNE") Then
            ConvertDisplayToCode = CByte(4)
        ElseIf display.Equals("ORANGE") Then
            ConvertDisplayToCode = CByte(5)
        ElseIf display.Equals("ROSE") Then
            ConvertDisplayToCode = CByte(6)
        ElseIf display.Equals("TEAL") Then
            ConvertDisplayToCode = CByte(7)
        ElseIf display.Equals("GRIS") Then
            ConvertDisplayToCode = CByte(8)
        ElseIf display.Equals("HSI") Then
            If value.Contains("H:") Then
                ' Dividing by 100 gives a Double, which is rounded half to even when stored as a
                ' Byte: "H:1200" gives 12 and "H:150" gives 2.
                ConvertDisplayToCode = CInt(value.Replace("H:", "")) / 100
            Else
                ConvertDisplayToCode = 255
            End If
        ElseIf display.Equals("TEMP") Then
            If value.Contains("Kelvin") Then
                ' Only the digits before the first "K" are parsed, so "25 Kelvin" gives 25.
                ConvertDisplayToCode = ParseByteBeforeMarker(value, "K")
            Else
                ConvertDisplayToCode = 255
            End If
        Else
            ' 255 is the result for any unknown display name, and also for HSI or TEMP values
            ' missing their expected marker.
            ConvertDisplayToCode = 255
        End If
        Exit Function
    End Function
    Public Function ConvertCodeToDisplay(ByVal display As String, ByVal code As Integer) As String
        If display.Equals("HSI") Then
            ' This reverses the /100 of ConvertDisplayToCode, so code 12 gives "H:1200" followed
            ' by the fixed suffix.
            ConvertCodeToDisplay = "H:" & CStr(code * 100) & "Â°"
        ElseIf display.Equals("TEMP") Then
            ' TEMP codes are shown with both the linear and the logarithmic percentage from
            ' BuildLevelText.
            ConvertCodeToDisplay = BuildLevelText(code)
        ElseIf code = 0 Then
            ConvertCodeToDisplay = "OFF"
        ElseIf code = 1 Then
            ConvertCodeToDisplay = "ROUGE"
        ElseIf code = 2 Then
            ConvertCodeToDisplay = "VERT"
        ElseIf code = 3 Then
            ConvertCodeToDisplay = "BLEU"
        ElseIf code = 4 Then
            ConvertCodeToDisplay = "JAUNE"
        ElseIf code = 5 Then
            ConvertCodeToDisplay = "ORANGE"
        ElseIf code = 6 Then
            ConvertCodeToDisplay = "ROSE"
        ElseIf code = 7 Then
            ConvertCodeToDisplay = "TEAL"
        ElseIf code = 8 Then
            ConvertCodeToDisplay = "GRIS"
        ElseIf code = 10 Then
            ConvertCodeToDisplay = "RGB"
        ElseIf (code >= 16) And (code <= 31) Then
            ' Codes 16 to 31 map back to Groupe 0 to 15, so 19 gives "Groupe 3".
            ConvertCodeToDisplay = "Groupe " & CStr(code - 16)
        Else
            ConvertCodeToDisplay = "Erreur"
        End If
        Exit Function
    End Function
    Public Function BuildDescription(ByVal mode As Integer, ByVal level As Byte) As String
        ' Mode 1 is linear over 1..254: level 127 gives "H:127 = 50.00%". Levels 0 and 255 are
        ' pinned to 0% and 100%. Format uses the current culture's decimal separator.
        If mode = 1 Then
            If level = 0 Then
                BuildDescription = "0%"
            ElseIf level = 255 Then
                BuildDescription = "100%"
            Else
                BuildDescription = "H:" & CStr(level) & " = " & Format((level * 100) / 254, "0.00") & "%"
            End If
            Exit Function
        Else
            If level = 0 Then
                BuildDescription = "0%"
            ElseIf level = 255 Then
                BuildDescription = "100%"
            Else
                ' Any mode other than 1 uses a logarithmic scale 10^((level-1)*3/253 - 1). Level 1
                ' gives 0.10%, level 254 gives 100.00%, and level 128 gives 10^0.506, shown as
                ' 3.21%.
                BuildDescription = "H:" & CStr(level) & " = " & Format(10 ^ ((((level - 1) * 3) / 253) - 1), "0.00") & "%"
            End If
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Uses the same two formulas as BuildDescription, returning only the number. The endpoints are
    ''' fixed literals rather than computed values: mode 1 at level 255 gives "255.00", while level
    ''' 254 gives "100.00"; other modes at 255 give "99.00".
    ''' </summary>
    Public Function FormatValue(ByVal mode As Integer, ByVal level As Byte) As String
        If mode = 1 Then
            If level = 0 Then
                FormatValue = "0.00"
            ElseIf level = 255 Then
                FormatValue = "255.00"
            Else
                FormatValue = Format((level * 100) / 254, "0.00")
            End If
            Exit Function
        Else
            If level = 0 Then
                FormatValue = "0.00"
            ElseIf level = 255 Then
                FormatValue = "99.00"
            Else
                FormatValue = Format(10 ^ ((((level - 1) * 3) / 253) - 1), "0.00")
            End If
            Exit Function
        End If

    End Function
    Public Function BuildLevelText(ByVal level As Integer) As String
        ' Shows both scales with no special endpoints. Level 127 gives 50.00% / 3.12%, and level 0
        ' gives 0.00% / 0.10%, because the exponent is then -3/253 - 1.
        BuildLevelText = "H:" & CStr(level) & " = " & Format((level * 100) / 254, "0.00") & "% / " & Format(10 ^ ((((level - 1) * 3) / 253) - 1), "0.00") & "%"
        Exit Function
    End Function

    Public Function BuildCodeText(ByVal code As Byte) As String
        If code = 0 Then
            BuildCodeText = "FULL"
        ElseIf code <= 15 Then
            ' (2^code)^(1/2) / 2 equals 2^(code/2) / 2, so code 4 gives 2.00 and code 15 gives
            ' 90.51.
            BuildCodeText = "H:" & CStr(code) & " = " & Format((((2 ^ code) ^ (1 / 2)) / 2), "0.00") & "Â°"
        Else
            BuildCodeText = "Out of Range"
        End If
        Exit Function
    End Function
    Public Function BuildCodeTextInverse(ByVal code As Byte) As String
        If code <= 15 And code > 0 Then
            ' Computes 506 / 2^(code/2), so code 1 gives 357.80 and code 4 gives 126.50. Code 0 is
            ' excluded along with values above 15.
            BuildCodeTextInverse = "H:" & CStr(code) & " = " & Format((506 / ((2 ^ code) ^ (1 / 2))), "0.00") & " Â°/S"
        Else
            BuildCodeTextInverse = "Out of Range"
        End If
        Exit Function

    End Function
    Public Function FormatPeriod(ByVal period As Long) As String
        ' Values below 16, negatives included, are shown as plain seconds with a space after "H:".
        ' The division branch below is therefore never reached with zero.
        If period < 16 Then
            FormatPeriod = "H: " & CStr(period) & "s"
        ElseIf period = 65535 Then
            FormatPeriod = "OFF"
        Else
            ' Treats period as microseconds per cycle: 20000 gives "50.00Hz".
            FormatPeriod = "H:" & CStr(period) & " = " & Format(1000000 / period, "0.00") & "Hz"
        End If
        Exit Function
    End Function
    Public Function FormatFrequency(ByVal interval As Integer) As String
        If interval = 0 Then
            FormatFrequency = "MAX"
        Else
            ' 4000 gives "H:4000 = 250.00", with no unit appended.
            FormatFrequency = "H:" & CStr(interval) & " = " & Format(1000000 / interval, "0.00")
        End If
        Exit Function
    End Function
    ''' <summary>
    ''' The limit of 64 matches the 64 table entries created by InitializeControlArrays, and those
    ''' entries must exist before Caption or ProductName is read. The index is padded to two digits,
    ''' so ExtractCode and ParseCodeByte find it at characters 8 and 9. Other addresses and larger
    ''' indexes give "".
    ''' </summary>
    Public Function DescribeChannel(ByVal address As Integer, ByVal index As Byte) As String
        DescribeChannel = ""
        If address = 102 Then
            If index < 64 Then
                DescribeChannel = "Groupe " & Format(index, "00") & "=" & CommandSet.ChannelStates(index).Caption
            End If
        ElseIf address = 103 Then
            If index < 64 Then
                DescribeChannel = "Delais " & Format(index, "00") & "=" & CommandSet.InputDeviceTable(index).ProductName
            End If
        End If
    End Function
    ''' <summary>
    ''' Address 102 allows 16 groups and 103 allows 32; any other index or address gives "".
    ''' ParseCodeByte uses the "=Veilleur: OFF" suffix to pick the +&amp;H81 encoding.
    ''' </summary>
    Public Function DescribeGroup(ByVal address As Integer, ByVal index As Byte) As String
        DescribeGroup = ""
        If address = 102 Then
            If index < 16 Then
                DescribeGroup = "Groupe " & Format(index, "00") & "=Veilleur: OFF"
            End If
        ElseIf address = 103 Then
            If index < 32 Then
                DescribeGroup = "Delais " & Format(index, "00") & "=Veilleur: OFF"
            End If
        End If
    End Function
    ''' <summary>
    ''' This reverses ParseCodeByte: 255 is off, 129..254 is group (code-129)/2, and 1..128 is
    ''' channel (code-1)/2. For example, 135 gives "Groupe 03=Veilleur: OFF" and 7 gives channel 3.
    ''' Division yields a Double that CByte rounds half to even, so 136 gives group 4 and 128 gives
    ''' index 64, which DescribeChannel turns into "". Zero or negative codes give "Erreur", and
    ''' other addresses give "".
    ''' </summary>
    Public Function DescribeValue(ByVal address As Integer, ByVal code As Integer) As String
        DescribeValue = ""
        If address = 102 Then
            If code = 255 Then
                DescribeValue = "Veilleur: OFF"
                Exit Function
            ElseIf (code > 128 And code < 255) Then
                ' Groupe n Out
                DescribeValue = DescribeGroup(102, CByte((code - 129) / 2))
                Exit Function
            ElseIf (code > 0 And code <= 128) Then
                ' Groupe n In
                DescribeValue = DescribeChannel(102, CByte((code - 1) / 2))
                Exit Function
            Else
                DescribeValue = "Erreur"
            End If
        ElseIf address = 103 Then
            If code = 255 Then
                DescribeValue = "Veilleur: OFF"
                Exit Function
            ElseIf (code > 128 And code < 255) Then
                ' Groupe n Out
                DescribeValue = DescribeGroup(103, CByte((code - 129) / 2))
                Exit Function
            ElseIf (code > 0 And code <= 128) Then
                ' Groupe n In
                DescribeValue = DescribeChannel(103, CByte((code - 1) / 2))
                Exit Function
            Else
                DescribeValue = "Erreur"
            End If
        End If

    End Function
    Public Function PeriodToInt(ByVal period As Long) As Integer
        ' Periods below 16 give 65535, the value FormatPeriod shows as OFF. Otherwise the
        ' frequency is rounded to two decimals as text, then CInt rounds it to a whole number:
        ' 20000 gives 50 and 3 would give 333333.
        If period < 16 Then
            PeriodToInt = 65535
        Else
            PeriodToInt = CInt(Format(1000000 / period, "0.00"))
        End If
        Exit Function
    End Function
    Public Function IntervalToLong(ByVal interval As Integer) As Long
        ' Zero gives 1000000. Otherwise the two-decimal text is converted implicitly to Long, so 3
        ' gives 333333 and 4000 gives 250.
        If interval = 0 Then
            IntervalToLong = 1000000
        Else
            IntervalToLong = Format(1000000 / interval, "0.00")
        End If
        Exit Function
    End Function

    Public Sub InitializeControlArrays()
        Dim k As Integer
        ' Replaces all 64 entries of each of the nine CommandSet tables with new objects, so
        ' calling this again discards any state read earlier.
        For k = 0 To 63
            CommandSet.ChannelStates(k) = New CommandSet.ChannelState
            CommandSet.ChannelEmergencyTable(k) = New CommandSet.ChannelEmergency
            CommandSet.ChannelLevelTable(k) = New CommandSet.ChannelLevels
            CommandSet.ChannelSwitchingTable(k) = New CommandSet.ChannelSwitching
            CommandSet.ChannelColourTable(k) = New CommandSet.ChannelColour
            CommandSet.InputDeviceTable(k) = New CommandSet.InputDevice
            CommandSet.ChannelBufferTable(k) = New CommandSet.ChannelBuffers
            CommandSet.ChannelFilterTable(k) = New CommandSet.ChannelFilters
            CommandSet.ChannelWindowTable(k) = New CommandSet.ChannelWindow
        Next
        Labels(0) = "LIGHTS-ON"
        Labels(1) = "LIGHTS-OFF"
        Labels(2) = "GRAD-ON"
        Labels(3) = "GRAD-OFF"
        Labels(4) = "DIM-ON"
        Labels(5) = "DIM-OFF"
        Labels(6) = "COLOR CYCLING-ON"
        Labels(7) = "COLOR CYCLING-OFF"
        Labels(8) = "DOUX VERTS PULSE"
        Labels(9) = "DOUX VERTS ALEATOIRE"
        ' Reads controls from the My.Forms.MainForm default instance, which must be the form on
        ' screen for these references to reach the visible controls.
        Tab102Buttons(0) = My.Forms.MainForm.T102_Button_Group0
        Tab102Buttons(1) = My.Forms.MainForm.T102_Button_Group1
        Tab102Buttons(2) = My.Forms.MainForm.T102_Button_Group2
        Tab102Buttons(3) = My.Forms.MainForm.T102_Button_Group3
        Tab102Buttons(4) = My.Forms.MainForm.T102_Button_Group4
        Tab102Buttons(5) = My.Forms.MainForm.T102_Button_Group5
        Tab102Buttons(6) = My.Forms.MainForm.T102_Button_Group6
        Tab102Buttons(7) = My.Forms.MainForm.T102_Button_Group7
        Tab102Buttons(8) = My.Forms.MainForm.T102_Button_Group8
        Tab102Buttons(9) = My.Forms.MainForm.T102_Button_Group9
        Tab102Buttons(10) = My.Forms.MainForm.T102_Button_Group10
        Tab102Buttons(11) = My.Forms.MainForm.T102_Button_Group11
        Tab102Buttons(12) = My.Forms.MainForm.T102_Button_Group12
        Tab102Buttons(13) = My.Forms.MainForm.T102_Button_Group13
        Tab102Buttons(14) = My.Forms.MainForm.T102_Button_Group14
        Tab102Buttons(15) = My.Forms.MainForm.T102_Button_Group15
        Tab207Combos(0) = My.Forms.MainForm.T207_ComboBox_Scene0
        Tab207Combos(1) = My.Forms.MainForm.T207_ComboBox_Scene1
        Tab207Combos(2) = My.Forms.MainForm.T207_ComboBox_Scene2
        Tab207Combos(3) = My.Forms.MainForm.T207_ComboBox_Scene3
        Tab207Combos(4) = My.Forms.MainForm.T207_ComboBox_Scene4
        Tab207Combos(5) = My.Forms.MainForm.T207_ComboBox_Scene5
        Tab207Combos(6) = My.Forms.MainForm.T207_ComboBox_Scene6
        Tab207Combos(7) = My.Forms.MainForm.T207_ComboBox_Scene7
        Tab207Combos(8) = My.Forms.MainForm.T207_ComboBox_Scene8
        Tab207Combos(9) = My.Forms.MainForm.T207_ComboBox_Scene9
        Tab207Combos(10) = My.Forms.MainForm.T207_ComboBox_Scene10
        Tab207Combos(11) = My.Forms.MainForm.T207_ComboBox_Scene11
        Tab207Combos(12) = My.Forms.MainForm.T207_ComboBox_Scene12
        Tab207Combos(13) = My.Forms.MainForm.T207_ComboBox_Scene13
        Tab207Combos(14) = My.Forms.MainForm.T207_ComboBox_Scene14
        Tab207Combos(15) = My.Forms.MainForm.T207_ComboBox_Scene15
        Tab209Combos(0) = My.Forms.MainForm.T209_ComboBox_Scene0
        Tab209Combos(1) = My.Forms.MainForm.T209_ComboBox_Scene1
        Tab209Combos(2) = My.Forms.MainForm.T209_ComboBox_Scene2
        Tab209Combos(3) = My.Forms.MainForm.T209_ComboBox_Scene3
        Tab209Combos(4) = My.Forms.MainForm.T209_ComboBox_Scene4
        Tab209Combos(5) = My.Forms.MainForm.T209_ComboBox_Scene5
        Tab209Combos(6) = My.Forms.MainForm.T209_ComboBox_Scene6
        Tab209Combos(7) = My.Forms.MainForm.T209_ComboBox_Scene7
        Tab209Combos(8) = My.Forms.MainForm.T209_ComboBox_Scene8
        Tab209Combos(9) = My.Forms.MainForm.T209_ComboBox_Scene9
        Tab209Combos(10) = My.Forms.MainForm.T209_ComboBox_Scene10
        Tab209Combos(11) = My.Forms.MainForm.T209_ComboBox_Scene11
        Tab209Combos(12) = My.Forms.MainForm.T209_ComboBox_Scene12
        Tab209Combos(13) = My.Forms.MainForm.T209_ComboBox_Scene13
        Tab209Combos(14) = My.Forms.MainForm.T209_ComboBox_Scene14
        Tab209Combos(15) = My.Forms.MainForm.T209_ComboBox_Scene15
        Tab209Combos(16) = My.Forms.MainForm.T209_ComboBox_Scene16
        Tab209Combos(17) = My.Forms.MainForm.T209_ComboBox_Scene17
        Tab209Combos(18) = My.Forms.MainForm.T209_ComboBox_Scene18
        Tab209Combos(19) = My.Forms.MainForm.T209_ComboBox_Scene19
        Tab209Combos(20) = My.Forms.MainForm.T209_ComboBox_Scene20
        Tab209Combos(21) = My.Forms.MainForm.T209_ComboBox_Scene21
        Tab209Combos(22) = My.Forms.MainForm.T209_ComboBox_Scene22
        Tab209Combos(23) = My.Forms.MainForm.T209_ComboBox_Scene23
        Tab209Combos(24) = My.Forms.MainForm.T209_ComboBox_Scene24
        Tab209Combos(25) = My.Forms.MainForm.T209_ComboBox_Scene25
        Tab209Combos(26) = My.Forms.MainForm.T209_ComboBox_Scene26
        Tab209Combos(27) = My.Forms.MainForm.T209_ComboBox_Scene27
        Tab209Combos(28) = My.Forms.MainForm.T209_ComboBox_Scene28
        Tab209Combos(29) = My.Forms.MainForm.T209_ComboBox_Scene29
        Tab209Combos(30) = My.Forms.MainForm.T209_ComboBox_Scene30
        Tab209Combos(31) = My.Forms.MainForm.T209_ComboBox_Scene31

        Tab103Buttons(0) = My.Forms.MainForm.T103_Button_Group0
        Tab103Buttons(1) = My.Forms.MainForm.T103_Button_Group1
        Tab103Buttons(2) = My.Forms.MainForm.T103_Button_Group2
        Tab103Buttons(3) = My.Forms.MainForm.T103_Button_Group3
        Tab103Buttons(4) = My.Forms.MainForm.T103_Button_Group4
        Tab103Buttons(5) = My.Forms.MainForm.T103_Button_Group5
        Tab103Buttons(6) = My.Forms.MainForm.T103_Button_Group6
        Tab103Buttons(7) = My.Forms.MainForm.T103_Button_Group7
        Tab103Buttons(8) = My.Forms.MainForm.T103_Button_Group8
        Tab103Buttons(9) = My.Forms.MainForm.T103_Button_Group9
        Tab103Buttons(10) = My.Forms.MainForm.T103_Button_Group10
        Tab103Buttons(11) = My.Forms.MainForm.T103_Button_Group11
        Tab103Buttons(12) = My.Forms.MainForm.T103_Button_Group12
        Tab103Buttons(13) = My.Forms.MainForm.T103_Button_Group13
        Tab103Buttons(14) = My.Forms.MainForm.T103_Button_Group14
        Tab103Buttons(15) = My.Forms.MainForm.T103_Button_Group15
        Tab103Buttons(16) = My.Forms.MainForm.T103_Button_Group16
        Tab103Buttons(17) = My.Forms.MainForm.T103_Button_Group17
        Tab103Buttons(18) = My.Forms.MainForm.T103_Button_Group18
        Tab103Buttons(19) = My.Forms.MainForm.T103_Button_Group19
        Tab103Buttons(20) = My.Forms.MainForm.T103_Button_Group20
        Tab103Buttons(21) = My.Forms.MainForm.T103_Button_Group21
        Tab103Buttons(22) = My.Forms.MainForm.T103_Button_Group22
        Tab103Buttons(23) = My.Forms.MainForm.T103_Button_Group23
        Tab103Buttons(24) = My.Forms.MainForm.T103_Button_Group24
        Tab103Buttons(25) = My.Forms.MainForm.T103_Button_Group25
        Tab103Buttons(26) = My.Forms.MainForm.T103_Button_Group26
        Tab103Buttons(27) = My.Forms.MainForm.T103_Button_Group27
        Tab103Buttons(28) = My.Forms.MainForm.T103_Button_Group28
        Tab103Buttons(29) = My.Forms.MainForm.T103_Button_Group29
        Tab103Buttons(30) = My.Forms.MainForm.T103_Button_Group30
        Tab103Buttons(31) = My.Forms.MainForm.T103_Button_Group31


        Exit Sub
    End Sub

    Public Sub ShowWaitCircle(ByVal showCancel As Boolean, ByVal message As String)
        ' Order matters: ShowWaitPanel hides the cancel button, and the next line sets its
        ' visibility from showCancel afterwards.
        ShowWaitPanel()
        My.Forms.MainForm.WaitCircle_Button_Cancel.Visible = showCancel
        SetWaitInfo(UiTextLocalizer.TranslateText(message))
        ' Quiescent mode starts with &HFF here, and HideWaitCircle stops it with the same
        ' argument, so each show should be paired with a hide.
        CommandSet.DeviceStartQuiescentMode(&HFF)

    End Sub
    Public Sub HideWaitCircle()
        CommandSet.DeviceStopQuiescentMode(&HFF)
        ' The device is taken out of quiescent mode before the form is re-enabled.
        ResetWaitPanel()

    End Sub
    Public Sub ShowWaitPanel()
        ' Integer properties take rounded halves of the client size. A client area of 800x600
        ' places the panel at Top 250 and Left 375 (centre minus 25).
        My.Forms.MainForm.PanelWaitCircle.Top = My.Forms.MainForm.ClientSize.Height / 2 - 50
        My.Forms.MainForm.PanelWaitCircle.Left = My.Forms.MainForm.ClientSize.Width / 2 - 150 + 125
        My.Forms.MainForm.PanelWaitCircle.Visible = True
        My.Forms.MainForm.WaitCircle_Button_Cancel.ForeColor = Color.Black
        My.Forms.MainForm.WaitCircle_Button_Cancel.Visible = False
        ' Disabling the tabs and title panel keeps the user from starting another operation while
        ' the panel is up.
        My.Forms.MainForm.TabControlForm.Enabled = False
        My.Forms.MainForm.APP_PanelTitle.Enabled = False


    End Sub

    Public Sub ResetWaitPanel()

        ' Clears only the panel and form state; quiescent mode is stopped by HideWaitCircle, not
        ' here.
        My.Forms.MainForm.WaitCircle_Label_Info.Text = ""
        My.Forms.MainForm.WaitCircle_ProgressBar.Value = 0


        My.Forms.MainForm.PanelWaitCircle.Visible = False
        My.Forms.MainForm.TabControlForm.Enabled = True
        My.Forms.MainForm.APP_PanelTitle.Enabled = True

    End Sub
    Public Sub SetWaitInfo(ByVal text As String)
        My.Forms.MainForm.WaitCircle_Label_Info.Text = text
    End Sub
    Public Sub SelectTab(ByVal page As System.Windows.Forms.TabPage)
        My.Forms.MainForm.TabControlForm.SelectedTab = page
        ' The title Reset, Read and Save buttons and the divider are shown only on the address 102
        ' and 103 pages.
        If (My.Forms.MainForm.TabControlForm.SelectedTab.Equals(My.Forms.MainForm.App_TabPage_Addr102) Or My.Forms.MainForm.TabControlForm.SelectedTab.Equals(My.Forms.MainForm.App_TabPage_Addr103)) Then
            My.Forms.MainForm.App_Button_TitleReset.Visible = True
            My.Forms.MainForm.App_Button_TitleRead.Visible = True
            My.Forms.MainForm.App_Button_TitleSave.Visible = True
            My.Forms.MainForm.LabelDiv0.Visible = True
        Else
            My.Forms.MainForm.App_Button_TitleReset.Visible = False
            My.Forms.MainForm.App_Button_TitleRead.Visible = False
            My.Forms.MainForm.App_Button_TitleSave.Visible = False
            My.Forms.MainForm.LabelDiv0.Visible = False
        End If
        ' When the wait panel is showing, the Wait form is brought to the front after the tab
        ' change.
        If (My.Forms.MainForm.PanelWaitCircle.Visible = True) Then
            My.Forms.Wait.BringToFront()
        End If
    End Sub

    '-------------------------------------------------------------------------------
    Public Sub SendChannelLevel(ByVal code As Byte)
        Dim target As Byte
        ' Codes 128 to 254 are ignored. Code 255 is passed unchanged, and the others become
        ' (code-1)/2, rounded half to even: 7 gives 3 and 0 gives 0.
        If (code < 128) Or (code = 255) Then
            If code = 255 Then
                target = code
            Else
                target = CByte((code - 1) / 2)
            End If
            CommandSet.DeviceInitialise(target)
            CommandSet.DeviceEnableWriteMemory(code)
            ' ResetOutputs makes the same DeviceSetDtr1Dtr0(&H3, 2) call before it writes &HFF
            ' instead of &H55.
            CommandSet.DeviceSetDtr1Dtr0(&H3, 2) : CommandSet.DeviceWriteMemoryLocation(&H55)
        End If
    End Sub
    Public Sub ResetOutputs()
        CommandSet.DeviceSetDtr1Dtr0(&H3, 2) : CommandSet.DeviceWriteMemoryLocation(&HFF)
        CommandSet.DeviceTerminate()
    End Sub
    Public Sub FillComboBox(ByVal address As Integer, ByVal target As Object)
        ' target is late bound; anything that is not a ComboBox throws InvalidCastException on
        ' this conversion.
        Dim box As ComboBox = target
        Dim k As Integer
        Dim oldText As String
        ' The text is read before Items.Clear, which can reset the selection. If no entry matches
        ' the old text, matchIndex stays 0 and the first entry is selected; if several match, the last
        ' one wins.
        oldText = box.Text
        Dim itemText As String
        Dim matchIndex As Integer

        ' The box gets 64 entries, one per channel index, so ParseCodeByte turns the chosen text
        ' into n*2 + 1. Any other address leaves the box untouched.
        If address = 102 Then
            box.Items.Clear()
            With box
                For k = 0 To 63
                    itemText = DescribeChannel(102, k)
                    box.Items.Add(itemText)
                    If (itemText = oldText) Then
                        matchIndex = k
                    End If
                Next
                .SelectedIndex = matchIndex
            End With
        ElseIf address = 103 Then
            box.Items.Clear()
            With box
                For k = 0 To 63
                    itemText = DescribeChannel(103, k)
                    box.Items.Add(itemText)
                    If (itemText = oldText) Then
                        matchIndex = k
                    End If
                Next
                .SelectedIndex = matchIndex
            End With
        End If
    End Sub
    Public Sub FillComboBoxExtended(ByVal address As Integer, ByVal target As Object)
        Try
            Dim box As ComboBox = target
            Dim k As Integer
            Dim oldText As String
            oldText = box.Text
            Dim itemText As String = ""
            Dim matchIndex As Integer

            ' The box gets 82 entries: 0 is "Out of Range", 1 is "Veilleur: OFF", 2 to 17 are
            ' groups 0 to 15, and 18 to 81 are channels 0 to 63. ParseCodeByte maps these to 0,
            ' &HFF, n*2 + &H81 and n*2 + 1 respectively. When no entry matches the old text,
            ' matchIndex stays 0 and "Out of Range" is selected.
            If address = 102 Then
                box.Items.Clear()
                With box
                    For k = 0 To 81
                        If k = 0 Then
                            itemText = "Out of Range"
                        ElseIf k = 1 Then
                            itemText = "Veilleur: OFF"
                        ElseIf k >= 2 And k <= 17 Then
                            itemText = DescribeGroup(102, CByte(k - 2))
                        ElseIf k >= 18 And k <= 81 Then
                            itemText = DescribeChannel(102, CByte(k - 18))
                        End If
                        box.Items.Add(itemText)
                        If (itemText = oldText) Then
                            matchIndex = k
                        End If
                    Next
                    .SelectedIndex = matchIndex
                End With
            ElseIf address = 103 Then
                box.Items.Clear()
                With box
                    ' The box gets 98 entries: 0 and 1 as for 102, 2 to 33 for groups 0 to 31, and
                    ' 34 to 97 for channels 0 to 63. When several entries match the old text, the
                    ' last one wins.
                    For k = 0 To 97

                        If k = 0 Then
                            itemText = "Out of Range"
                        ElseIf k = 1 Then
                            itemText = "Veilleur: OFF"
                        ElseIf k >= 2 And k <= 33 Then
                            itemText = DescribeGroup(103, CByte(k - 2))
                        ElseIf k >= 34 And k <= 97 Then
                            itemText = DescribeChannel(103, CByte(k - 34))
                        End If
                        box.Items.Add(itemText)
                        If (itemText = oldText) Then
                            matchIndex = k
                        End If
                    Next
                    .SelectedIndex = matchIndex
                End With
            End If
        Catch ex As Exception

        End Try
    End Sub
End Module
End Namespace
