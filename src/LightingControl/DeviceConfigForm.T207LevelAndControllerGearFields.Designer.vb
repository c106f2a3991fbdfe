Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents T207_ComboBox_Scene6 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene5 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene5 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene4 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene4 As System.Windows.Forms.ComboBox
    Friend WithEvents A102A_GroupBox_Level As System.Windows.Forms.GroupBox
    Friend WithEvents T207_RadioButton_Linear As System.Windows.Forms.RadioButton
    Friend WithEvents T207_RadioButton_Log As System.Windows.Forms.RadioButton
    Friend WithEvents A102A_GroupBox_Level_Level As System.Windows.Forms.Label
    Friend WithEvents T207_TrackBar_Level As System.Windows.Forms.TrackBar
    Friend WithEvents T207_Button_Send As System.Windows.Forms.Button
    Friend WithEvents T207_Button_Off As System.Windows.Forms.Button
    Friend WithEvents T207_Button_Min As System.Windows.Forms.Button
    Friend WithEvents T207_Button_Max As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents T207_Label_Level As System.Windows.Forms.Label
    Friend WithEvents App_Button_TitleReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents WaitCircle_Label_Info As System.Windows.Forms.Label
    Friend WithEvents WaitCircle_ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Ctrl_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PanelCtrl As System.Windows.Forms.Panel
    Friend WithEvents Ctrl_GroupBox_Address As System.Windows.Forms.GroupBox
    Friend WithEvents Ctrl_GroupBox_Info As System.Windows.Forms.GroupBox
    Friend WithEvents Ctrl_Label_Info_ArticleNumber As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Info_Product As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Info_InternalPower As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Info_Manufacturer As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Info_FirmwareVersion As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Info_DaliBus As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Manufacturer As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_DaliBus As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_FirewareVersion As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_ArticleNumber As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_InternalPower As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_Product As System.Windows.Forms.Label
    Friend WithEvents T102_Label_Gtin As System.Windows.Forms.Label
    Friend WithEvents T102_Label_DaliVersion As System.Windows.Forms.Label
    Friend WithEvents T102_Label_DeviceType As System.Windows.Forms.Label
    Friend WithEvents Ctrl_RadioButton_AddressNew As System.Windows.Forms.RadioButton
    Friend WithEvents Ctrl_CheckBox_AddressT103 As System.Windows.Forms.CheckBox
    Friend WithEvents Ctrl_CheckBox_AddressT102 As System.Windows.Forms.CheckBox
    Friend WithEvents Ctrl_Button_Address As System.Windows.Forms.Button
    Friend WithEvents Ctrl_RadioButton_AddressAll As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents Ctrl_TabPage_Gear As System.Windows.Forms.TabPage
    Friend WithEvents Ctrl_GroupBox_Level As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Ctrl_Label_T102Level As System.Windows.Forms.Label
    Friend WithEvents Ctrl_TrackBar_T102Level As System.Windows.Forms.TrackBar
    Friend WithEvents Ctrl_Button_T102Send As System.Windows.Forms.Button
    Friend WithEvents Ctrl_Button_T102Off As System.Windows.Forms.Button
    Friend WithEvents Ctrl_Button_T102Min As System.Windows.Forms.Button
    Friend WithEvents Ctrl_Button_T102Max As System.Windows.Forms.Button
    Friend WithEvents Ctrl_GroupBox_Parameter As System.Windows.Forms.GroupBox
    Friend WithEvents Ctrl_ComboBox_T102FadeRate As System.Windows.Forms.ComboBox
    Friend WithEvents Ctrl_ComboBox_T102SystemFailureLevel As System.Windows.Forms.ComboBox
End Class
End Namespace
