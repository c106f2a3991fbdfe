Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl11 As TabControl
    Friend WithEvents TabPage19 As TabPage
    Friend WithEvents RotSwitch_Radio_PressLuxTc As RadioButton
    Friend WithEvents RotSwitch_Radio_PressOnOff As RadioButton
    Friend WithEvents TabPage20 As TabPage
    Friend WithEvents RotSwitch_ComboBox_MinLevel As ComboBox
    Friend WithEvents Label104 As Label
    Friend WithEvents RotSwitch_ComboBox_LevelStep As ComboBox
    Friend WithEvents Label105 As Label
    Friend WithEvents RotSwitch_ComboBox_Warmest As ComboBox
    Friend WithEvents Label106 As Label
    Friend WithEvents RotSwitch_ComboBox_Coolest As ComboBox
    Friend WithEvents Label107 As Label
    Friend WithEvents RotSwitch_ComboBox_TcStep As ComboBox
    Friend WithEvents Label108 As Label
    Friend WithEvents TabPage21 As TabPage
    Friend WithEvents RotSwitch_ComboBox_SyncLevel As ComboBox
    Friend WithEvents Label109 As Label
    Friend WithEvents RotSwitch_ComboBox_SyncTc As ComboBox
    Friend WithEvents Label110 As Label
    Friend WithEvents RotSwitch_ComboBox_SyncFadetime As ComboBox
    Friend WithEvents Label111 As Label
    Friend WithEvents RotSwitch_CheckBox_SyncLevelTc As CheckBox
    Friend WithEvents RotSwitch_CheckBox_SyncDimSpeed As CheckBox
    Friend WithEvents Panel7 As Panel
    Friend WithEvents GroupBox26 As GroupBox
    Friend WithEvents RotSwitch_ComboBox_DesAddr4 As ComboBox
    Friend WithEvents Label100 As Label
    Friend WithEvents RotSwitch_ComboBox_DesAddr3 As ComboBox
    Friend WithEvents Label101 As Label
    Friend WithEvents RotSwitch_ComboBox_DesAddr2 As ComboBox
    Friend WithEvents Label102 As Label
    Friend WithEvents RotSwitch_ComboBox_DesAddr1 As ComboBox
    Friend WithEvents Label103 As Label
    Friend WithEvents WaitCircle_Button_Cancel As Button
    Friend WithEvents Switch_B_Label_CommLong_C As Label
    Friend WithEvents Switch_B_Label_CommShort_A As Label
    Friend WithEvents Switch_B_Panel_ToggleAB As Panel
    Friend WithEvents Switch_B_CheckBox_ToggleAB As CheckBox
    Friend WithEvents Switch_B_Panel_ToggleCD As Panel
    Friend WithEvents Switch_B_CheckBox_ToggleCD As CheckBox
    Friend WithEvents GroupBox28 As GroupBox
    Friend WithEvents Switch_B_Panel_CommandB As Panel
    Friend WithEvents Switch_B_ComboBox_CommShort4 As ComboBox
    Friend WithEvents Switch_B_ComboBox_CommShort3 As ComboBox
    Friend WithEvents Switch_B_Label_CommShort_B As Label
    Friend WithEvents Switch_B_Panel_CommandD As Panel
    Friend WithEvents Switch_B_ComboBox_CommLong4 As ComboBox
    Friend WithEvents Switch_B_ComboBox_CommLong3 As ComboBox
    Friend WithEvents Switch_B_Label_CommLong_D As Label

    Friend WithEvents Pir_TextBox_LihtControl As TextBox
    Friend WithEvents Pir_CheckBox_StatusLed As CheckBox
    Friend WithEvents TabControlT102A_B250 As TabPage
    Friend WithEvents TabControlT102A_B251 As TabPage
    Friend WithEvents TabControlT102A_B252 As TabPage
    Friend WithEvents TabControlT102A_B253 As TabPage
End Class
End Namespace
