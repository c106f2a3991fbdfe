Imports System.Text

Namespace App.Formatting
Module ValueFormatter
    ' set value Function for unsigned
    ' it return Integer values as string to support more digits
    Public Function ToBase256String(ByVal bytes() As Integer, ByVal byteIndex As Integer, ByVal byteIndexend As Integer) As String

        ' Check for values out of range for datatype
        If byteIndexend < byteIndex Then Return ("")
        If byteIndexend - byteIndex > 7 Then Return ""

        Dim p As UInt64 = 0

        For i As Integer = byteIndex To byteIndexend
            ' If byte smaller then 0 set error
            If (bytes(i) < 0) Then ToBase256String = "" : Exit Function
            'eval next Int-Value and push existing new digit to left
            p = (p * 256) + bytes(i)
        Next

        Return p

    End Function

    ' read a zero terminated ASCII text from the bytes
    Public Function DecodeAsciiField(ByVal bytes() As Integer, ByVal byteIndex As Integer, ByVal byteIndexend As Integer) As String
        Dim bc As Integer

        ' If the starting point is smaller then the end point set error
        If byteIndexend < byteIndex Then DecodeAsciiField = "" : Exit Function
        ' check if range is not too big
        If byteIndexend - byteIndex > 63 Then DecodeAsciiField = "" : Exit Function

        Dim int64Array(64) As Byte
        For bc = 0 To 63
            int64Array(bc) = 0
        Next
        For bc = byteIndex To byteIndexend
            'If byte smaller then 0 or greater then xFF set error
            If bytes(bc) < 0 Or bytes(bc) > 255 Then Return ""
            int64Array(bc - byteIndex) = CByte(bytes(bc))

        Next
        Dim datalns As String = System.Text.Encoding.ASCII.GetString(int64Array)
        Dim terminatorIndex As Integer = datalns.IndexOf(ChrW(0))

        If terminatorIndex >= 0 Then
            datalns = datalns.Substring(0, terminatorIndex).Trim()
        Else
            datalns = datalns.Trim()
        End If

        Return datalns

    End Function

    ' keep the value of the box within its range
    Sub ClampTextToRange(ByVal inbox As TextBox, ByVal pStart As Int64, ByVal pEnd As UInt64)
        Try
            If Val(inbox.Text) > pEnd Then inbox.Text = CStr(pEnd) : Exit Sub
            If Val(inbox.Text) < pStart Then inbox.Text = CStr(pStart) : Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    ' update value and label for DT0
    Sub ClampAndFormatText(ByVal inbox As TextBox, ByVal pStart As Int64, ByVal pEnd As UInt64, ByVal inlabel As Label, ByVal cf As Double, ByVal rounds As Byte, ByVal unit As String)
        Try
            If Val(inbox.Text) > pEnd Then inbox.Text = CStr(pEnd) : GoTo LBLMOD
            If Val(inbox.Text) < pStart Then inbox.Text = CStr(pStart) : GoTo LBLMOD
LBLMOD:
            inlabel.Text = CStr(Math.Round(Val(inbox.Text) * cf, rounds)) + unit
        Catch ex As Exception
        End Try
    End Sub

End Module
End Namespace
