Imports Device.Protocol

Public Class HandlerInputTests
    ''' <summary>
    ''' Each logged frame contains " -&gt; " once, so the match count is the number of frames in the
    ''' bus log. Tests take it before and after a block to learn how many frames that block sent.
    ''' </summary>
    Private Shared Function FrameCount() As Integer
        Return Text.RegularExpressions.Regex.Matches(Bus.Frames(), " -> ").Count
    End Function

    <Fact>
    Public Sub AnEmptyAddressBoxSendsNothing()
        Bus.Fresh()
        ' The count is taken after the reset, so frames from earlier tests never enter the
        ' comparison.
        Dim before As Integer = FrameCount()
        Ui.Run(Sub()
                   MainForm.Ctrl_ComboBox_T102Addr.Text = ""
                   Ui.Raise(MainForm.Ctrl_Button_T102Recall, "Click")
                   Ui.Raise(MainForm.Ctrl_Button_T102Save, "Click")
                   ' This query sends one known frame at the end of the block. The total can then
                   ' grow by exactly one only if none of the clicks above sent anything.
                   CommandSet.QueryMaxLevel(1)
               End Sub)
        Assert.Equal(before + 1, FrameCount())
    End Sub

    <Fact>
    Public Sub AShortAddressOutside1To127IsNeitherMovedNorDeleted()
        Bus.Fresh()
        Dim before As Integer = FrameCount()
        Ui.Run(Sub()
                   ' Both short-address boxes hold a valid 5, so only the out-of-range selection
                   ' can stop the handlers.
                   MainForm.T102_ComboBox_ShortAddr.Text = "5"
                   MainForm.T103_ComboBox_ShortAddr.Text = "5"
                   ' Each of 0, 128 and 129 is tried on the gear page's buttons (kind 102) and
                   ' then on the input-device page's buttons (kind 103).
                   For Each flag As Byte In {0, 128, 129}
                       CommandSet.SelectedAddress = flag
                       CommandSet.SelectedNodeKind = 102
                       Ui.Raise(MainForm.T102_Button_SetShortAddr, "Click")
                       Ui.Raise(MainForm.T102_Button_DelShortAddr, "Click")
                       CommandSet.SelectedNodeKind = 103
                       Ui.Raise(MainForm.T103_Button_SetShortAddr, "Click")
                       Ui.Raise(MainForm.T103_Button_DelShortAddr, "Click")
                       ' The selection comes back unchanged after all four clicks, which shows
                       ' neither the move nor the delete acted on it.
                       Assert.Equal(flag, CommandSet.SelectedAddress)
                   Next
                   CommandSet.QueryMaxLevel(1)
               End Sub)
        Assert.Equal(before + 1, FrameCount())
    End Sub

    <Fact>
    Public Sub EmergencyBoxesTakeOnlyDigitsAndKeepTheirRanges()
        ' No bus reset is needed here because this test checks only control state, never frames.
        Ui.Start()
        Ui.Run(Sub()
                   ' ChrW(8) is backspace. The letter and the minus must come back marked handled,
                   ' so they are rejected, while the digit and backspace pass through.
                   For Each key As Char In {"a"c, "-"c, "7"c, ChrW(8)}
                       Dim e As New KeyPressEventArgs(key)
                       Ui.Raise(MainForm.T202_TextBox_EmergencyLevel, "KeyPress", e)
                       Assert.Equal(key = "a"c OrElse key = "-"c, e.Handled)
                   Next
                   ' Out-of-range text is clamped as soon as it is assigned: 0 becomes 1 and 300
                   ' becomes 255 here, and the duration box caps 200 at 97.
                   MainForm.T202_TextBox_FunctionInterval.Text = "0"
                   Assert.Equal("1", MainForm.T202_TextBox_FunctionInterval.Text)
                   MainForm.T202_TextBox_FunctionInterval.Text = "300"
                   Assert.Equal("255", MainForm.T202_TextBox_FunctionInterval.Text)
                   MainForm.T202_TextBox_DurationInterval.Text = "200"
                   Assert.Equal("97", MainForm.T202_TextBox_DurationInterval.Text)
                   MainForm.T202_TextBox_ProlongTime.Text = "300"
                   Assert.Equal("255", MainForm.T202_TextBox_ProlongTime.Text)
                   ' For the same 255, the prolong label starts with 127.5 while the test-delay
                   ' label starts with 255, so the two labels do not show the box value the same
                   ' way.
                   Assert.StartsWith("127.5", MainForm.T202_Label_ProlongTime.Text)
                   MainForm.T202_TextBox_TestDelayTime.Text = "300"
                   Assert.Equal("255", MainForm.T202_TextBox_TestDelayTime.Text)
                   Assert.StartsWith("255", MainForm.T202_Label_TestDelayTime.Text)
               End Sub)
    End Sub
End Class
