' Stands in for the adapter's firmware: decodes the 5- and 6-byte frames, answers command 4 itself
' and passes commands 1, 2 and 3 to the bus; replies are two bytes, low byte first.
Public Class Adapter
    Private ReadOnly Pending As New List(Of Byte)
    Private ReadOnly TheBus As Bus
    Private ReadOnly Send As Action(Of Byte())
    Private ReadOnly Log As IO.TextWriter
    ' Table 12: 0-1 firmware version, 7-18 manufacturer, 19-22 article number, 23-34 product name.
    Private ReadOnly Info As Bank = New Bank(34).Put(0, &H104, 2).Text(7, "ACME Light", 12).Put(19, &H520017, 4).Text(23, "USB-DALI 2", 12)

    Public Sub New(bus As Bus, send As Action(Of Byte()), log As IO.TextWriter)
        TheBus = bus : Me.Send = send : Me.Log = log
    End Sub

    Public Sub Feed(b As Byte)
        Pending.Add(b)
        Do While Pending.Count > 0
            Dim size = If(Pending(0) = 5, 5, If(Pending(0) = 6, 6, 0))
            If size > 0 AndAlso Pending.Count < size Then Return
            Dim x = 0
            For i = 0 To size - 1 : x = x Xor Pending(i) : Next
            If size = 0 OrElse x <> 0 Then
                Pending.RemoveAt(0)
                Continue Do
            End If
            Dim f = Pending.GetRange(0, size).ToArray()
            Pending.RemoveRange(0, size)
            Handle(f)
        Loop
    End Sub

    Private Sub Handle(f As Byte())
        Dim h As Integer = f(1)
        Dim ops = {f(2) Or ((h And 1) << 7), f(3) Or ((h And 2) << 6), 0}
        Dim cmd = h >> 2, ans = -1, bits = 16
        If f(0) = 6 Then
            cmd = h >> 3 : bits = 24
            ops(2) = f(4) Or ((h And 4) << 5)
        End If
        If cmd >= 1 AndAlso cmd <= 3 Then
            ans = If(bits = 16, TheBus.Forward16(ops(0), ops(1)), TheBus.Forward24(ops(0), ops(1), ops(2)))
            If cmd <> 3 Then ans = -1
        ElseIf cmd = 4 AndAlso bits = 16 Then
            ans = LocalQuery(ops(0), ops(1))
        End If
        If ans >= 0 Then Send(New Byte() {CByte(ans And 255), 0})
        If ans = -2 Then Send(New Byte() {0, &H80})
        If Log IsNot Nothing Then
            Dim frame = String.Join(" ", ops.Take(bits \ 8).Select(Function(o) o.ToString("X2")))
            Log.WriteLine("{0:HH:mm:ss.fff} c{1} {2}b {3} -> {4}", Date.Now, cmd, bits, frame,
                          If(ans >= 0, ans.ToString(), If(ans = -2, "collision", "none")))
        End If
    End Sub

    Private Function LocalQuery(table As Integer, index As Integer) As Integer
        If table = 10 AndAlso index = 23 Then Return 84         ' probe
        If table = 11 AndAlso (index = 1 OrElse index = 2) Then Return 1   ' internal power, bus power: both on
        If table = 12 AndAlso (index <= 1 OrElse (index >= 7 AndAlso index <= 34)) Then Return Info.Data(index)
        Return -1
    End Function
End Class
