Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Ctrl_GroupBox_Gears_FactorySetting As System.Windows.Forms.GroupBox
    Friend WithEvents Ctrl_Button_T102FactorySetting As System.Windows.Forms.Button
    Friend WithEvents Ctrl_CheckBox_DelectAddrT102 As System.Windows.Forms.CheckBox
    Friend WithEvents Ctrl_CheckBox_ResetNvmT102 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Ctrl_Label_Devices_DestAddress As System.Windows.Forms.Label
    Friend WithEvents Ctrl_ComboBox_T103Addr As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents Ctrl_GroupBox_Devices_FactorySetting As System.Windows.Forms.GroupBox
    Friend WithEvents Ctrl_CheckBox_DelectAddrT103 As System.Windows.Forms.CheckBox
    Friend WithEvents Ctrl_CheckBox_ResetNvmT103 As System.Windows.Forms.CheckBox
    Friend WithEvents Ctrl_Button_T103FactorySetting As System.Windows.Forms.Button
    '*DALI-PS Info
    Friend WithEvents TabControlT102AGeneral As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT102AGeneral_T6 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT102AGeneral_T8 As System.Windows.Forms.TabPage
    Friend WithEvents A102A_GroupBox_DaliPS_Info As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_B250_EnablePS As System.Windows.Forms.CheckBox
    Friend WithEvents A102A_Label_DaliPS_MaxCurrent As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_DaliPS_GuaranteedCurrent As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_DaliPS_Note As System.Windows.Forms.Label
    Friend WithEvents Label_B250_Maximum_output_current As System.Windows.Forms.Label
    Friend WithEvents Label_B250_Guaranteed_output_current As System.Windows.Forms.Label
    '*Luminaire Info
    Friend WithEvents A102A_GroupBox_Luminatire_Info As System.Windows.Forms.GroupBox
    Friend WithEvents Label_B251_Luminaire_iden_num As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Luminaire_gtin As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_CRI As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Nominal_light_output As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Nominal_maximum_AC_mains_voltage As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Nominal_minimum_AC_mains_voltage As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Power_at_minimum_dim_level As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Nominal_input_power As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Luminaire_Date As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Format_id As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Light_distribution As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Luminaire_identification As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Luminaire_body_colour As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Light_distribution_type As System.Windows.Forms.Label
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_CCT As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Customer_stocking_number As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_OEM_name As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label_B251_Lamp_current_max As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    '*Energy Info
    Friend WithEvents A102A_GroupBox_Energy_Info As System.Windows.Forms.GroupBox
    Friend WithEvents Label_B252_Active_Energy_Load_side As System.Windows.Forms.Label
    Friend WithEvents Label154 As System.Windows.Forms.Label
End Class

End Namespace
