Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents T103_Button_Group25 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group24 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group23 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group22 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group21 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group20 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group19 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group18 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group17 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group16 As System.Windows.Forms.Button
    Friend WithEvents TabControlT103Switch_Application As System.Windows.Forms.TabPage
    Friend WithEvents Switch_CheckBox_PowerCycEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Switch_CheckBox_AppCtrlEnable As System.Windows.Forms.CheckBox
    Friend WithEvents T3xTabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT103T3x_General As System.Windows.Forms.TabPage
    Friend WithEvents T3x_CheckBox_PowerCycEnable As System.Windows.Forms.CheckBox
    Friend WithEvents T3x_CheckBox_AppCtrlEnable As System.Windows.Forms.CheckBox
    Friend WithEvents TabControlT103SwitchApp As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT103SwitchApp_Button1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103SwitchApp_Button2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103SwitchApp_Button3 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103SwitchApp_Button4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents A103_GroupBox_Switch_App_Command As System.Windows.Forms.GroupBox
    Friend WithEvents Switch_ComboBox_CommLong2 As System.Windows.Forms.ComboBox
    Friend WithEvents Switch_ComboBox_CommLong1 As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Switch_App_LongPress As System.Windows.Forms.Label
    Friend WithEvents Switch_ComboBox_CommShort2 As System.Windows.Forms.ComboBox
    Friend WithEvents Switch_ComboBox_CommShort1 As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Switch_App_ShortPress As System.Windows.Forms.Label
    Friend WithEvents A103_GroupBox_Switch_App_DestAddress As System.Windows.Forms.GroupBox
    Friend WithEvents Switch_ComboBox_DesAddr4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Switch_ComboBox_DesAddr3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Switch_ComboBox_DesAddr2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Switch_ComboBox_DesAddr1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents RichTextBoxDebug As System.Windows.Forms.RichTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents T209_ComboBox_PowerOnTc As System.Windows.Forms.ComboBox
    Friend WithEvents A102A_T8_Label_Parameter_PowerOnTc As System.Windows.Forms.Label
    Friend WithEvents TabControlT103Rot As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT103Rot_Genenal As System.Windows.Forms.TabPage
    Friend WithEvents Rot_CheckBox_PowerCycEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Rot_CheckBox_AppCtrlEnable As System.Windows.Forms.CheckBox
    Friend WithEvents TabControlT103Rot_Application As System.Windows.Forms.TabPage
    Friend WithEvents TabControl7 As System.Windows.Forms.TabControl
    Friend WithEvents Rot_TabPage_Press As System.Windows.Forms.TabPage
    Friend WithEvents Rot_TabPage_Rotate As System.Windows.Forms.TabPage
    Friend WithEvents Rot_Radio_PressLuxTc As System.Windows.Forms.RadioButton
    Friend WithEvents Rot_Radio_PressOnOff As System.Windows.Forms.RadioButton
    Friend WithEvents Rot_ComboBox_TcStep As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Rot_App_TcStep As System.Windows.Forms.Label
End Class
End Namespace
