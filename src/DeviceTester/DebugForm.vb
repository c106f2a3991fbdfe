' Debug handlers that talk to a device through two layers: raw DeviceIO.SendExtendedCommand
' frames, and the higher-level CommandSet operations that select a memory location with
' DeviceSetDtr1Dtr0 and then read or write it. Replies come back through the shared
' CommandSet.LastResult, which handlers copy into TextBox5 or the debug log. Handlers that take a
' user address convert text-box input N to the odd byte N*2+1. The manual read and write handlers
' call MainFormHelper.SendChannelLevel first and MainFormHelper.ResetOutputs last.
Imports Device
Imports Device.Protocol
Imports App.Panels

Namespace DeviceTester
Public Class DebugForm

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

        RichTextBoxDebug2.Text = ""
    End Sub

    Private Sub Button_read_bank_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_read_bank.Click
        Dim lastLine As Byte
        Dim lastRow As Byte

        ' Input 5 gives address 11. Input 128 or more makes 257+, which does not fit a Byte and
        ' throws OverflowException.
        Dim address As Byte = Val(TextBox_read_bank.Text) * 2 + 1

        '0xc7
        DeviceIO.SendExtendedCommand(1, 199, 0, 2)

        CommandSet.LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 60)
        lastRow = CByte(CommandSet.LastResult)

        Dim i As Byte

        ' Row bounds are inclusive. A row is dumped only when its line-count reply is positive, so
        ' rows that answer 0 add nothing to the log.
        For i = 0 To lastRow
            DeviceIO.SendExtendedCommand(1, 199, i, 0)

            CommandSet.LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 60)

            If (CommandSet.LastResult > 0) Then

                lastLine = CByte(CommandSet.LastResult)
                Dim line As Byte

                ' The reply after selecting line = 0 is the last line to dump, inclusive.
                For line = 0 To lastLine
                    DeviceIO.SendExtendedCommand(1, 199, i, line)

                    CommandSet.LastResult = DeviceIO.SendExtendedCommand(3, address, 254, 60)

                    DeviceIO.AppendDebugLog("j= " & CStr(i) & " linea= " & CStr(line) & " data= " & CStr(CommandSet.LastResult))

                Next

                ' A blank log line separates one row's dump from the next.
                DeviceIO.AppendDebugLog("")

            End If

        Next
    End Sub

    Private Sub Button_t1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_t1.Click
        ' Address 1 and slot 0 are fixed here and do not come from the text boxes.
        CommandSet.SelectedAddress = 1
        CommandSet.CurrentSlot = 0
        Dim ff_hextools As Byte = 22

        ' The locations (2, 22) and (3, 22) are read both before and after the writes, so their
        ' old and new values appear next to each other in the log.
        CommandSet.DeviceSetDtr1Dtr0(2, ff_hextools)
        CommandSet.DeviceReadMemoryLocation(CommandSet.SelectedAddress)
        CommandSet.DeviceSetDtr1Dtr0(3, ff_hextools)
        CommandSet.DeviceReadMemoryLocation(CommandSet.SelectedAddress)

        DeviceIO.AppendDebugLog("")

        CommandSet.DeviceInitialise(CommandSet.CurrentSlot)
        CommandSet.DeviceEnableWriteMemory(CommandSet.SelectedAddress)
        CommandSet.DeviceQueryContentDtr0(CommandSet.SelectedAddress)
        CommandSet.DeviceQueryContentDtr1(CommandSet.SelectedAddress)

        ' DTR contents are queried after each selection and each write, so the log shows the state
        ' at every step.
        CommandSet.DeviceSetDtr1Dtr0(3, 2)
        CommandSet.DeviceQueryContentDtr0(CommandSet.SelectedAddress)
        CommandSet.DeviceQueryContentDtr1(CommandSet.SelectedAddress)
        CommandSet.DeviceWriteMemoryLocation(85)
        CommandSet.DeviceQueryContentDtr0(CommandSet.SelectedAddress)
        CommandSet.DeviceQueryContentDtr1(CommandSet.SelectedAddress)
        CommandSet.DeviceSetDtr1Dtr0(3, ff_hextools)
        CommandSet.DeviceQueryContentDtr0(CommandSet.SelectedAddress)
        CommandSet.DeviceQueryContentDtr1(CommandSet.SelectedAddress)
        CommandSet.DeviceWriteMemoryLocation(253)
        CommandSet.DeviceQueryContentDtr0(CommandSet.SelectedAddress)
        CommandSet.DeviceQueryContentDtr1(CommandSet.SelectedAddress)

        DeviceIO.AppendDebugLog("")

        CommandSet.DeviceSetDtr1Dtr0(3, ff_hextools)
        CommandSet.DeviceReadMemoryLocation(CommandSet.SelectedAddress)
        CommandSet.DeviceSetDtr1Dtr0(2, ff_hextools)
        CommandSet.DeviceReadMemoryLocation(CommandSet.SelectedAddress)

    End Sub

    Private Sub Button_t2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_t2.Click
        RichTextBoxDebug2.Text = ""


        Try
            ' Unlike Button3 and Button2, there is no address < 128 guard here. The overflow from
            ' a large input is caught below.
            Dim address As Byte = Val(TextBox1.Text) * 2 + 1
            Dim command As Byte = Val(TextBox2.Text)
            Dim data As Byte = Val(TextBox3.Text)
            Dim secondCommand As Byte = Val(TextBox4.Text)

            MainFormHelper.SendChannelLevel(address)

            Dim i As Byte = 0

            ' Reads locations (3, 0) through (3, 127). The Byte counter stops once it reaches 128.
            Do
                CommandSet.DeviceSetDtr1Dtr0(3, i)
                CommandSet.DeviceReadMemoryLocation(address)

                i = i + 1
            Loop While i <= 127

            MainFormHelper.ResetOutputs()
        Catch EX As Exception
            ' ResetOutputs also runs when a failure happens partway through the loop.
            MainFormHelper.ResetOutputs()
        End Try

    End Sub

    Private Sub Button_t3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_t3.Click
        CommandSet.QueryActualLevel(1)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click

        Try
            Dim address As Byte = Val(TextBox1.Text) * 2 + 1
            Dim command As Byte = Val(TextBox2.Text)
            Dim data As Byte = Val(TextBox3.Text)
            Dim secondCommand As Byte = Val(TextBox4.Text)

            ' Only inputs 0 to 63 pass, giving odd addresses 1 to 127. Input 64 gives 129 and is
            ' skipped.
            If address < 128 Then
                MainFormHelper.SendChannelLevel(address)

                CommandSet.DeviceSetDtr1Dtr0(command, data)

                CommandSet.DeviceReadMemoryLocation(address)

                ' Shows the reply from DeviceReadMemoryLocation, taken from CommandSet.LastResult.
                TextBox5.Text = CommandSet.LastResult
                MainFormHelper.ResetOutputs()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the TextBox4 value to the location that TextBox2 and TextBox3 select. If parsing or
    ''' conversion fails, the catch leaves TextBox5 unchanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Try
            Dim address As Byte = Val(TextBox1.Text) * 2 + 1
            Dim command As Byte = Val(TextBox2.Text)
            Dim data As Byte = Val(TextBox3.Text)
            Dim secondCommand As Byte = Val(TextBox4.Text)

            If address < 128 Then
                MainFormHelper.SendChannelLevel(address)

                CommandSet.DeviceSetDtr1Dtr0(command, data)

                CommandSet.DeviceWriteMemoryLocation(secondCommand)
                TextBox5.Text = CommandSet.LastResult
                MainFormHelper.ResetOutputs()
            End If


        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
