Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

	Friend WithEvents Label_B252_Apparent_Energy As System.Windows.Forms.Label
	Friend WithEvents Label156 As System.Windows.Forms.Label
	Friend WithEvents Label_B252_Active_Energy As System.Windows.Forms.Label
	Friend WithEvents Label158 As System.Windows.Forms.Label
	Friend WithEvents Label_B252_Active_Power_Load_side As System.Windows.Forms.Label
	Friend WithEvents Label166 As System.Windows.Forms.Label
	Friend WithEvents Label_B252_Apparent_Power As System.Windows.Forms.Label
	Friend WithEvents Label_B252_Active_Power As System.Windows.Forms.Label
	Friend WithEvents Label169 As System.Windows.Forms.Label
	Friend WithEvents Label170 As System.Windows.Forms.Label
	Friend WithEvents Label171 As System.Windows.Forms.Label
	Friend WithEvents A102A_GroupBox_Diagnostic_Driver As System.Windows.Forms.GroupBox
	Friend WithEvents Label_B253_Supply_undervoltage_counter As System.Windows.Forms.Label
	Friend WithEvents Label113 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Supply_undervoltage As System.Windows.Forms.Label
	Friend WithEvents Label119 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Overall_failure_condition_counter As System.Windows.Forms.Label
	Friend WithEvents Label130 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Temperature As System.Windows.Forms.Label
	Friend WithEvents Label142 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Thermal_derating_counter As System.Windows.Forms.Label
	Friend WithEvents Label146 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Thermal_derating As System.Windows.Forms.Label
	Friend WithEvents Label149 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Output_power_limitation_counter As System.Windows.Forms.Label
	Friend WithEvents Label151 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Output_power_limitation As System.Windows.Forms.Label
	Friend WithEvents Label153 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Supply_overvoltage_counter As System.Windows.Forms.Label
	Friend WithEvents Label157 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Supply_overvoltage As System.Windows.Forms.Label
	Friend WithEvents Label160 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Overall_failure_condition As System.Windows.Forms.Label
	Friend WithEvents Label162 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Powerfactor As System.Windows.Forms.Label
	Friend WithEvents Label164 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Supply_voltage_frequency As System.Windows.Forms.Label
	Friend WithEvents Label167 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Supply_voltage As System.Windows.Forms.Label
	Friend WithEvents Label172 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Start_counter As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Operating_time As System.Windows.Forms.Label
	Friend WithEvents Label175 As System.Windows.Forms.Label
	Friend WithEvents Label176 As System.Windows.Forms.Label
	Friend WithEvents Label177 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Output_current_percentage As System.Windows.Forms.Label
	Friend WithEvents Label134 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Thermal_shutdown_counter As System.Windows.Forms.Label
	Friend WithEvents Label139 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Thermal_shutdown As System.Windows.Forms.Label
	Friend WithEvents Label179 As System.Windows.Forms.Label
	Friend WithEvents A102A_GroupBox_Diagnostic_Lightsource As System.Windows.Forms.GroupBox
	Friend WithEvents Label_B253_Light_Thermal_shutdown_counter As System.Windows.Forms.Label
	Friend WithEvents Label183 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Light_Thermal_shutdown As System.Windows.Forms.Label
	Friend WithEvents Label185 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Light_Temperature As System.Windows.Forms.Label
	Friend WithEvents Label187 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Light_Overall_failure_condition_counter As System.Windows.Forms.Label
	Friend WithEvents Label189 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Light_Overall_failure_condition As System.Windows.Forms.Label
	Friend WithEvents Label191 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Light_Thermal_derating_counter As System.Windows.Forms.Label
	Friend WithEvents Label195 As System.Windows.Forms.Label
	Friend WithEvents Label_B253_Light_Thermal_derating As System.Windows.Forms.Label
	Friend WithEvents Label197 As System.Windows.Forms.Label

End Class
End Namespace
