' Stands in for the DALI bus behind the adapter: routes 16-bit frames to the control gear and 24-bit
' frames to the control devices, runs the commissioning commands and merges the answers.
Public Class Bus
    Public ReadOnly Gears As New List(Of Gear)
    Public ReadOnly Devices As New List(Of InputDevice)
    Private ReadOnly Rng As Random
    Private EnabledType As Integer = -1, EnabledFor As Integer = -1
    Private Const All As Integer = 1000, Unaddressed As Integer = 1001

    Public Sub New(seed As Integer)
        Rng = New Random(seed)
    End Sub

    ' No answer: -1; several different answers: -2 (the adapter reports a framing error).
    Private Shared Function Merge(answers As List(Of Integer)) As Integer
        Dim r = -1
        For Each v In answers
            If v < 0 Then Continue For
            If r = -1 Then
                r = v
            ElseIf r <> v Then
                Return -2
            End If
        Next
        Return r
    End Function

    Public Function Forward16(a As Integer, b As Integer) As Integer
        Dim answers As New List(Of Integer)
        Dim t = -1
        If (a And 1) = 1 AndAlso a >= &HA0 AndAlso a < &HFC Then
            Select Case a
                Case &HA3 : Gears.ForEach(Sub(g) g.Dtr0 = b)
                Case &HC3 : Gears.ForEach(Sub(g) g.Dtr1 = b)
                Case &HC5 : Gears.ForEach(Sub(g) g.Dtr2 = b)
                Case &HC1
                    EnabledType = b : EnabledFor = -1
                    Return -1
                Case &HC7, &HC9
                    For Each g In Gears : answers.Add(g.WriteMemory(b)) : Next
                    If a = &HC9 Then answers.Clear()
                Case Else
                    Dim op = Array.IndexOf({&HA1, &HA5, &HA7, &HA9, &HAB, &HB1, &HB3, &HB5, &HB7, &HB9}, a)
                    ' INITIALISE and RANDOMISE act on a single frame here and in the 24-bit
                    ' branch, whereas the standard acts on them only when the same frame arrives
                    ' twice within 100 ms.
                    If op >= 0 Then answers.Add(Special(Gears, op, Data16(op, b)))
            End Select
        Else
            If (a And 1) = 1 AndAlso b >= 224 AndAlso EnabledType >= 0 AndAlso (EnabledFor < 0 OrElse EnabledFor = a) Then
                t = EnabledType : EnabledFor = a
            End If
            If (a And 1) = 1 AndAlso b = 129 Then Gears.ForEach(Sub(g) g.WriteEnabled = False)
            For Each g In Gears
                If g.Addressed(a) Then answers.Add(g.Command(a, b, t))
            Next
        End If
        If t < 0 Then EnabledType = -1 : EnabledFor = -1
        Return Merge(answers)
    End Function

    Public Function Forward24(a As Integer, b As Integer, c As Integer) As Integer
        Dim answers As New List(Of Integer)
        Select Case a
            Case &HC1
                Select Case b
                    Case 0 To 9 : answers.Add(Special(Devices, b, Data24(b, c)))
                    Case &H20, &H21
                        For Each d In Devices : answers.Add(d.WriteMemory(c)) : Next
                        If b = &H21 Then answers.Clear()
                    Case &H30 : Devices.ForEach(Sub(d) d.Dtr0 = c)
                    Case &H31 : Devices.ForEach(Sub(d) d.Dtr1 = c)
                    Case &H32 : Devices.ForEach(Sub(d) d.Dtr2 = c)
                End Select
            Case &HC7 : For Each d In Devices : d.Dtr1 = b : d.Dtr0 = c : Next
            Case &HC9 : For Each d In Devices : d.Dtr2 = b : d.Dtr1 = c : Next
            Case Else
                If (a And 1) = 0 Then Return -1
                If b = &HFE AndAlso c = 21 Then Devices.ForEach(Sub(d) d.WriteEnabled = False)
                For Each d In Devices
                    If d.Addressed(a) Then answers.Add(d.Command(b, c))
                Next
        End Select
        Return Merge(answers)
    End Function

    ' Data bytes of INITIALISE, PROGRAM and VERIFY SHORT ADDRESS as short address, All, Unaddressed or 255 (delete).
    Private Shared Function Data16(op As Integer, v As Integer) As Integer
        If op <> 1 AndAlso op < 8 Then Return v
        If op = 1 AndAlso v = 0 Then Return All
        If v = 255 Then Return If(op = 1, Unaddressed, If(op = 8, 255, -1))
        Return If((v And &H81) = 1, v >> 1, -1)
    End Function

    Private Shared Function Data24(op As Integer, v As Integer) As Integer
        If op <> 1 AndAlso op < 8 Then Return v
        If op = 1 AndAlso v = 255 Then Return All
        If op = 1 AndAlso v = 127 Then Return Unaddressed
        If op = 8 AndAlso v = 255 Then Return 255
        Return If(v < 64, v, -1)
    End Function

    ' op: 0 TERMINATE, 1 INITIALISE, 2 RANDOMISE, 3 COMPARE, 4 WITHDRAW, 5-7 SEARCHADDRH/M/L,
    ' 8 PROGRAM SHORT ADDRESS, 9 VERIFY SHORT ADDRESS. COMPARE answers YES (255) once for any number of devices.
    Private Function Special(Of T As Unit)(units As List(Of T), op As Integer, v As Integer) As Integer
        If v = -1 Then Return -1
        Dim yes = -1
        For Each u In units
            Select Case op
                Case 0 : u.InitState = 0
                ' Initialisation stays enabled until TERMINATE in this stub, whereas the standard
                ' ends it by itself 15 minutes after INITIALISE.
                Case 1 : If v = All OrElse (v = Unaddressed AndAlso u.ShortAddr < 0) OrElse v = u.ShortAddr Then u.InitState = 1
                Case 2 : If u.InitState <> 0 Then u.RandomAddr = NewRandom()
                Case 3 : If u.InitState = 1 AndAlso u.RandomAddr <= u.SearchAddr Then yes = 255
                Case 4 : If u.InitState <> 0 AndAlso u.RandomAddr = u.SearchAddr Then u.InitState = 2
                Case 5 : u.SearchAddr = (u.SearchAddr And &HFFFF) Or (v << 16)
                Case 6 : u.SearchAddr = (u.SearchAddr And &HFF00FF) Or (v << 8)
                Case 7 : u.SearchAddr = (u.SearchAddr And &HFFFF00) Or v
                Case 8 : If u.InitState <> 0 AndAlso u.RandomAddr = u.SearchAddr Then u.ShortAddr = If(v = 255, -1, v)
                Case 9 : If u.InitState <> 0 AndAlso u.ShortAddr = v Then yes = 255
            End Select
        Next
        Return yes
    End Function

    ' Random addresses are distinct on the whole bus and their low byte is never 0x00 or 0xFF:
    ' the program's search loops cannot reach a low byte of 0x00 (lenient, see Program.vb).
    Private Function NewRandom() As Integer
        Do
            Dim r = (Rng.Next(0, 65536) << 8) Or Rng.Next(1, 255)
            If Not Gears.Exists(Function(u) u.RandomAddr = r) AndAlso Not Devices.Exists(Function(u) u.RandomAddr = r) Then Return r
        Loop
    End Function
End Class
