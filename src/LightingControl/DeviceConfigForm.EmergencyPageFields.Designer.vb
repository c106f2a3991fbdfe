Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControlT102A_EM As System.Windows.Forms.TabPage
    Friend WithEvents A102A_GroupBox_Diagnostic_TestSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents T202_CheckBox_RepeatIdentification As System.Windows.Forms.CheckBox
    Friend WithEvents T202_Button_Identify As System.Windows.Forms.Button
    Friend WithEvents A102A_Label_Em_RetainedTime As System.Windows.Forms.Label
    Friend WithEvents A102A_GroupBox_Diagnostic_AdditionalOperatingMode As System.Windows.Forms.GroupBox
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents A102A_GroupBox_Diagnostic_IntensityInEmMode As System.Windows.Forms.GroupBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents A102A_GroupBox_Diagnostic_FunctionTest As System.Windows.Forms.GroupBox
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Em_Function_IntervalTime As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Em_Function_NextStartTime As System.Windows.Forms.Label
    Friend WithEvents T202_Button_FunctionStop As System.Windows.Forms.Button
    Friend WithEvents T202_Button_FunctionStart As System.Windows.Forms.Button
    Friend WithEvents T202_Button_FunctionConfigure As System.Windows.Forms.Button
    Friend WithEvents A102A_GroupBox_Diagnostic_DurationTest As System.Windows.Forms.GroupBox
    Friend WithEvents T202_Label_DurationNextTestHours As System.Windows.Forms.Label
    Friend WithEvents T202_Button_DurationStop As System.Windows.Forms.Button
    Friend WithEvents T202_Button_DurationStart As System.Windows.Forms.Button
    Friend WithEvents T202_Button_DurationConfigure As System.Windows.Forms.Button
    Friend WithEvents A102A_Label_Em_Duration_IntervalTime As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Em_Duration_NextStartTime As System.Windows.Forms.Label
    Friend WithEvents Label202 As System.Windows.Forms.Label
    Friend WithEvents T202_Label_FunctionNextTestHours As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Em_Duration_MaxTestDelay As System.Windows.Forms.Label
    Friend WithEvents T202_Button_TerminateInhibitRestMode As System.Windows.Forms.Button
    Friend WithEvents T202_Button_GotoRestMode As System.Windows.Forms.Button
    Friend WithEvents T202_Button_GotoInhibitMode As System.Windows.Forms.Button
    Friend WithEvents Label227 As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Em_EmMode_Upper As System.Windows.Forms.Label
    Friend WithEvents Label224 As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Em_EmMode_Lower As System.Windows.Forms.Label
    Friend WithEvents Label223 As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Em_EmMode_Intensity As System.Windows.Forms.Label
    Friend WithEvents Panel147 As System.Windows.Forms.Panel
    Friend WithEvents T202_Label_ProlongTime As System.Windows.Forms.Label
    Friend WithEvents T202_TextBox_ProlongTime As System.Windows.Forms.TextBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents T202_Label_TestDelayTime As System.Windows.Forms.Label
    Friend WithEvents T202_TextBox_TestDelayTime As System.Windows.Forms.TextBox
    Friend WithEvents T202_TextBox_FunctionInterval As System.Windows.Forms.TextBox
    Friend WithEvents T202_TextBox_EmergencyMaxLevel As System.Windows.Forms.TextBox
    Friend WithEvents T202_TextBox_EmergencyMinLevel As System.Windows.Forms.TextBox
    Friend WithEvents T202_TextBox_EmergencyLevel As System.Windows.Forms.TextBox
    Friend WithEvents T202_TextBox_DurationInterval As System.Windows.Forms.TextBox
    Friend WithEvents A102A_Label_Em_Duration_IntervalTimeWeeks As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Em_Function_IntervalTimeDays As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Em_Duration_NextStartTimeHours As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Em_Function_NextStartTimeHours As System.Windows.Forms.Label
    Friend WithEvents T102_Panel_Log_Linear As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
End Namespace
