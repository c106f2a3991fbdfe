Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControlForm As System.Windows.Forms.TabControl
    Friend WithEvents App_TabPage_Home As System.Windows.Forms.TabPage
    Friend WithEvents App_TabPage_Controller As System.Windows.Forms.TabPage
    Friend WithEvents App_TabPage_Group102 As System.Windows.Forms.TabPage
    Friend WithEvents App_TabPage_Group103 As System.Windows.Forms.TabPage
    Friend WithEvents App_TabPage_Addr102 As System.Windows.Forms.TabPage
    Friend WithEvents App_TabPage_Addr103 As System.Windows.Forms.TabPage
    Friend WithEvents App_TabPage_Localize As System.Windows.Forms.TabPage
    Friend WithEvents App_TabPage_Demo As System.Windows.Forms.TabPage
    Friend WithEvents Label_App_Version As System.Windows.Forms.Label
    Friend WithEvents Label_App_Name As System.Windows.Forms.Label
    Friend WithEvents TabControlT102 As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT102_NC As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT102_A As System.Windows.Forms.TabPage
    Friend WithEvents PanelT102 As System.Windows.Forms.Panel
    Friend WithEvents A102_GroupBox_Groups As System.Windows.Forms.GroupBox
    Friend WithEvents T102_Button_Group15 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group14 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group13 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group12 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group11 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group10 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group9 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group8 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group7 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group6 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group5 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group4 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group3 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group2 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group1 As System.Windows.Forms.Button
    Friend WithEvents T102_Button_Group0 As System.Windows.Forms.Button
    Friend WithEvents A102_GroupBox_Info As System.Windows.Forms.GroupBox
    Friend WithEvents T102_Button_DelShortAddr As System.Windows.Forms.Button
    Friend WithEvents T102_Button_SetShortAddr As System.Windows.Forms.Button
    Friend WithEvents A102_Label_Info_ShortAddress As System.Windows.Forms.Label
    Friend WithEvents A102_Label_Info_DaliVersion As System.Windows.Forms.Label
    Friend WithEvents A102_Label_Info_Gtin As System.Windows.Forms.Label
    Friend WithEvents A102_Label_Info_DeviceType As System.Windows.Forms.Label
    Friend WithEvents T102_ComboBox_ShortAddr As System.Windows.Forms.ComboBox
    Friend WithEvents APP_PanelTitle As System.Windows.Forms.Panel
    Friend WithEvents App_CheckBox_TitleLocalize As System.Windows.Forms.CheckBox
    Friend WithEvents App_Button_TitleScan As System.Windows.Forms.Button
    Friend WithEvents App_Button_Expand As System.Windows.Forms.Button
    Friend WithEvents App_Button_Collapse As System.Windows.Forms.Button
    Friend WithEvents LabelDiv0 As System.Windows.Forms.Label
    Friend WithEvents App_Button_TitleSave As System.Windows.Forms.Button
    Friend WithEvents App_Button_TitleRead As System.Windows.Forms.Button
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents ComboBoxDebug As System.Windows.Forms.ComboBox
    Friend WithEvents App_TreeView_Device As System.Windows.Forms.TreeView
    Friend WithEvents ButtonDebug1 As System.Windows.Forms.Button
    Friend WithEvents ButtonDebug2 As System.Windows.Forms.Button
    Friend WithEvents LabelDebug2 As System.Windows.Forms.Label
End Class
End Namespace
