Imports Device.Protocol

Public Class DebugTests
    Implements IDisposable

    ' Each test leaves the main window on Home, as StartTests expects it.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit makes a new instance for each test and disposes it afterwards, so this runs after
        ' every test in the class.
        Ui.Run(Sub() App.Panels.MainFormHelper.SelectTab(MainForm.App_TabPage_Home))
    End Sub

    Private Shared ReadOnly Property Info As DeviceTester.DebugForm
        Get
            ' My.Forms hands back one default instance, so text left in its boxes carries over
            ' between tests; each test sets the boxes it reads.
            Return Global.My.MyProject.Forms.DebugForm
        End Get
    End Property

    ' Raises Click on a debug-window button of a window never shown: once its log has a window
    ' handle, every log line re-lays out the whole log on Mono, and the long dumps take minutes.
    Private Shared Sub Press(ByVal button As Button)
        Ui.Raise(button, "Click")
    End Sub

    ' Returns the frames the action sends on a fresh bus.
    Private Shared Function Sent(ByVal action As Action) As String
        Bus.Fresh()
        ' The count is taken after Fresh, so only the frames of the action itself are returned.
        Dim before As Integer = Bus.Frames().Length
        Ui.Run(action)
        Return Bus.Frames().Substring(before)
    End Function

    ' Byte at bank:offset of the sensor at short address 0, read through the program's routines.
    Private Shared Function ReadBack(ByVal bank As Byte, ByVal offset As Byte) As Integer
        Dim value As Integer
        Ui.Run(Sub()
                   ' The bank goes to DTR1 and the offset to DTR0, and both are set inside the
                   ' same run as the read.
                   CommandSet.DeviceSetDtr1Dtr0(bank, offset)
                   value = CommandSet.DeviceReadMemoryLocation(1)
               End Sub)
        Return value
    End Function

    <Fact>
    Public Sub ButtonDebug1QueriesAllGear()
        Assert.Contains("c3 16b FF 91 -> 255", Sent(Sub()
                                                         ' The demo tab is shown first because PerformClick
                                                         ' raises Click only for a button that can be
                                                         ' selected, which needs it to be visible.
                                                         MainForm.TabControlForm.SelectedTab = MainForm.App_TabPage_Demo
                                                         MainForm.ButtonDebug1.PerformClick()
                                                     End Sub))
    End Sub

    <Fact>
    Public Sub ButtonDebug2OpensTheDebugWindow()
        Ui.Start()
        Ui.Run(Sub()
                   Try
                       MainForm.TabControlForm.SelectedTab = MainForm.App_TabPage_Demo
                       MainForm.ButtonDebug2.PerformClick()
                       Assert.True(Info.Visible)
                   Finally
                       ' Closing in Finally keeps the window from staying open after a failed
                       ' assertion.
                       Info.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheLog()
        Ui.Start()
        Ui.Run(Sub()
                   Info.RichTextBoxDebug2.Text = "old"
                   ' Button1 empties the log.
                   Press(Info.Button1)
                   Assert.Equal("", Info.RichTextBoxDebug2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadBankDumpsTheBanksOfTheDevice()
        Sent(Sub()
                 Info.RichTextBoxDebug2.Text = ""
                 Info.TextBox_read_bank.Text = "0"
                 Press(Info.Button_read_bank)
             End Sub)
        ' The dump line for bank 2, offset 23 shows 80, the same byte that ReadByteShowsTheByte
        ' reads.
        Ui.Run(Sub() Assert.Contains("j= 2 linea= 23 data= 80", Info.RichTextBoxDebug2.Text))
    End Sub

    <Fact>
    Public Sub ReadTable1WritesTheTestValue()
        Sent(Sub() Press(Info.Button_t1))
        ' Table 1 leaves 253 at bank 3, offset 22.
        Assert.Equal(253, ReadBack(3, 22))
    End Sub

    <Fact>
    Public Sub ReadTable2ReadsBank3()
        Dim frames As String = Sent(Sub()
                                        Info.RichTextBoxDebug2.Text = "old"
                                        Info.TextBox1.Text = "0"
                                        Press(Info.Button_t2)
                                        Assert.DoesNotContain("old", Info.RichTextBoxDebug2.Text)
                                    End Sub)
        ' 128 reads go out; the first comes after a C7 03 04 frame, which sets DTR1 to 3 and DTR0
        ' to 4 as the C7 9A B3 frame in DeviceIOTests does, and that first read is answered with
        ' 18.
        Assert.Equal(128, Text.RegularExpressions.Regex.Matches(frames, "c3 24b 01 FE 3C").Count)
        Assert.Matches("C7 03 04 -> none\s+\S+ c3 24b 01 FE 3C -> 18\s", frames)
    End Sub

    <Fact>
    Public Sub ReadTable3QueriesTheLevelOfGear0()
        ' Table 3 sends one query to address byte 01, and the answer is 254.
        Assert.Contains("c3 16b 01 A0 -> 254", Sent(Sub() Press(Info.Button_t3)))
    End Sub

    <Fact>
    Public Sub ReadByteShowsTheByte()
        Sent(Sub()
                 ' TextBox2 and TextBox3 give bank 2 and offset 23, and TextBox5 is emptied first
                 ' so that the 80 must come from the read.
                 Info.TextBox1.Text = "0" : Info.TextBox2.Text = "2" : Info.TextBox3.Text = "23" : Info.TextBox5.Text = ""
                 Press(Info.Button3)
                 Assert.Equal("80", Info.TextBox5.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub WriteByteStoresTheByte()
        Sent(Sub()
                 Info.TextBox1.Text = "0" : Info.TextBox2.Text = "3" : Info.TextBox3.Text = "22" : Info.TextBox4.Text = "77" : Info.TextBox5.Text = ""
                 Press(Info.Button2)
                 ' The written value is echoed into TextBox5, and ReadBack checks it on the device
                 ' after the run.
                 Assert.Equal("77", Info.TextBox5.Text)
             End Sub)
        Assert.Equal(77, ReadBack(3, 22))
    End Sub
End Class
