Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ctrl_ComboBox_T102MinLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Ctrl_ComboBox_T102FadeTime As System.Windows.Forms.ComboBox
    Friend WithEvents Ctrl_ComboBox_T102PowerOnlevel As System.Windows.Forms.ComboBox
    Friend WithEvents Ctrl_Label_Parameter_SystemFailureLevel As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Parameter_FadeRate As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Parameter_FadeTime As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Parameter_MinLevel As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Parameter_PowerOnLevel As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Parameter_MaxLevel As System.Windows.Forms.Label
    Friend WithEvents Ctrl_ComboBox_T102MaxLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Ctrl_TabPage_Device As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Ctrl_ComboBox_T102Addr As System.Windows.Forms.ComboBox
    Friend WithEvents Ctrl_Button_T102StepDownAndOff As System.Windows.Forms.Button
    Friend WithEvents Ctrl_Button_T102StepDown As System.Windows.Forms.Button
    Friend WithEvents Ctrl_Button_T102Down As System.Windows.Forms.Button
    Friend WithEvents Ctrl_Button_T102OnAndStepUp As System.Windows.Forms.Button
    Friend WithEvents Ctrl_Button_T102StepUp As System.Windows.Forms.Button
    Friend WithEvents Ctrl_Button_T102Up As System.Windows.Forms.Button
    Friend WithEvents Ctrl_ComboBox_T102Scene As System.Windows.Forms.ComboBox
    Friend WithEvents Ctrl_Button_T102Recall As System.Windows.Forms.Button
    Friend WithEvents Ctrl_Button_T102Save As System.Windows.Forms.Button
    Friend WithEvents TabControlT102A As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT102A_General As System.Windows.Forms.TabPage
    Friend WithEvents A102A_T8_GroupBox_Level As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents T209_Label_Level As System.Windows.Forms.Label
    Friend WithEvents A102A_T8_GroupBox_Level_Level As System.Windows.Forms.Label
    Friend WithEvents T209_TrackBar_Level As System.Windows.Forms.TrackBar
    Friend WithEvents T209_Button_Send As System.Windows.Forms.Button
    Friend WithEvents T209_Button_Off As System.Windows.Forms.Button
    Friend WithEvents T209_Button_Min As System.Windows.Forms.Button
    Friend WithEvents T209_Button_Max As System.Windows.Forms.Button
    Friend WithEvents A102A_T8_GroupBox_Scenes As System.Windows.Forms.GroupBox
    Friend WithEvents T209_Button_Scene15 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene23 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene14 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene22 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene13 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene21 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene12 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene20 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene11 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene7 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene10 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene6 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene9 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene5 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene8 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene4 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene7 As System.Windows.Forms.Button
End Class
End Namespace
