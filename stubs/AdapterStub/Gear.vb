' Stands in for one IEC 62386-102 control gear with its device-type parts: LED (DT6), relay (DT7),
' colour temperature (DT8), emergency (DT1), and the 2xx memory-bank parts (DT49-52).
Public Class Gear
    Inherits Unit
    Public Const Mask As Integer = &HFFFF

    Public Types As Integer()
    Public Level, MaxLevel, MinLevel, PhysMin, PowerOn, SysFail, FadeTime, FadeRate, Groups As Integer
    Public Scenes(15) As Integer
    Private NextType As Integer
    Private PowerCycleSeen As Boolean = True, ResetFlag As Boolean
    ' DT6
    Public Curve As Integer
    ' DT7: up switch-on, up switch-off, down switch-on, down switch-off
    Public Thr As Integer()
    Private LastThr As Integer
    ' DT8, in mirek: limits are coolest, warmest, physical coolest, physical warmest
    Public Tc, TempTc, ReportTc, PowerOnTc, SysFailTc As Integer
    Public TcLimits As Integer() = {153, 370, 153, 370}
    Public SceneTc(15) As Integer
    ' DT1: answers by query opcode (250 mode, 252 failure, 253 status ...) and test timing by selector 0..7
    Public Em(255) As Integer
    Public Timing As Integer() = {1, 52, 7, 128, 7, 52, 7, 4}
    Private TestStart, IdentStart As Date

    Public Sub New(name As String, types As Integer(), physMin As Integer)
        Me.Name = name
        Me.Types = types
        Me.PhysMin = physMin
        Tc = 250
        Em(241) = 254 : Em(244) = 12 : Em(245) = 210 : Em(249) = 90 : Em(250) = 2 : Em(253) = 8
        Reset()
        ResetFlag = False
    End Sub

    Public Function Has(t As Integer) As Boolean
        Return Array.IndexOf(Types, t) >= 0
    End Function

    Public Sub Reset()
        Level = 254 : MaxLevel = 254 : MinLevel = PhysMin : PowerOn = 254 : SysFail = 254
        FadeTime = 0 : FadeRate = 7 : Groups = 0
        For i = 0 To 15
            Scenes(i) = 255
            SceneTc(i) = Mask
        Next
        RandomAddr = &HFFFFFF : SearchAddr = &HFFFFFF
        Curve = 0 : Thr = {1, 255, 255, 0}
        TempTc = Mask : PowerOnTc = Mask : SysFailTc = Mask
        TcLimits(0) = TcLimits(2) : TcLimits(1) = TcLimits(3)
        ResetFlag = True
    End Sub

    Public Function Addressed(a As Integer) As Boolean
        If a >= &HFE Then Return True
        If a >= &HFC Then Return ShortAddr < 0
        If a < &H80 Then Return ShortAddr = a >> 1
        If a < &HA0 Then Return ((Groups >> ((a >> 1) And 15)) And 1) = 1
        Return False
    End Function

    ' A forward frame addressed to this gear; t is the device type enabled for it, or -1.
    Public Function Command(a As Integer, b As Integer, t As Integer) As Integer
        If (a And 1) = 0 Then
            SetLevel(b)
            Return -1
        End If
        If b >= 42 AndAlso b < 128 Then ResetFlag = False
        ' Commands 32 to 129 take effect on a single frame in this stub, whereas IEC 62386-102
        ' acts on these configuration commands only when the same frame arrives twice within 100
        ' ms.
        Select Case b
            Case 0 : SetLevel(0)
            ' UP and DOWN move one step here, like STEP UP and STEP DOWN, whereas a real gear
            ' fades for 200 ms at its fade rate.
            Case 1, 3 : If Level > 0 Then SetLevel(Math.Min(Level + 1, MaxLevel))
            Case 2, 4 : If Level > MinLevel Then SetLevel(Level - 1)
            Case 5 : SetLevel(MaxLevel)
            Case 6 : SetLevel(MinLevel)
            Case 7 : If Level > 0 Then SetLevel(If(Level <= MinLevel, 0, Level - 1))
            Case 8 : SetLevel(If(Level = 0, MinLevel, Math.Min(Level + 1, MaxLevel)))
            Case 16 To 31
                If Scenes(b - 16) <> 255 Then SetLevel(Scenes(b - 16))
                If SceneTc(b - 16) <> Mask Then Tc = SceneTc(b - 16)
            Case 32 : Reset()
            Case 33 : Dtr0 = Level
            Case 42 : MaxLevel = Clamp(Dtr0, MinLevel, 254) : Level = Math.Min(Level, MaxLevel)
            Case 43 : MinLevel = Clamp(Dtr0, PhysMin, MaxLevel) : If Level > 0 Then Level = Math.Max(Level, MinLevel)
            Case 44 : SysFail = Dtr0 : SysFailTc = TakeTemp(SysFailTc)
            Case 45 : PowerOn = Dtr0 : PowerOnTc = TakeTemp(PowerOnTc)
            Case 46 : FadeTime = Math.Min(Dtr0, 15)
            Case 47 : FadeRate = Clamp(Dtr0, 1, 15)
            Case 64 To 79 : Scenes(b - 64) = Dtr0 : SceneTc(b - 64) = TakeTemp(SceneTc(b - 64))
            Case 80 To 95 : Scenes(b - 80) = 255
            Case 96 To 111 : Groups = Groups Or (1 << (b - 96))
            Case 112 To 127 : Groups = Groups And Not (1 << (b - 112))
            Case 128
                If Dtr0 = 255 Then
                    ShortAddr = -1
                ElseIf (Dtr0 And &H81) = 1 Then
                    ShortAddr = Dtr0 >> 1
                End If
            Case 129 : WriteEnabled = True
            ' Only the lamp-on, reset, missing-short-address and power-cycle bits are ever set
            ' here, whereas a real gear also reports gear failure, lamp failure, limit error and
            ' fade running.
            Case 144 : Return If(Level > 0, 4, 0) Or If(ResetFlag, 32, 0) Or If(ShortAddr < 0, 64, 0) Or If(PowerCycleSeen, 128, 0)
            Case 145 : Return 255
            Case 150 : If ShortAddr < 0 Then Return 255
            Case 151 : Return 8
            Case 152 : Return Dtr0
            Case 153
                NextType = 0
                Return If(Types.Length = 1, Types(0), 255)
            Case 154 : Return PhysMin
            Case 156 : Return Dtr1
            Case 157 : Return Dtr2
            Case 160 : ReportTc = Tc : Return Level
            Case 161 : Return MaxLevel
            Case 162 : Return MinLevel
            Case 163 : ReportTc = PowerOnTc : Return PowerOn
            Case 164 : ReportTc = SysFailTc : Return SysFail
            Case 165 : Return (FadeTime << 4) Or FadeRate
            Case 167
                If NextType >= Types.Length Then Return 254
                NextType += 1
                Return Types(NextType - 1)
            Case 176 To 191 : ReportTc = SceneTc(b - 176) : Return Scenes(b - 176)
            Case 192 : Return Groups And 255
            Case 193 : Return (Groups >> 8) And 255
            Case 194 : Return (RandomAddr >> 16) And 255
            Case 195 : Return (RandomAddr >> 8) And 255
            Case 196 : Return RandomAddr And 255
            Case 197 : Return ReadMemory()
            Case 224 To 254 : If t >= 0 AndAlso Has(t) Then Return Extended(t, b)
            Case 255 : If t >= 0 AndAlso Has(t) Then Return If(t = 1, 1, 2)
        End Select
        Return -1
    End Function

    ''' <summary>
    ''' The level changes at once in this stub, whereas a real gear fades to direct and scene levels
    ''' over its fade time.
    ''' </summary>
    Private Sub SetLevel(v As Integer)
        If v = 255 Then Return
        PowerCycleSeen = False : ResetFlag = False
        If Has(7) Then
            If v > Level Then
                If Thr(1) <> 255 AndAlso v >= Thr(1) Then
                    LastThr = 1
                ElseIf Thr(0) <> 255 AndAlso v >= Thr(0) Then
                    LastThr = 0
                End If
            ElseIf v < Level Then
                If Thr(3) <> 255 AndAlso v <= Thr(3) Then
                    LastThr = 3
                ElseIf Thr(2) <> 255 AndAlso v <= Thr(2) Then
                    LastThr = 2
                End If
            End If
        End If
        Level = If(v = 0, 0, Clamp(v, MinLevel, MaxLevel))
    End Sub

    ' DT8: SET POWER ON / SYSTEM FAILURE LEVEL and SET SCENE also store the temporary colour.
    Private Function TakeTemp(old As Integer) As Integer
        If TempTc = Mask Then Return old
        Dim v = TempTc
        TempTc = Mask
        Return v
    End Function

    Private Function Extended(t As Integer, b As Integer) As Integer
        Select Case t
            Case 6
                If b = 227 AndAlso Dtr0 <= 1 Then Curve = Dtr0
                If b = 238 Then Return Curve
            Case 7
                Select Case b
                    Case 225 To 228 : Thr(b - 225) = Dtr0
                    Case 240 : Return &H18
                    Case 241 : Return LastThr << 2
                    Case 242 To 245 : Return Thr(b - 242)
                    Case 247 : Return 0
                End Select
            Case 8
                Dim v = (Dtr1 << 8) Or Dtr0
                Select Case b
                    Case 231 : TempTc = If(v = Mask, Mask, Clamp(v, TcLimits(0), TcLimits(1)))
                    Case 226 : If TempTc <> Mask Then Tc = TempTc : TempTc = Mask
                    Case 242 : If Dtr2 <= 3 Then TcLimits(Dtr2) = v
                    Case 250
                        Dim sel = Array.IndexOf({2, 226, 128, 130, 129, 131}, Dtr0)
                        Dim r = If(sel < 0, Mask, {Tc, ReportTc, TcLimits(0), TcLimits(1), TcLimits(2), TcLimits(3)}(sel))
                        Dtr0 = r And 255
                        Return r >> 8
                End Select
            Case 1
                Return Emergency(b)
        End Select
        Return -1
    End Function

    Private Function Emergency(b As Integer) As Integer
        Dim now = Date.Now
        ' A function or duration test is reported finished 4 s after it starts in this stub,
        ' whereas real emergency gear runs a duration test until its battery is discharged.
        If (Em(250) And &H30) <> 0 AndAlso (now - TestStart).TotalSeconds > 4 Then
            If (Em(250) And &H10) <> 0 Then
                Em(253) = Em(253) Or 2
                Timing(0) = (Timing(4) * 96) >> 8 : Timing(1) = (Timing(4) * 96) And 255
            Else
                Em(253) = Em(253) Or 4
                Em(243) = Em(249)
                Timing(2) = (Timing(5) * 672) >> 8 : Timing(3) = (Timing(5) * 672) And 255
            End If
            Em(250) = (Em(250) And Not &H30) Or 2
        End If
        If (Em(253) And &H40) <> 0 AndAlso (now - IdentStart).TotalSeconds > 10 Then Em(253) = Em(253) And Not &H40
        Select Case b
            Case 224 : Em(250) = (Em(250) And Not 7) Or 1
            Case 225 : Em(253) = Em(253) Or 1
            Case 226 : Em(253) = Em(253) And Not 1 : Em(250) = (Em(250) And Not 7) Or 2
            Case 227 : Em(250) = (Em(250) And Not 3) Or &H10 : Em(253) = Em(253) And Not &H12 : TestStart = now
            Case 228 : Em(250) = (Em(250) And Not 3) Or &H20 : Em(253) = Em(253) And Not &H24 : TestStart = now
            Case 229 : Em(250) = (Em(250) And Not &H30) Or 2
            Case 232 : Em(244) = 0
            Case 236 To 239 : Timing(b - 232) = Dtr0
            Case 240 : Em(253) = Em(253) Or &H40 : IdentStart = now
            Case 242 : If Dtr0 <= 7 Then Return Timing(Dtr0)
            Case 241, 243, 244, 245, 249, 250, 252, 253 : Return Em(b)
        End Select
        Return -1
    End Function
End Class
