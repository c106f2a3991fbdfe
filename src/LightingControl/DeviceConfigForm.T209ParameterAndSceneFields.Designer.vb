Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents T209_ComboBox_Scene19 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene6 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene18 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene5 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene17 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene4 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene16 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene3 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene3 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene2 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene2 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene1 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene1 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_Button_Scene0 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_Scene0 As System.Windows.Forms.ComboBox
    Friend WithEvents A102A_T8_GroupBox_Parameter As System.Windows.Forms.GroupBox
    Friend WithEvents T209_ComboBox_FadeRate As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_SystemFailureLevel As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_MinLevel As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_FadeTime As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_PowerOnLevel As System.Windows.Forms.ComboBox
    Friend WithEvents A102A_T8_Label_Parameter_SystemFailureLevel As System.Windows.Forms.Label
    Friend WithEvents A102A_T8_Label_Parameter_FadeRate As System.Windows.Forms.Label
    Friend WithEvents A102A_T8_Label_Parameter_FadeTime As System.Windows.Forms.Label
    Friend WithEvents A102A_T8_Label_Parameter_MinLevel As System.Windows.Forms.Label
    Friend WithEvents A102A_T8_Label_Parameter_PowerOnLevel As System.Windows.Forms.Label
    Friend WithEvents A102A_T8_Label_Parameter_MaxLevel As System.Windows.Forms.Label
    Friend WithEvents T209_ComboBox_MaxLevel As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_WarmLed As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Warmest As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_CoolLed As System.Windows.Forms.ComboBox
    Friend WithEvents A102A_T8_Label_Parameter_warmLED As System.Windows.Forms.Label
    Friend WithEvents A102A_T8_Label_Parameter_Warmest As System.Windows.Forms.Label
    Friend WithEvents A102A_T8_Label_Parameter_CoolLED As System.Windows.Forms.Label
    Friend WithEvents A102A_T8_Label_Parameter_Coolest As System.Windows.Forms.Label
    Friend WithEvents T209_ComboBox_Coolest As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene31 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene30 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene29 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene28 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene15 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene14 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene13 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene12 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene27 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene26 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene25 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene24 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene11 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene10 As System.Windows.Forms.ComboBox
End Class
End Namespace
