' Talks to a device over the serial port held in MainForm.AdapterPort, at 19200 baud, 8 data bits,
' no parity and one stop bit. FindDevicePort tries each port name with the probe command 4, 10, 23
' and keeps the first port that answers 84. ReopenPort later reopens that saved port the same way.
' SendCommand and SendExtendedCommand send 5- or 6-byte frames through the two Write…Frame
' routines and, for commands that expect a reply, poll ReadWord for a two-byte answer.
' PendingCommands counts commands in flight, so the busy-wait loops only pump UI events when
' nothing is pending.
Imports System.IO.Ports

Namespace Device
Module DeviceIO
    ''' <summary>
    ''' Set by FindDevicePort when a port answers the probe with 84, and read by ReopenPort to
    ''' reopen the same port.
    ''' </summary>
    Public LastPortName As String
    ''' <summary>
    ''' The last command 3 or 4 sent through SendCommand. ReadWord resends it after a read error,
    ''' and ReopenPort restores it after its own probe.
    ''' </summary>
    Public LastCommandCode, LastOperand1, LastOperand2 As Byte
    ''' <summary>
    ''' Nesting count of commands in progress. Every DoEvents call in this module is skipped while
    ''' it is above zero, so UI handlers cannot start another exchange in the middle of a reply.
    ''' </summary>
    Private PendingCommands As Integer
    ''' <summary>
    ''' Milliseconds from the local clock (10000 ticks per millisecond), computed here rather than
    ''' through winmm.
    ''' </summary>
    Public Function timeGetTime() As Long
        Return DateTime.Now.Ticks \ TimeSpan.TicksPerMillisecond
    End Function
    Public Declare Function timeBeginPeriod Lib "winmm.dll" (ByVal period As Integer) As Long
    Public Declare Function timeEndPeriod Lib "winmm.dll" (ByVal period As Integer) As Long
    ''' <summary>
    ''' DoEvents lets UI events run while this waits, but not while a command waits for its reply.
    ''' </summary>
    Public Sub WaitMilliseconds(ByVal milliseconds As Long)
        Dim deadline As Long
        deadline = timeGetTime() + milliseconds

        ' Spins without sleeping until the deadline, so a wait holds the calling thread busy for
        ' its whole length.
        While timeGetTime() < deadline
            If PendingCommands = 0 Then Application.DoEvents()
        End While

    End Sub
    ''' <summary>
    ''' Same busy-wait as WaitMilliseconds, but first logs the requested length.
    ''' </summary>
    Public Sub LogAndWait(ByVal milliseconds As Long)
        Dim deadline As Long
        deadline = DeviceIO.timeGetTime() + milliseconds

        AppendDebugLog(StringTable.GetString(37284) & CStr(milliseconds))

        While DeviceIO.timeGetTime() < deadline
            If PendingCommands = 0 Then Application.DoEvents()
        End While

    End Sub
    Public Sub AppendDebugLog(ByVal message As String)
        Dim lineCount As Integer
        ' The line number is taken before the append, so it counts the lines already in the box.
        lineCount = My.Forms.DebugForm.RichTextBoxDebug2.GetLineFromCharIndex(My.Forms.DebugForm.RichTextBoxDebug2.TextLength)
        ' The whole text is reassigned on every call rather than appended, then the caret is moved
        ' to the end so the new entry scrolls into view.
        My.Forms.DebugForm.RichTextBoxDebug2.Text = My.Forms.DebugForm.RichTextBoxDebug2.Text & StringTable.GetString(37306) & DateTime.Now.ToString(StringTable.GetString(37316)) & StringTable.GetString(37344) & CStr(lineCount) & StringTable.GetString(37352) & message
        My.Forms.DebugForm.RichTextBoxDebug2.SelectionStart = My.Forms.DebugForm.RichTextBoxDebug2.TextLength
        My.Forms.DebugForm.RichTextBoxDebug2.ScrollToCaret()
        If PendingCommands = 0 Then Application.DoEvents()
        ' Once more than 800 lines were present, the box is emptied after writing, which also
        ' drops the entry just added.
        If lineCount > 800 Then
            My.Forms.DebugForm.RichTextBoxDebug2.Text = ""
        End If
    End Sub
    Public Sub FindDevicePort()
        Dim attempt As Byte
        Dim portName As String
        Dim portNames() As String = SerialPort.GetPortNames()
        attempt = 0
        ' Runs a single pass over the port names.
        For attempt = 0 To 0
            For Each portName In portNames
                Dim response As Integer
                ' Any port left open from the previous name is closed first, so PortName can be
                ' changed below.
                If My.Forms.MainForm.AdapterPort.IsOpen Then
                    Try
                        My.Forms.MainForm.AdapterPort.Close()
                        AppendDebugLog(portName & StringTable.GetString(37368))
                    Catch ex As Exception
                        AppendDebugLog(portName & StringTable.GetString(37422))
                    End Try
                Else
                    AppendDebugLog(portName & StringTable.GetString(37478))
                End If
                If Not My.Forms.MainForm.AdapterPort.IsOpen Then
                    Try
                        ' PortName and the line settings can only be set while the port is closed.
                        ' A failed Open is logged and the loop moves to the next name.
                        My.Forms.MainForm.AdapterPort.PortName = portName
                        My.Forms.MainForm.AdapterPort.BaudRate = 19200
                        My.Forms.MainForm.AdapterPort.DataBits = 8
                        My.Forms.MainForm.AdapterPort.StopBits = StopBits.One
                        My.Forms.MainForm.AdapterPort.Parity = Parity.None
                        My.Forms.MainForm.AdapterPort.Open()
                    Catch exx As Exception
                        My.Forms.MainForm.AdapterPort.Close()
                        AppendDebugLog(portName & StringTable.GetString(37500))
                    End Try

                End If
                If My.Forms.MainForm.AdapterPort.IsOpen Then
                    AppendDebugLog(portName & StringTable.GetString(37518))
                    Try
                        ' The probe goes through SendCommand, so it also overwrites the saved last
                        ' command with 4, 10, 23. It returns 84 when the device sends the bytes 84
                        ' and 0.
                        response = SendCommand(4, 10, 23)
                        AppendDebugLog(portName & StringTable.GetString(37538) & CStr(response))
                        If response = 84 Then
                            LastPortName = portName
                            Dim nodeText As String
                            nodeText = StringTable.GetString(37560) & portName & StringTable.GetString(37582)
                            App.DeviceTree.DeviceTreeHelper.CreateNode(StringTable.GetString(37588), StringTable.GetString(37602), nodeText, StringTable.GetString(37616))
                            ' Leaves the port open and stops scanning at the first match.
                            Exit For
                        Else
                            ' A wrong or missing answer closes the port, so the next name starts
                            ' from a closed port.
                            My.Forms.MainForm.AdapterPort.Close()
                        End If
                    Catch e2 As Exception
                    End Try
                End If
            Next portName
        Next attempt
    End Sub
    Public Sub ReopenPort()
        Dim attempt As Byte
        Dim portName As String
        ' Copied before the probe, because the probe's SendCommand call replaces these three
        ' fields.
        Dim lastCommand() As Byte = {DeviceIO.LastCommandCode, DeviceIO.LastOperand1, DeviceIO.LastOperand2}

        attempt = 0
        ' Up to three attempts on the saved port, each closing, reopening, pausing 100 ms and
        ' probing.
        For attempt = 0 To 2
            portName = DeviceIO.LastPortName
            Dim response As Integer
            If My.Forms.MainForm.AdapterPort.IsOpen Then
                Try
                    My.Forms.MainForm.AdapterPort.Close()
                    DeviceIO.AppendDebugLog(portName & StringTable.GetString(37368))
                Catch ex As Exception
                    DeviceIO.AppendDebugLog(portName & StringTable.GetString(37422))
                End Try
            Else
                DeviceIO.AppendDebugLog(portName & StringTable.GetString(37478))
            End If

            If Not My.Forms.MainForm.AdapterPort.IsOpen Then
                Try
                    My.Forms.MainForm.AdapterPort.PortName = portName
                    My.Forms.MainForm.AdapterPort.BaudRate = 19200
                    My.Forms.MainForm.AdapterPort.DataBits = 8
                    My.Forms.MainForm.AdapterPort.StopBits = StopBits.One
                    My.Forms.MainForm.AdapterPort.Parity = Parity.None
                    My.Forms.MainForm.AdapterPort.Open()
                Catch ex As Exception
                    My.Forms.MainForm.AdapterPort.Close()
                    DeviceIO.AppendDebugLog(portName & StringTable.GetString(37500))
                End Try
            End If
            DeviceIO.LogAndWait(100)
            If My.Forms.MainForm.AdapterPort.IsOpen Then
                DeviceIO.AppendDebugLog(portName & StringTable.GetString(37518))
                Try
                    ' This probe goes through SendCommand, so it replaces the saved last command
                    ' with 4, 10, 23 until the loop ends.
                    response = SendCommand(4, 10, 23)
                    DeviceIO.AppendDebugLog(portName & StringTable.GetString(37538) & CStr(response))
                    If response = 84 Then
                        DeviceIO.LogAndWait(100)
                        Exit For
                    End If
                Catch e2 As Exception
                End Try
            End If
        Next attempt
        ' Restored on every exit, matched or not, so a later ReadWord error resends the caller's
        ' command and not the probe.
        DeviceIO.LastCommandCode = lastCommand(0) : DeviceIO.LastOperand1 = lastCommand(1) : DeviceIO.LastOperand2 = lastCommand(2)
        ' Drops any bytes left over from the probes before the caller reads again.
        My.Forms.MainForm.AdapterPort.DiscardInBuffer()
    End Sub
    ''' <summary>
    ''' Returns a 16-bit value from two bytes, low byte first; -2 for the pair 0, 128; and -1 when
    ''' fewer than two bytes are waiting.
    ''' </summary>
    Public Function ReadWord() As Integer
        Dim received(2) As Integer

        Try
            received(0) = -1
            received(1) = -1
            DeviceIO.WaitMilliseconds(1)
            ' Needs at least two waiting bytes, so a lone byte stays in the buffer for the next
            ' call.
            If My.Forms.MainForm.AdapterPort.BytesToRead > 1 Then
                received(0) = My.Forms.MainForm.AdapterPort.ReadByte
                received(1) = My.Forms.MainForm.AdapterPort.ReadByte
                ' The pair 0, 128 is kept apart as -2 and is not decoded as 32768.
                If received(1) = 128 And received(0) = 0 Then
                    Return -2
                ElseIf received(1) >= 0 And received(0) >= 0 Then
                    ' For example, bytes 84 then 0 give 0 × 256 + 84 = 84, the probe reply.
                    Return received(1) * 256 + received(0)
                Else
                    Return -1
                End If
            End If
            Return -1
        Catch ex As Exception
            ' On a port error the port is reopened and the last command 3 or 4 is written again.
            ' The caller's poll loop then goes on reading.
            DeviceIO.AppendDebugLog(StringTable.GetString(37632) & CStr(Err.Number))
            ReopenPort()
            DeviceIO.WriteCommandFrame(DeviceIO.LastCommandCode, DeviceIO.LastOperand1, DeviceIO.LastOperand2)
            Err.Clear()
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Sends one command and returns the device's word for commands 3 and 4. Every other command
    ''' returns -1 after a fixed pause.
    ''' </summary>
    Public Function SendCommand(ByVal command As Byte, ByVal operand1 As Byte, ByVal operand2 As Byte) As Integer
        Dim attempts, result As Integer

        ' Raised before anything else, so every wait and poll below, including nested ReopenPort
        ' probes, runs without DoEvents.
        PendingCommands += 1
        Try
            result = -1
            ' A closed port is reopened first. This calls SendCommand again for the probe, nesting
            ' the count to 2.
            If Not My.Forms.MainForm.AdapterPort.IsOpen Then ReopenPort()

            Select Case command
                Case 3, 4
                    DeviceIO.LastCommandCode = command
                    DeviceIO.LastOperand1 = operand1
                    DeviceIO.LastOperand2 = operand2
            End Select
            Select Case command
                ' Commands 1, 2 and any other code are write-only: the frame is sent, then a fixed
                ' pause of 30, 60 or 30 ms.
                Case 1
                    DeviceIO.WriteCommandFrame(1, operand1, operand2)
                    DeviceIO.WaitMilliseconds(30)
                Case 2
                    DeviceIO.WriteCommandFrame(2, operand1, operand2)
                    DeviceIO.WaitMilliseconds(60)
                Case 3
                    attempts = 0
                    DeviceIO.WriteCommandFrame(command, operand1, operand2)
                    ' Command 3 stops on any value other than -1, so the -2 marker counts as an
                    ' answer. Each ReadWord waits at least 1 ms, so 60 reads take at least 60 ms.
                    While result = -1 And attempts < 60
                        result = DeviceIO.ReadWord()
                        attempts += 1
                        If PendingCommands = 0 Then Application.DoEvents()
                    End While
                    ' The 20 ms settle pause happens only when fewer than 60 reads were used.
                    If attempts < 60 Then
                        DeviceIO.WaitMilliseconds(20)
                    End If
                Case 4
                    attempts = 0
                    DeviceIO.WriteCommandFrame(command, operand1, operand2)
                    ' Command 4 keeps polling through -2 and stops only on a value of 0 or more.
                    While result < 0 And attempts < 60
                        result = DeviceIO.ReadWord()
                        attempts += 1
                        If PendingCommands = 0 Then Application.DoEvents()
                    End While
                    If attempts < 60 Then
                        DeviceIO.WaitMilliseconds(20)
                    End If
                Case Else
                    DeviceIO.WriteCommandFrame(command, operand1, operand2)
                    DeviceIO.WaitMilliseconds(30)
            End Select
        Catch ex As Exception
            ' Errors are logged and turned into -1. Control falls through so the count below is
            ' still lowered.
            DeviceIO.AppendDebugLog(StringTable.GetString(37668) & CStr(Err.Number))
            Err.Clear()
            result = -1
        End Try
        PendingCommands -= 1

        Return result
    End Function
    ''' <summary>
    ''' Four-byte variant without a port reopen or a saved last command. Only command 3 waits for a
    ''' reply, with up to 70 reads. Commands 1 and 2 pause 40 or 70 ms, and they do not raise
    ''' PendingCommands, so their waits can pump UI events.
    ''' </summary>
    Public Function SendExtendedCommand(ByVal command As Byte, ByVal operand1 As Byte, ByVal operand2 As Byte, ByVal operand3 As Byte) As Integer
        Dim attempts As Integer
        On Error GoTo ErrorHandler
        SendExtendedCommand = -1
        Select Case command
            Case 1
                DeviceIO.WriteExtendedCommandFrame(1, operand1, operand2, operand3)
                DeviceIO.WaitMilliseconds(40)
                Exit Function
            Case 2
                DeviceIO.WriteExtendedCommandFrame(2, operand1, operand2, operand3)
                DeviceIO.WaitMilliseconds(70)
                Exit Function
            Case 3
                attempts = 0
                ' The count is raised only around the reply poll.
                PendingCommands += 1
                DeviceIO.WriteExtendedCommandFrame(command, operand1, operand2, operand3)
                While SendExtendedCommand = -1 And attempts < 70
                    SendExtendedCommand = DeviceIO.ReadWord()
                    attempts += 1
                    If PendingCommands = 0 Then Application.DoEvents()
                End While
                PendingCommands -= 1

                If attempts < 70 Then
                    DeviceIO.WaitMilliseconds(20)
                    Exit Function
                End If
        End Select
        ' Any command other than 1, 2 or 3 sends nothing and returns -1.
        Exit Function
ErrorHandler:
        DeviceIO.AppendDebugLog(StringTable.GetString(37704) & CStr(Err.Number))
        Err.Clear()
        ' An error in the reply poll skips the count's decrement.
        If PendingCommands > 0 Then PendingCommands -= 1
    End Function

    ''' <summary>
    ''' Builds a 5-byte frame: start byte 5, a header, the two operands' low 7 bits, and an XOR
    ''' checksum. For 4, 10, 23 the header is 16 and the checksum is 5 xor 16 xor 10 xor 23 = 8.
    ''' </summary>
    Private Sub WriteCommandFrame(ByVal command As Byte, ByVal operand1 As Byte, ByVal operand2 As Byte)
        Dim highBit1, low1, header, checksum, highBit2, low2 As Byte

        On Error GoTo ErrorHandler
        Dim startByte As Byte = 5
        Dim value As Byte
        value = operand1
        low1 = CByte(value And &H7F)
        ' Bit 7 of each operand is moved into the header, so every byte after the start byte stays
        ' below 128.
        If value And &H80 Then highBit1 = &H1 Else highBit1 = &H0
        value = operand2
        low2 = CByte(value And &H7F)
        If value And &H80 Then highBit2 = &H1 Else highBit2 = &H0
        ' The header holds the command in bits 2 and up, operand2's top bit in bit 1 and
        ' operand1's top bit in bit 0. Masking with 127 keeps only the command's low 5 bits.
        header = (((command * &H4) + (highBit2 * &H2) + highBit1) And &H7F)
        checksum = (startByte Xor header Xor low1 Xor low2)

        ' Each value is below 128, so Chr and the port's ASCII encoding send it as one byte.
        My.Forms.MainForm.AdapterPort.Write(Chr(startByte) & Chr(header) & Chr(low1) & Chr(low2) & Chr(checksum))
        Exit Sub
ErrorHandler:
        DeviceIO.AppendDebugLog(StringTable.GetString(37742) & CStr(Err.Number))
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Same scheme with start byte 6 and a third operand. The header shifts the command by 3 bits,
    ''' leaving its low 4 bits, with the top bits of operand3, operand2 and operand1 in bits 2, 1
    ''' and 0.
    ''' </summary>
    Private Sub WriteExtendedCommandFrame(ByVal command As Byte, ByVal operand1 As Byte, ByVal operand2 As Byte, ByVal operand3 As Byte)
        Dim highBit1, low1, header, checksum, highBit2, low2 As Byte

        On Error GoTo ErrorHandler
        Dim startByte As Byte = 6
        Dim highBit3, low3 As Byte
        Dim value As Byte
        value = operand1
        low1 = CByte(value And &H7F)
        If value And &H80 Then highBit1 = &H1 Else highBit1 = &H0
        value = operand2
        low2 = CByte(value And &H7F)
        If value And &H80 Then highBit2 = &H1 Else highBit2 = &H0
        value = operand3
        low3 = CByte(value And &H7F)
        If value And &H80 Then highBit3 = &H1 Else highBit3 = &H0
        header = (((command * &H8) + (highBit3 * &H4) + (highBit2 * &H2) + highBit1) And &H7F)
        checksum = (startByte Xor header Xor low1 Xor low2 Xor low3)

        My.Forms.MainForm.AdapterPort.Write(Chr(startByte) & Chr(header) & Chr(low1) & Chr(low2) & Chr(low3) & Chr(checksum))
        Exit Sub
ErrorHandler:
        DeviceIO.AppendDebugLog(StringTable.GetString(37780) & CStr(Err.Number))
        Err.Clear()
    End Sub
End Module
End Namespace
