Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents Pir_CheckBox_PowerUpSync As System.Windows.Forms.CheckBox
  Friend WithEvents A103_GroupBox_Pir_App_Light As System.Windows.Forms.GroupBox
  Friend WithEvents Pir_Button_RefreshLightLevel As System.Windows.Forms.Button
  Friend WithEvents Label73 As System.Windows.Forms.Label
  Friend WithEvents Pir_Label_LightLevel As System.Windows.Forms.Label
  Friend WithEvents Pir_ComboBox_LihtControl As System.Windows.Forms.ComboBox
  Friend WithEvents Pir_CheckBox_EnableSensor As System.Windows.Forms.CheckBox
  Friend WithEvents Pir_ComboBox_Sensitivity As System.Windows.Forms.ComboBox
  Friend WithEvents A103_Label_Pir_App_Sensitivity As System.Windows.Forms.Label
  Friend WithEvents Ctrl_Label_Gears_DestAddress As System.Windows.Forms.Label
  Friend WithEvents Label74 As System.Windows.Forms.Label
  Friend WithEvents Label80 As System.Windows.Forms.Label
  Friend WithEvents Pir_CheckBox_NeverOff As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
  Friend WithEvents G102_GroupBox_Level As System.Windows.Forms.GroupBox
  Friend WithEvents G102_ComboBox_T102Scene As System.Windows.Forms.ComboBox
  Friend WithEvents G102_Button_T102Recall As System.Windows.Forms.Button
  Friend WithEvents G102_Button_T102StepDownAndOff As System.Windows.Forms.Button
  Friend WithEvents G102_Button_T102StepDown As System.Windows.Forms.Button
  Friend WithEvents G102_Button_T102Down As System.Windows.Forms.Button
  Friend WithEvents G102_Button_T102OnAndStepUp As System.Windows.Forms.Button
  Friend WithEvents G102_Button_T102StepUp As System.Windows.Forms.Button
  Friend WithEvents G102_Button_T102Up As System.Windows.Forms.Button
  Friend WithEvents Label79 As System.Windows.Forms.Label
  Friend WithEvents G102_Label_T102Level As System.Windows.Forms.Label
  Friend WithEvents G102_TrackBar_T102Level As System.Windows.Forms.TrackBar
  Friend WithEvents G102_Button_T102Send As System.Windows.Forms.Button
  Friend WithEvents G102_Button_T102Off As System.Windows.Forms.Button
  Friend WithEvents G102_Button_T102Min As System.Windows.Forms.Button
  Friend WithEvents G102_Button_T102Max As System.Windows.Forms.Button
  Friend WithEvents G102_GroupBox_Parameter As System.Windows.Forms.GroupBox
  Friend WithEvents G102_Button_T102Save As System.Windows.Forms.Button
  Friend WithEvents G102_ComboBox_T102FadeRate As System.Windows.Forms.ComboBox
  Friend WithEvents G102_ComboBox_T102SystemFailureLevel As System.Windows.Forms.ComboBox
  Friend WithEvents G102_ComboBox_T102MinLevel As System.Windows.Forms.ComboBox
  Friend WithEvents G102_ComboBox_T102FadeTime As System.Windows.Forms.ComboBox
  Friend WithEvents G102_ComboBox_T102PowerOnlevel As System.Windows.Forms.ComboBox
  Friend WithEvents G102_Label_Parameter_SystemFailureLevel As System.Windows.Forms.Label
  Friend WithEvents G102_Label_Parameter_FadeRate As System.Windows.Forms.Label
  Friend WithEvents G102_Label_Parameter_FadeTime As System.Windows.Forms.Label
  Friend WithEvents G102_Label_Parameter_MinLevel As System.Windows.Forms.Label
  Friend WithEvents G102_Label_Parameter_PowerOnLevel As System.Windows.Forms.Label
  Friend WithEvents G102_Label_Parameter_MaxLevel As System.Windows.Forms.Label
  Friend WithEvents G102_ComboBox_T102MaxLevel As System.Windows.Forms.ComboBox
  Friend WithEvents Localize_Label_PhysicalSelectionList As System.Windows.Forms.Label
  Friend WithEvents TabControlT103_SwitchB As System.Windows.Forms.TabPage
  Friend WithEvents TabControlT103SwitchB As System.Windows.Forms.TabControl
  Friend WithEvents TabControlT103SwitchB_General As System.Windows.Forms.TabPage
  Friend WithEvents Switch_B_CheckBox_PowerCycEnable As System.Windows.Forms.CheckBox
  Friend WithEvents Switch_B_CheckBox_AppCtrlEnable As System.Windows.Forms.CheckBox
  Friend WithEvents TabControlT103SwitchB_Application As System.Windows.Forms.TabPage
  Friend WithEvents Panel5 As System.Windows.Forms.Panel
  Friend WithEvents A103_GroupBox_SwitchB_App_Command As System.Windows.Forms.GroupBox
  Friend WithEvents Switch_B_ComboBox_CommLong2 As System.Windows.Forms.ComboBox
#End Region
End Class
End Namespace
