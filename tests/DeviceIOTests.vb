Imports Device
Imports Device.Protocol

Public Class DeviceIOTests
    <Fact>
    Public Sub ExtendedFramesCarryAllThreeHighBits()
        Bus.Fresh()
        Ui.Run(Sub()
                   ' Both values have their top bit set, so a frame that dropped a high bit would
                   ' read back differently.
                   CommandSet.DeviceSetDtr1Dtr0(&H9A, &HB3)
                   Assert.Equal(&HB3, CommandSet.DeviceQueryContentDtr0(1))
                   Assert.Equal(&H9A, CommandSet.DeviceQueryContentDtr1(1))
               End Sub)
        Assert.Contains("c1 24b C7 9A B3 -> none", Bus.Frames())
    End Sub

    <Fact>
    Public Sub ACollisionEndsCommand3WithMinusTwoButCommand4PollsPastIt()
        Bus.Fresh()
        Ui.Run(Sub()
                   ' Broadcast QUERY PHYSICAL MINIMUM: the gear answer 85 and 254.
                   Assert.Equal(-2, CommandSet.QueryPhysicalMinimum(&HFF))
                   ' Nothing is left to read after the collision, so ReadWord gives -1.
                   Assert.Equal(-1, DeviceIO.ReadWord())
                   ' WriteCommandFrame is private, so reflection is used to put the same broadcast
                   ' frame on the bus (154 is hex 9A); SendCommand in mode 4 then polls past the
                   ' collision and returns 84, where mode 3 returned -2.
                   GetType(DeviceIO).GetMethod("WriteCommandFrame", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, New Object() {CByte(3), CByte(&HFF), CByte(154)})
                   Assert.Equal(84, DeviceIO.SendCommand(4, 10, 23))
               End Sub)
        ' One collision comes from the query and one from the reflected write.
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(Bus.Frames(), "c3 16b FF 9A -> collision").Count)
    End Sub

    <Fact>
    Public Sub AClosedPortIsReopenedBeforeASendAndAfterAFailedRead()
        Bus.Fresh()
        Ui.Run(Sub()
                   MainForm.AdapterPort.Close()
                   ' The query reopens the closed port before it sends, and still gets 254.
                   Assert.Equal(254, CommandSet.QueryMaxLevel(1))
                   Assert.True(MainForm.AdapterPort.IsOpen)
                   MainForm.AdapterPort.Close()
                   ' A read on a closed port fails with -1 but reopens the port.
                   Assert.Equal(-1, DeviceIO.ReadWord())
                   Assert.True(MainForm.AdapterPort.IsOpen)
                   ' The resent frame is the query's, not the reopening probe's.
                   DeviceIO.WaitMilliseconds(100)
                   Assert.Equal(254, DeviceIO.ReadWord())
               End Sub)
        ' The 254 belongs to this query frame.
        Assert.Contains("c3 16b 01 A1 -> 254", Bus.Frames())
    End Sub

    <Fact>
    Public Sub AUserCommandWaitsUntilTheCommandBeforeHasItsReply()
        Bus.Fresh()
        Dim second As Integer = 0
        Ui.Run(Sub()
                   ' The timer stands in for a click that comes while the query waits for its reply.
                   Dim click As New Timer With {.Interval = 1}
                   AddHandler click.Tick, Sub()
                                              click.Stop()
                                              second = CommandSet.QueryMinLevel(1)
                                          End Sub
                   click.Start()
                   ' The sleep lets the 1 ms interval pass before the query starts, so the tick is
                   ' already due while the query waits.
                   Threading.Thread.Sleep(20)
                   Assert.Equal(254, DeviceIO.SendCommand(3, 1, 161))
                   ' The second query has not returned while the first is being answered, so
                   ' second is still 0; it reaches 85, the LED gear's min level, only after the
                   ' run.
                   Assert.Equal(0, second)
               End Sub)
        Stubs.WaitFor(Function() second = 85)
    End Sub

    <Fact>
    Public Sub APortThatGivesNoAnswerIsClosedAgain()
        Bus.Fresh()
        ' With the bus paused, no port answers.
        Bus.Pause(True)
        Try
            Ui.Run(Sub()
                       DeviceIO.FindDevicePort()
                       Assert.False(MainForm.AdapterPort.IsOpen)
                   End Sub)
        Finally
            ' Finally resumes the bus even when the assertion fails, so later tests still have
            ' one.
            Bus.Pause(False)
        End Try
    End Sub
End Class
