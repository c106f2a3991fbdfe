Imports App.Formatting
Imports App.Panels
Imports Device.Protocol

Public Class ConversionTests
    <Fact>
    Public Sub LevelTextsFollowTheLinearAndTheLogarithmicCurve()
        ' The first argument picks the curve, 1 for linear and 0 for logarithmic: 127 on the
        ' linear curve is 127 / 254 = 50.00%, while 1 and 254 on the logarithmic curve give 0.10%
        ' and 100.00%, the two ends of 10^((n - 1) / (253 / 3) - 1).
        Assert.Equal("H:127 = 50.00%", MainFormHelper.BuildDescription(1, 127))
        Assert.Equal("H:1 = 0.10%", MainFormHelper.BuildDescription(0, 1))
        Assert.Equal("H:254 = 100.00%", MainFormHelper.BuildDescription(0, 254))
        ' Levels 0 and 255 come back as bare percentages with no H: prefix.
        Assert.Equal("0%", MainFormHelper.BuildDescription(0, 0))
        Assert.Equal("100%", MainFormHelper.BuildDescription(1, 255))
        ' FormatValue gives the number alone; 128 on the logarithmic curve is 10^(127 / 84.33 -
        ' 1), about 3.21.
        Assert.Equal("50.00", MainFormHelper.FormatValue(1, 127))
        Assert.Equal("3.21", MainFormHelper.FormatValue(0, 128))
        ' FormatValue does not map 255 onto either curve the way BuildDescription does: the linear
        ' curve gives 255.00 and the logarithmic one gives 99.00.
        Assert.Equal("255.00", MainFormHelper.FormatValue(1, 255))
        Assert.Equal("99.00", MainFormHelper.FormatValue(0, 255))
        ' BuildLevelText shows one level on both curves, with a slash between them.
        Assert.Equal("H:254 = 100.00% / 100.00%", MainFormHelper.BuildLevelText(254))
    End Sub

    <Fact>
    Public Sub FadeTimesRatesAndPeriodsConvertBothWays()
        ' Fade time codes run from 0, shown as FULL, up to 15; code 4 is 0.5 * sqrt(2^4) = 2.00,
        ' and 16 is out of range.
        Assert.Equal("FULL", MainFormHelper.BuildCodeText(0))
        Assert.StartsWith("H:4 = 2.00", MainFormHelper.BuildCodeText(4))
        Assert.Equal("Out of Range", MainFormHelper.BuildCodeText(16))
        ' Fade rate codes start at 1, where 506 / sqrt(2^1) = 357.80; code 0 is out of range.
        Assert.StartsWith("H:1 = 357.80 ", MainFormHelper.BuildCodeTextInverse(1))
        Assert.Equal("Out of Range", MainFormHelper.BuildCodeTextInverse(0))
        ' A period of 10 is shown in seconds, 1000 is shown with two decimals and Hz, and 65535
        ' means OFF.
        Assert.Equal("H: 10s", MainFormHelper.FormatPeriod(10))
        Assert.Equal("OFF", MainFormHelper.FormatPeriod(65535))
        Assert.Equal("H:1000 = 1000.00Hz", MainFormHelper.FormatPeriod(1000))
        ' The pinned results fit 10^6 divided by the period: 10^6 / 3000 = 333 after truncation,
        ' while 10^6 / 10 = 100000 does not fit and comes back as 65535.
        Assert.Equal(65535, MainFormHelper.PeriodToInt(10))
        Assert.Equal(333, MainFormHelper.PeriodToInt(3000))
        ' Interval 0 is shown as MAX and counts as 10^6 as a number; other values give 10^6 / n,
        ' which is 250000 for 4 and 333333 for 3.
        Assert.Equal("MAX", MainFormHelper.FormatFrequency(0))
        Assert.Equal("H:4 = 250000.00", MainFormHelper.FormatFrequency(4))
        Assert.Equal(1000000L, MainFormHelper.IntervalToLong(0))
        Assert.Equal(333333L, MainFormHelper.IntervalToLong(3))
    End Sub

    <Fact>
    Public Sub ColourCodesAndTheirNamesRoundTrip()
        ' Each listed code survives display and parse with an empty mode; 9 is left out because it
        ' displays as Erreur, and Erreur parses to 255.
        For Each code As Integer In {0, 1, 2, 3, 4, 5, 6, 7, 8, 10, 16, 31}
            Assert.Equal(code, CInt(MainFormHelper.ConvertDisplayToCode(MainFormHelper.ConvertCodeToDisplay("", code), "")))
        Next
        Assert.Equal("Erreur", MainFormHelper.ConvertCodeToDisplay("", 9))
        Assert.Equal(255, MainFormHelper.ConvertDisplayToCode("Erreur", ""))
        ' In HSI mode a display must keep its H: prefix to parse: H:1200 gives 12 back, while bare
        ' 1200 gives 255.
        Assert.StartsWith("H:1200", MainFormHelper.ConvertCodeToDisplay("HSI", 12))
        Assert.Equal(12, MainFormHelper.ConvertDisplayToCode("HSI", "H:1200"))
        Assert.Equal(255, MainFormHelper.ConvertDisplayToCode("HSI", "1200"))
        ' TEMP mode parses only text that carries the Kelvin suffix, and it shows codes as level
        ' texts.
        Assert.Equal(150, MainFormHelper.ConvertDisplayToCode("TEMP", "150 Kelvin"))
        Assert.Equal(255, MainFormHelper.ConvertDisplayToCode("TEMP", "150"))
        Assert.Equal(MainFormHelper.BuildLevelText(100), MainFormHelper.ConvertCodeToDisplay("TEMP", 100))
        ' Mode names map to codes, the French ROUGE included.
        Assert.Equal(10, MainFormHelper.GetModeCode("RGB"))
        Assert.Equal(6, MainFormHelper.GetModeCode("HSI"))
        Assert.Equal(0, MainFormHelper.GetModeCode("OFF"))
        Assert.Equal(2, MainFormHelper.GetModeCode("ROUGE"))
    End Sub

    <Fact>
    Public Sub NumbersAreReadUpToTheirMarker()
        Assert.Equal("PIR 360 DL", MainFormHelper.TextBeforeMarker("PIR 360 DL (3)", " ("))
        ' The text before the marker is rounded, so 127.5 becomes 128.
        Assert.Equal(128, MainFormHelper.ParseByteBeforeMarker("127.5%", "%"))
        Assert.Equal(70000, MainFormHelper.ParseIntBeforeMarker("70000 ms", " "))
        ' Without the marker the call throws ArgumentOutOfRangeException, and a value above 255
        ' throws OverflowException instead of wrapping.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() MainFormHelper.ParseByteBeforeMarker("127", "%"))
        Assert.Throws(Of OverflowException)(Function() MainFormHelper.ParseByteBeforeMarker("300%", "%"))
    End Sub

    <Fact>
    Public Sub DestinationCodesNameOffGroupsAndChannels()
        Ui.Start()
        Ui.Run(Sub()
                   ' For node kind 102, the value 255 names OFF and 0 is an error.
                   Assert.Equal("Veilleur: OFF", MainFormHelper.DescribeValue(102, 255))
                   Assert.Equal("Erreur", MainFormHelper.DescribeValue(102, 0))
                   ' Both 135 and 7 name group 03, since 135 = 129 + 2 * 3 and 7 = 1 + 2 * 3; 191
                   ' = 129 + 2 * 31 names nothing for kind 102 but names delay 31 for kind 103.
                   Assert.Equal("Groupe 03=Veilleur: OFF", MainFormHelper.DescribeValue(102, 135))
                   Assert.Equal("", MainFormHelper.DescribeValue(102, 191))
                   Assert.Equal("Delais 31=Veilleur: OFF", MainFormHelper.DescribeValue(103, 191))
                   Assert.StartsWith("Groupe 03=", MainFormHelper.DescribeValue(102, 7))
                   Assert.StartsWith("Delais 03=", MainFormHelper.DescribeValue(103, 7))
                   ' ParseCodeByte reads back what DescribeValue writes, and out-of-range text
                   ' gives 0, or 00 from ExtractCode.
                   Assert.Equal(255, MainFormHelper.ParseCodeByte(102, MainFormHelper.DescribeValue(102, 255)))
                   Assert.Equal(135, MainFormHelper.ParseCodeByte(102, MainFormHelper.DescribeValue(102, 135)))
                   Assert.Equal(7, MainFormHelper.ParseCodeByte(103, MainFormHelper.DescribeValue(103, 7)))
                   Assert.Equal(0, MainFormHelper.ParseCodeByte(103, "Out of Range"))
                   Assert.Equal("00", MainFormHelper.ExtractCode(102, "Out of Range"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadValueStringJoinsSixMemoryBytesOrReportsAFailedRead()
        Bus.Fresh()
        Ui.Run(Sub()
                   ' Address byte 1 is short address 0, which holds both the LED gear and the
                   ' input device; kind 102 reads the gear's code and kind 103 reads the input
                   ' device's.
                   CommandSet.SelectedAddress = 1
                   Assert.Equal("4012345100112", MainFormHelper.ReadValueString(102))
                   Assert.Equal("4012345200102", MainFormHelper.ReadValueString(103))
                   ' 2 * 40 + 1 = 81 is short address 40, where the read fails and the French
                   ' message comes back instead of digits.
                   CommandSet.SelectedAddress = 2 * 40 + 1
                   Assert.Equal("Pas de code sommeil !", MainFormHelper.ReadValueString(102))
               End Sub)
    End Sub

    <Fact>
    Public Sub MemoryBytesBecomeANumberOrAText()
        ' Indexes 1 to 3 are read most significant first: 1 * 65536 + 2 * 256 + 3 = 66051, with
        ' the 9 at index 0 ignored.
        Assert.Equal("66051", ValueFormatter.ToBase256String({9, 1, 2, 3}, 1, 3))
        ' An end before the start gives an empty string, and so does a -1 inside the range.
        Assert.Equal("", ValueFormatter.ToBase256String({1, 2}, 1, 0))
        Assert.Equal("", ValueFormatter.ToBase256String(New Integer(9) {}, 0, 9))
        Assert.Equal("", ValueFormatter.ToBase256String({1, -1, 3}, 0, 2))
        ' Bytes 1 to 6 spell ACME and stop at the 0, so the trailing 88 is dropped; the spaces
        ' around Hi are trimmed, and a value above 255 or an empty range gives an empty string.
        Assert.Equal("ACME", ValueFormatter.DecodeAsciiField({88, 65, 67, 77, 69, 0, 88}, 1, 6))
        Assert.Equal("Hi", ValueFormatter.DecodeAsciiField({32, 72, 105, 32}, 0, 3))
        Assert.Equal("", ValueFormatter.DecodeAsciiField({65, 256}, 0, 1))
        Assert.Equal("", ValueFormatter.DecodeAsciiField({65, 66}, 1, 0))
    End Sub
End Class
