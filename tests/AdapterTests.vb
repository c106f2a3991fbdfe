Imports Device
Imports Device.Protocol

''' <summary>
''' Each test starts from a fresh bus and drives the program's calls through Ui.Run. Checks on the
''' frame log come after Ui.Run has returned, when every frame the action sent is in Bus.Frames().
''' </summary>
Public Class AdapterTests
    <Fact>
    Public Sub FindDevicePortFindsTheAdapter()
        Bus.Fresh()
        Ui.Run(Sub()
                   Assert.Equal("/dev/ttyUSB0", DeviceIO.LastPortName)
                   Assert.True(MainForm.AdapterPort.IsOpen)
               End Sub)
        ' The log entry asserted here is one of the frames the port search itself sent. Its bytes
        ' are matched as text and not interpreted here.
        Assert.Contains("c4 16b 0A 17 -> 84", Bus.Frames())
    End Sub

    <Fact>
    Public Sub AQueryIsAnsweredFromWhatEarlierCommandsWrote()
        Bus.Fresh()
        Ui.Run(Sub()
                   ' DTR0 is set first because SET MAX LEVEL takes its value from DTR0. The query
                   ' can therefore give back 200 only if both commands reached the same unit, in
                   ' this order.
                   CommandSet.SetDtr0(200)
                   CommandSet.SetMaxLevel(1)
                   Assert.Equal(200, CommandSet.QueryMaxLevel(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub AQueryToAnEmptyAddressGivesMinusOne()
        Bus.Fresh()
        ' 2 * 40 + 1 = 81 is short address 40 with the command bit set. Roster gives control gear
        ' only short addresses 0 and 1, so nothing answers and QueryMaxLevel reports -1.
        Ui.Run(Sub() Assert.Equal(-1, CommandSet.QueryMaxLevel(2 * 40 + 1)))
    End Sub

    <Fact>
    Public Sub FramesCarryTheHighBitsAndAChecksumTheAdapterAccepts()
        Bus.Fresh()
        ' The call's arguments show up in the log entry asserted below: 3 as the c3 prefix, &HFF
        ' and &H91 as the frame bytes, and 255 as the answer the call returns.
        Ui.Run(Sub() Assert.Equal(255, DeviceIO.SendCommand(3, &HFF, &H91)))
        Assert.Contains("c3 16b FF 91 -> 255", Bus.Frames())
    End Sub
End Class
