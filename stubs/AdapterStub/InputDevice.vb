' Stands in for one IEC 62386-103 control device (push-button, rotary, occupancy and light sensor) and its instances.
Public Class Instance
    Public Type, Resolution, Value As Integer     ' Value is left-aligned in whole bytes
    Public Sensitivity As Integer = 60
    Private ReadOnly Latch As New Queue(Of Integer)

    Public Sub New(type As Integer, resolution As Integer, value As Integer)
        Me.Type = type : Me.Resolution = resolution : Me.Value = value
    End Sub

    Public Function Command(op As Integer, dev As InputDevice) As Integer
        Select Case op
            Case &H26 : Sensitivity = dev.Dtr0           ' product command: SET SENSITIVITY
            Case &H2B : If Type = 3 Then Return Sensitivity
            Case &H80 : Return Type
            Case &H81 : Return Resolution
            Case &H8C
                Dim n = (Resolution + 7) \ 8
                Latch.Clear()
                For k = n - 2 To 0 Step -1
                    Latch.Enqueue((Value >> (8 * k)) And 255)
                Next
                Return (Value >> (8 * (n - 1))) And 255
            Case &H8D : If Latch.Count > 0 Then Return Latch.Dequeue()
        End Select
        Return -1
    End Function
End Class

Public Class InputDevice
    Inherits Unit
    Public ReadOnly Instances As New List(Of Instance)
    Public Groups As Integer
    Public AppCtrlEnabled As Boolean = True
    Public PowerCycleNotify, Quiescent As Boolean
    Private PowerCycleSeen As Boolean = True, ResetFlag As Boolean

    Public Sub New(name As String, ParamArray instances As Instance())
        Me.Name = name
        Me.Instances.AddRange(instances)
    End Sub

    Public Function Addressed(a As Integer) As Boolean
        If a = &HFF Then Return True
        If a = &HFD Then Return ShortAddr < 0
        If a < &H80 Then Return ShortAddr = a >> 1
        If a < &HC0 Then Return ((Groups >> ((a >> 1) And 31)) And 1) = 1
        Return False
    End Function

    ' A 24-bit frame addressed to this device: inst 0xFE = device command, 0..31 = instance command.
    Public Function Command(inst As Integer, op As Integer) As Integer
        If inst < Instances.Count Then Return Instances(inst).Command(op, Me)
        ' Only instance numbers below the instance count and the device byte 0xFE are handled
        ' here; every other instance byte gets no answer. That includes instance broadcast 0xFF
        ' and the instance-group and instance-type forms, which IEC 62386-103 also defines.
        If inst <> &HFE Then Return -1
        Dim mask = (Dtr2 << 8) Or Dtr1
        Select Case op
            Case 1 : PowerCycleSeen = False
            Case 16
                Groups = 0 : PowerCycleNotify = False : AppCtrlEnabled = True
                RandomAddr = &HFFFFFF : SearchAddr = &HFFFFFF : ResetFlag = True
                For Each i In Instances : i.Sensitivity = 60 : Next
            Case 20
                If Dtr0 = 255 Then
                    ShortAddr = -1
                ElseIf Dtr0 < 64 Then
                    ShortAddr = Dtr0
                End If
            Case 21 : WriteEnabled = True
            Case 22 : AppCtrlEnabled = True
            Case 23 : AppCtrlEnabled = False
            Case 25 : Groups = Groups Or mask
            Case 26 : Groups = Groups Or (mask << 16)
            Case 27 : Groups = Groups And Not mask
            Case 28 : Groups = Groups And Not (mask << 16)
            Case 29 : Quiescent = True
            Case 30 : Quiescent = False
            Case 31 : PowerCycleNotify = True
            Case 32 : PowerCycleNotify = False
            Case 48
                Return If(Quiescent, 2, 0) Or If(ShortAddr < 0, 4, 0) Or If(AppCtrlEnabled, 8, 0) Or
                       If(PowerCycleSeen, 32, 0) Or If(ResetFlag, 64, 0)
            Case 52 : Return 8
            Case 53 : Return Instances.Count
            Case 54 : Return Dtr0
            Case 55 : Return Dtr1
            Case 56 : Return Dtr2
            Case 57 : Return (RandomAddr >> 16) And 255
            Case 58 : Return (RandomAddr >> 8) And 255
            Case 59 : Return RandomAddr And 255
            Case 60 : Return ReadMemory()
            Case 65 To 68 : Return (Groups >> (8 * (op - 65))) And 255
            Case 69 : If PowerCycleNotify Then Return 255
        End Select
        If Array.IndexOf({22, 23, 25, 26, 27, 28, 31, 32}, op) >= 0 Then ResetFlag = False
        Return -1
    End Function
End Class
