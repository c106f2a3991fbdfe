Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents comboBoxRotWarmest As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103RotAppWarmest As System.Windows.Forms.Label
    Friend WithEvents comboBoxRotCoolest As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103RotAppCoolest As System.Windows.Forms.Label
    Friend WithEvents comboBoxRotMinLevel As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103RotAppMinLevel As System.Windows.Forms.Label
    Friend WithEvents comboBoxRotLevelStep As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103RotAppLevelStep As System.Windows.Forms.Label
    Friend WithEvents tabPageRotPowerOn As System.Windows.Forms.TabPage
    Friend WithEvents comboBoxRotSyncLevel As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103RotAppSyncLevel As System.Windows.Forms.Label
    Friend WithEvents comboBoxRotSyncTc As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103RotAppSyncTc As System.Windows.Forms.Label
    Friend WithEvents comboBoxRotSyncFadetime As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103RotAppSyncFadetime As System.Windows.Forms.Label
    Friend WithEvents checkBoxRotSyncLevelTc As System.Windows.Forms.CheckBox
    Friend WithEvents checkBoxRotSyncDimSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents panel3 As System.Windows.Forms.Panel
    Friend WithEvents groupBoxT103RotAppDestAddress As System.Windows.Forms.GroupBox
    Friend WithEvents comboBoxRotDesAddr4 As System.Windows.Forms.ComboBox
    Friend WithEvents label53 As System.Windows.Forms.Label
    Friend WithEvents comboBoxRotDesAddr3 As System.Windows.Forms.ComboBox
    Friend WithEvents label54 As System.Windows.Forms.Label
    Friend WithEvents comboBoxRotDesAddr2 As System.Windows.Forms.ComboBox
    Friend WithEvents label55 As System.Windows.Forms.Label
    Friend WithEvents comboBoxRotDesAddr1 As System.Windows.Forms.ComboBox
    Friend WithEvents label56 As System.Windows.Forms.Label

    Friend WithEvents tabPageT103Pir As System.Windows.Forms.TabPage
    Friend WithEvents tabControlT103Pir As System.Windows.Forms.TabControl
    Friend WithEvents tabPageT103PirGeneral As System.Windows.Forms.TabPage
    Friend WithEvents checkBoxPirPowerCycEnable As System.Windows.Forms.CheckBox
    Friend WithEvents checkBoxPirAppCtrlEnable As System.Windows.Forms.CheckBox
    Friend WithEvents tabPageT103PirApplication As System.Windows.Forms.TabPage
    Friend WithEvents panel4 As System.Windows.Forms.Panel
    Friend WithEvents groupBoxT103PirAppDestAddress As System.Windows.Forms.GroupBox
    Friend WithEvents comboBoxPirDesAddr4 As System.Windows.Forms.ComboBox
    Friend WithEvents label63 As System.Windows.Forms.Label
    Friend WithEvents comboBoxPirDesAddr3 As System.Windows.Forms.ComboBox
    Friend WithEvents label64 As System.Windows.Forms.Label
    Friend WithEvents comboBoxPirDesAddr2 As System.Windows.Forms.ComboBox
    Friend WithEvents label65 As System.Windows.Forms.Label
    Friend WithEvents comboBoxPirDesAddr1 As System.Windows.Forms.ComboBox
    Friend WithEvents label66 As System.Windows.Forms.Label
    Friend WithEvents groupBoxT103PirAppMotion As System.Windows.Forms.GroupBox
    Friend WithEvents comboBoxPirRunOnTimeSec As System.Windows.Forms.ComboBox
    Friend WithEvents comboBoxPirRunOnTimeMin As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103PirAppRunOnTime As System.Windows.Forms.Label
    Friend WithEvents comboBoxPirFadetime As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103PirAppFadetime As System.Windows.Forms.Label
    Friend WithEvents comboBoxPirDelayOffTimeSec As System.Windows.Forms.ComboBox
    Friend WithEvents comboBoxPirDelayOffTimeMin As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103PirAppDelayOffTime As System.Windows.Forms.Label
    Friend WithEvents comboBoxPirAbsenceLevel As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103PirAppAbsenceLevel As System.Windows.Forms.Label
    Friend WithEvents comboBoxPirPresenceLevel As System.Windows.Forms.ComboBox
    Friend WithEvents labelT103PirAppPresenceLevel As System.Windows.Forms.Label

End Class
End Namespace
