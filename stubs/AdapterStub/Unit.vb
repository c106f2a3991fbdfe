' Stands in for what every DALI unit on the bus shares: addresses, commissioning state, DTRs and memory banks.
Public Class Bank
    Public Data As Byte()
    Public WriteFrom As Integer   ' first writable offset, 0 = read-only (the lock byte at 2 is always writable)

    Public Sub New(last As Integer, Optional writeFrom As Integer = 0)
        ReDim Data(last)
        Data(0) = last
        If last >= 2 Then Data(2) = &HFF
        Me.WriteFrom = writeFrom
    End Sub

    ' Big-endian number of count bytes at offset.
    Public Function Put(offset As Integer, value As Long, Optional count As Integer = 1) As Bank
        For i = count - 1 To 0 Step -1
            Data(offset + i) = CByte(value And 255)
            value >>= 8
        Next
        Return Me
    End Function

    ' ASCII text, zero-padded to len bytes.
    Public Function Text(offset As Integer, s As String, len As Integer) As Bank
        For i = 0 To len - 1
            Data(offset + i) = If(i < s.Length, CByte(AscW(s(i))), 0)
        Next
        Return Me
    End Function
End Class

Public MustInherit Class Unit
    Public Name As String
    Public ShortAddr As Integer = -1
    Public RandomAddr As Integer = &HFFFFFF
    Public SearchAddr As Integer = &HFFFFFF
    Public InitState As Integer          ' 0 disabled, 1 enabled, 2 withdrawn
    Public Dtr0, Dtr1, Dtr2 As Integer
    Public WriteEnabled As Boolean
    Public ReadOnly Banks As New Dictionary(Of Integer, Bank)

    ' READ MEMORY LOCATION: bank DTR1, offset DTR0; DTR0 advances when the bank exists.
    Public Function ReadMemory() As Integer
        Dim bk As Bank = Nothing
        If Not Banks.TryGetValue(Dtr1, bk) Then Return -1
        Dim r = If(Dtr0 < bk.Data.Length, CInt(bk.Data(Dtr0)), -1)
        If Dtr0 < 255 Then Dtr0 += 1
        Return r
    End Function

    ' WRITE MEMORY LOCATION: only while write-enabled; answers the value when stored.
    Public Function WriteMemory(v As Integer) As Integer
        Dim bk As Bank = Nothing
        If Not WriteEnabled OrElse Not Banks.TryGetValue(Dtr1, bk) Then Return -1
        Dim r = -1
        If Dtr0 < bk.Data.Length AndAlso ((Dtr0 = 2 AndAlso Dtr1 <> 0) OrElse (bk.WriteFrom > 0 AndAlso Dtr0 >= bk.WriteFrom)) Then
            bk.Data(Dtr0) = CByte(v)
            r = v
        End If
        If Dtr0 < 255 Then Dtr0 += 1
        Return r
    End Function

    Protected Shared Function Clamp(v As Integer, lo As Integer, hi As Integer) As Integer
        Return Math.Max(lo, Math.Min(hi, v))
    End Function
End Class
