' Adds handlers for one group of level controls on the device configuration form. Three checkboxes
' each enable or disable one level track bar together with its label, and each of the four track
' bars rewrites its label while the user drags it. Level 1 has no enabling checkbox here.
Imports System
Imports Newtonsoft.Json.Linq

Imports System.Windows.Forms
Imports App.Panels

Namespace LightingControl
Partial Public Class DeviceConfigForm
    Inherits Form

    ''' <summary>
    ''' Each checkbox governs one pair, with Enabled following Checked: DimDownSwitchOff governs
    ''' level 2, DimUpSwitchOff level 3 and DimDownSwitchOn level 4.
    ''' </summary>
    Private Sub OnDimDownOffCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles T208_CheckBox_DimDownSwitchOff.CheckedChanged

        If T208_CheckBox_DimDownSwitchOff.Checked Then
            T208_TrackBar_Level_2.Enabled = True
            T208_Label_Level_2.Enabled = True
        Else
            T208_TrackBar_Level_2.Enabled = False
            T208_Label_Level_2.Enabled = False
        End If
    End Sub
    Private Sub OnDimUpOffCheckedChanged(sender As Object, e As EventArgs) Handles T208_CheckBox_DimUpSwitchOff.CheckedChanged

        If T208_CheckBox_DimUpSwitchOff.Checked Then
            T208_TrackBar_Level_3.Enabled = True
            T208_Label_Level_3.Enabled = True
        Else
            T208_TrackBar_Level_3.Enabled = False
            T208_Label_Level_3.Enabled = False
        End If
    End Sub
    Private Sub OnDimDownOnCheckedChanged(sender As Object, e As EventArgs) Handles T208_CheckBox_DimDownSwitchOn.CheckedChanged
        If T208_CheckBox_DimDownSwitchOn.Checked Then
            T208_TrackBar_Level_4.Enabled = True
            T208_Label_Level_4.Enabled = True
        Else
            T208_TrackBar_Level_4.Enabled = False
            T208_Label_Level_4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Scroll fires on user movement, not when Value is set in code, so labels need a separate
    ''' update after values are loaded. CByte throws above 255, so the track bar maximum must stay
    ''' within a byte.
    ''' </summary>
    Private Sub ShowLevel1Value(sender As Object, e As EventArgs) Handles T208_TrackBar_Level_1.Scroll
        T208_Label_Level_1.Text = MainFormHelper.FormatValue(0, CByte(T208_TrackBar_Level_1.Value))
    End Sub

    Private Sub ShowLevel2Value(sender As Object, e As EventArgs) Handles T208_TrackBar_Level_2.Scroll

        T208_Label_Level_2.Text = MainFormHelper.FormatValue(0, CByte(T208_TrackBar_Level_2.Value))
    End Sub

    Private Sub ShowLevel3Value(sender As Object, e As EventArgs) Handles T208_TrackBar_Level_3.Scroll
        T208_Label_Level_3.Text = MainFormHelper.FormatValue(0, CByte(T208_TrackBar_Level_3.Value))
    End Sub

    Private Sub ShowLevel4Value(sender As Object, e As EventArgs) Handles T208_TrackBar_Level_4.Scroll
        T208_Label_Level_4.Text = MainFormHelper.FormatValue(0, CByte(T208_TrackBar_Level_4.Value))
    End Sub

End Class
End Namespace
