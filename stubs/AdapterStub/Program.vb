' Stands in for the USB-serial DALI adapter: a pseudo-terminal linked as /dev/ttyUSB0 whose other end
' answers the program's frames from a simulated bus (Roster.vb).
' Lenient where the program's sequences need it (a standard device would not do this):
' - ENABLE WRITE MEMORY stays in force until it is sent to another unit of the same kind; the lock
'   byte is stored but not enforced (PIR V2 and rotary-switch saves, the final re-lock).
' - ENABLE DEVICE TYPE stays in force over consecutive application-extended commands to one address
'   (colour temperature "Send": ACTIVATE comes without ENABLE DEVICE TYPE 8).
' - RANDOMISE draws distinct addresses whose low byte is never 0x00 (the search loops cannot find those).
' - SET SENSITIVITY (0x26) is taken by any instance; the program sends it to instance 0.
' - Send-twice commands act on a single frame.
Imports System.IO
Imports System.Runtime.InteropServices

Module Program
    <DllImport("libc", SetLastError:=True)> Private Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc", EntryPoint:="open", SetLastError:=True)> Private Function sys_open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="read", SetLastError:=True)> Private Function sys_read(fd As Integer, buf As Byte(), n As IntPtr) As IntPtr
    End Function
    <DllImport("libc", EntryPoint:="write")> Private Function sys_write(fd As Integer, buf As Byte(), n As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function tcgetattr(fd As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Sub cfmakeraw(termios As Byte())
    End Sub
    <DllImport("libc")> Private Function tcsetattr(fd As Integer, action As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function symlink(target As String, link As String) As Integer
    End Function
    <DllImport("libc")> Private Function readlink(path As String, buf As Byte(), size As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function unlink(path As String) As Integer
    End Function

    Private Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100
    Private LinkName As String = "/dev/ttyUSB0"
    Private Linked As Boolean

    Function Main(args As String()) As Integer
        Dim seed = 1
        Dim log As TextWriter = Nothing
        Dim i = 0
        While i < args.Length
            Dim v = If(i + 1 < args.Length, args(i + 1), "")
            Select Case args(i)
                Case "--link" : LinkName = v
                Case "--seed" : seed = CInt(v)
                Case "--log" : log = If(v = "-", Console.Out, New StreamWriter(v, True) With {.AutoFlush = True})
                Case Else
                    Console.Error.WriteLine("usage: AdapterStub.exe [--link /dev/ttyUSB0] [--log FILE|-] [--seed N]")
                    Return 2
            End Select
            i += 2
        End While

        Dim master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then Return Fail("posix_openpt")
        Dim slaveName = Marshal.PtrToStringAnsi(ptsname(master))
        ' The slave stays open all along, so the master keeps working while the program closes the port.
        Dim slave = sys_open(slaveName, O_RDWR Or O_NOCTTY)
        If slave < 0 Then Return Fail("open " & slaveName)
        Dim termios(255) As Byte
        tcgetattr(slave, termios)
        cfmakeraw(termios)
        tcsetattr(slave, 0, termios)

        Dim buf(255) As Byte
        If CLng(readlink(LinkName, buf, New IntPtr(buf.Length))) >= 0 Then unlink(LinkName)
        If symlink(slaveName, LinkName) <> 0 Then Return Fail("symlink " & LinkName)
        Linked = True
        Dim stopper As New Threading.Thread(
            Sub()
                Mono.Unix.UnixSignal.WaitAny({New Mono.Unix.UnixSignal(Mono.Unix.Native.Signum.SIGTERM), New Mono.Unix.UnixSignal(Mono.Unix.Native.Signum.SIGINT)})
                RemoveLink()
                Environment.Exit(0)
            End Sub) With {.IsBackground = True}
        stopper.Start()

        Dim bus As New Bus(seed)
        Roster.Fill(bus)
        Dim adapter As New Adapter(bus, Sub(reply) sys_write(master, reply, New IntPtr(reply.Length)), log)
        log?.WriteLine("{0} -> {1}, {2} control gear, {3} control devices", LinkName, slaveName, bus.Gears.Count, bus.Devices.Count)
        Do
            Dim n = CInt(sys_read(master, buf, New IntPtr(buf.Length)))
            If n <= 0 Then
                Threading.Thread.Sleep(10)
                Continue Do
            End If
            For k = 0 To n - 1
                adapter.Feed(buf(k))
            Next
        Loop
    End Function

    Private Sub RemoveLink()
        If Linked Then unlink(LinkName)
        Linked = False
    End Sub

    Private Function Fail(what As String) As Integer
        Console.Error.WriteLine("AdapterStub: {0} failed (errno {1})", what, Marshal.GetLastWin32Error())
        Return 1
    End Function
End Module
