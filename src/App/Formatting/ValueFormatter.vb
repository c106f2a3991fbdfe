Imports System.Text

Namespace App.Formatting
Module ValueFormatter
    ' set value Function for unsigned
    ' it return Integer values as string to support more digits
    Public Function ToBase256String(ByVal bytes() As Integer, ByVal startIndex As Integer, ByVal endIndex As Integer) As String

        ' Check for values out of range for datatype
        If endIndex < startIndex Then Return ("")
        If endIndex - startIndex > 7 Then Return ""

        Dim total As UInt64 = 0

        For i As Integer = startIndex To endIndex
            ' If byte smaller then 0 set error
            If (bytes(i) < 0) Then ToBase256String = "" : Exit Function
            'eval next Int-Value and push existing new digit to left
            total = (total * 256) + bytes(i)
        Next

        Return total

    End Function

    ' read a zero terminated ASCII text from the bytes
    Public Function DecodeAsciiField(ByVal bytes() As Integer, ByVal startIndex As Integer, ByVal endIndex As Integer) As String
        Dim index As Integer

        ' If the starting point is smaller then the end point set error
        If endIndex < startIndex Then DecodeAsciiField = "" : Exit Function
        ' check if range is not too big
        If endIndex - startIndex > 63 Then DecodeAsciiField = "" : Exit Function

        Dim asciiBytes(64) As Byte
        For index = 0 To 63
            asciiBytes(index) = 0
        Next
        For index = startIndex To endIndex
            'If byte smaller then 0 or greater then xFF set error
            If bytes(index) < 0 Or bytes(index) > 255 Then Return ""
            asciiBytes(index - startIndex) = CByte(bytes(index))

        Next
        Dim text As String = System.Text.Encoding.ASCII.GetString(asciiBytes)
        Dim terminatorIndex As Integer = text.IndexOf(ChrW(0))

        If terminatorIndex >= 0 Then
            text = text.Substring(0, terminatorIndex).Trim()
        Else
            text = text.Trim()
        End If

        Return text

    End Function

    ' keep the value of the box within its range
    Sub ClampTextToRange(ByVal box As TextBox, ByVal minimum As Int64, ByVal maximum As UInt64)
        Try
            If Val(box.Text) > maximum Then box.Text = CStr(maximum) : Exit Sub
            If Val(box.Text) < minimum Then box.Text = CStr(minimum) : Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    ' update value and label for DT0
    Sub ClampAndFormatText(ByVal box As TextBox, ByVal minimum As Int64, ByVal maximum As UInt64, ByVal valueLabel As Label, ByVal factor As Double, ByVal decimals As Byte, ByVal unit As String)
        Try
            If Val(box.Text) > maximum Then box.Text = CStr(maximum) : GoTo LBLMOD
            If Val(box.Text) < minimum Then box.Text = CStr(minimum) : GoTo LBLMOD
LBLMOD:
            valueLabel.Text = CStr(Math.Round(Val(box.Text) * factor, decimals)) + unit
        Catch ex As Exception
        End Try
    End Sub

End Module
End Namespace
