Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Switch_B_ComboBox_CommLong1 As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_SwitchB_App_LongPress As System.Windows.Forms.Label
    Friend WithEvents Switch_B_ComboBox_CommShort2 As System.Windows.Forms.ComboBox
    Friend WithEvents Switch_B_ComboBox_CommShort1 As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_SwitchB_App_ShortPress As System.Windows.Forms.Label
    Friend WithEvents A103_GroupBox_SwitchB_App_DestAddress As System.Windows.Forms.GroupBox
    Friend WithEvents Switch_B_ComboBox_DesAddr4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Switch_B_ComboBox_DesAddr3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Switch_B_ComboBox_DesAddr2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Switch_B_ComboBox_DesAddr1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents TabControlT103SwitchBApp As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT103SwitchBApp_Button1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103SwitchBApp_Button2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103SwitchBApp_Button3 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103SwitchBApp_Button4 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103SwitchBApp_Button5 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103SwitchBApp_Button6 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103SwitchBApp_Button7 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103SwitchBApp_Button8 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103_RotSwitch As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103RotSwitch As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT103RotSwitch_General As System.Windows.Forms.TabPage
    Friend WithEvents RotSwitch_CheckBox_PowerCycEnable As System.Windows.Forms.CheckBox
    Friend WithEvents RotSwitch_CheckBox_AppCtrlEnable As System.Windows.Forms.CheckBox
    Friend WithEvents TabControlT103RotSwitch_Application As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxRotSwitchApp2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents RotSwitch_ComboBox_CommLong2 As System.Windows.Forms.ComboBox
    Friend WithEvents RotSwitch_ComboBox_CommLong1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents RotSwitch_ComboBox_CommShort2 As System.Windows.Forms.ComboBox
    Friend WithEvents RotSwitch_ComboBox_CommShort1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents RotSwitch_ComboBox_DesAddr8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents RotSwitch_ComboBox_DesAddr7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents RotSwitch_ComboBox_DesAddr6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents RotSwitch_ComboBox_DesAddr5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents TabControlT103RotSwitchApp As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT103RotSwitchApp_Button1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103RotSwitchApp_Button2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103RotSwitchApp_Button3 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103RotSwitchApp_Button4 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103RotSwitchApp_Button5 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103RotSwitchApp_Button6 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103RotSwitchApp_Button7 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103RotSwitchApp_Button8 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
End Class
End Namespace
