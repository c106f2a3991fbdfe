Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_B253_Light_Open_circuit_counter As System.Windows.Forms.Label
    Friend WithEvents Label199 As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Light_Open_circuit As System.Windows.Forms.Label
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Light_Short_circuit_counter As System.Windows.Forms.Label
    Friend WithEvents Label203 As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Light_Short_circuit As System.Windows.Forms.Label
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Light_Light_source_current As System.Windows.Forms.Label
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Light_Light_source_voltage As System.Windows.Forms.Label
    Friend WithEvents Label209 As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Light_On_time As System.Windows.Forms.Label
    Friend WithEvents Label211 As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Light_On_time_resettable As System.Windows.Forms.Label
    Friend WithEvents Label213 As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Light_Start_counter As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Light_Start_counter_resettable As System.Windows.Forms.Label
    Friend WithEvents Label216 As System.Windows.Forms.Label
    Friend WithEvents Label217 As System.Windows.Forms.Label
    Friend WithEvents Label218 As System.Windows.Forms.Label
    Friend WithEvents A102A_GroupBox_Diagnostic_Luminaire As System.Windows.Forms.GroupBox
    Friend WithEvents Label_B253_Controlgear_reference_temp As System.Windows.Forms.Label
    Friend WithEvents Label236 As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Median_useful_Lightsource_starts As System.Windows.Forms.Label
    Friend WithEvents Label_B253_Median_useful_Luminaire_life As System.Windows.Forms.Label
    Friend WithEvents Label247 As System.Windows.Forms.Label
    Friend WithEvents Label248 As System.Windows.Forms.Label
    Friend WithEvents Label249 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_Language As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents APP_Button_Language As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Collapse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Expand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControlT102A_Status As System.Windows.Forms.TabPage
    Friend WithEvents A102A_GroupBox_Status_Status As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Status102_Gear_b7 As System.Windows.Forms.Label
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents Label_Status102_Gear_b6 As System.Windows.Forms.Label
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents Label_Status102_Gear_b5 As System.Windows.Forms.Label
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents Label_Status102_Gear_b4 As System.Windows.Forms.Label
    Friend WithEvents Label190 As System.Windows.Forms.Label
    Friend WithEvents Label_Status102_Gear_b3 As System.Windows.Forms.Label
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents Label_Status102_Gear_b2 As System.Windows.Forms.Label
    Friend WithEvents Label204 As System.Windows.Forms.Label
    Friend WithEvents Label_Status102_Gear_b1 As System.Windows.Forms.Label
    Friend WithEvents Label_Status102_Gear_b0 As System.Windows.Forms.Label
    Friend WithEvents Label210 As System.Windows.Forms.Label
    Friend WithEvents Label212 As System.Windows.Forms.Label
    Friend WithEvents Label214 As System.Windows.Forms.Label
    Friend WithEvents TabControlT102AStatus As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT102AStatus_T6 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT102AStatus_T8 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT102AStatus_T1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents TabControlT102AStatus_Tx As System.Windows.Forms.TabPage
    Friend WithEvents A102A_GroupBox_Status_T1_OperationMode As System.Windows.Forms.GroupBox

End Class
End Namespace
