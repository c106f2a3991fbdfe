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
    Friend WithEvents AdapterPort As System.IO.Ports.SerialPort
    Friend WithEvents TabControlT103Pir_Inputs As System.Windows.Forms.TabPage
    Friend WithEvents Pir_CheckBox_EnableOverrideInput As System.Windows.Forms.CheckBox
    Friend WithEvents Pir_CheckBox_InvertedInput As System.Windows.Forms.CheckBox
    Friend WithEvents Pir_CheckBox_IgnoreSensorInput As System.Windows.Forms.CheckBox
    Friend WithEvents Pir_CheckBox_SendCommand As System.Windows.Forms.CheckBox
    Friend WithEvents Pir_RadioButton_Movement As System.Windows.Forms.RadioButton
    Friend WithEvents Pir_RadioButton_NoMovement As System.Windows.Forms.RadioButton
    Friend WithEvents Pir_RadioButton_KeepCurrentState As System.Windows.Forms.RadioButton
    Friend WithEvents Pir_TextBox_ActivationTime1 As System.Windows.Forms.TextBox
    Friend WithEvents Pir_TextBox_ActivationTime0 As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.APP_PanelTitle = New Panel()
        Me.App_Button_TitleScan = New Button()
        Me.App_Button_Expand = New Button()
        Me.App_Button_Collapse = New Button()
        Me.App_CheckBox_TitleLocalize = New CheckBox()
        Me.LabelDiv0 = New Label()
        Me.App_Button_TitleReset = New Button()
        Me.App_Button_TitleRead = New Button()
        Me.App_Button_TitleSave = New Button()
        Me.APP_Button_Language = New Button()
        Me.PanelWaitCircle = New Panel()
        Me.WaitCircle_Label_Info = New Label()
        Me.WaitCircle_ProgressBar = New ProgressBar()
        Me.WaitCircle_Button_Cancel = New Button()
        Me.App_TreeView_Device = New TreeView()
        Me.TabControlForm = New TabControl()
        Me.App_TabPage_Home = New TabPage()
        Me.App_TabPage_Controller = New TabPage()
        Me.App_TabPage_Group102 = New TabPage()
        Me.App_TabPage_Group103 = New TabPage()
        Me.App_TabPage_Addr102 = New TabPage()
        Me.App_TabPage_Addr103 = New TabPage()
        Me.App_TabPage_Localize = New TabPage()
        Me.App_TabPage_Demo = New TabPage()
        Me.Label_App_Name = New Label()
        Me.Label_App_Version = New Label()
        Me.TabControl3 = New TabControl()
        Me.PanelCtrl = New Panel()
        Me.Ctrl_GroupBox_Address = New GroupBox()
        Me.Ctrl_RadioButton_AddressNew = New RadioButton()
        Me.Ctrl_RadioButton_AddressAll = New RadioButton()
        Me.Ctrl_CheckBox_AddressT102 = New CheckBox()
        Me.Ctrl_CheckBox_AddressT103 = New CheckBox()
        Me.Ctrl_Button_Address = New Button()
        Me.Ctrl_GroupBox_Info = New GroupBox()
        Me.Ctrl_Label_Info_Product = New Label()
        Me.Ctrl_Label_Product = New Label()
        Me.Ctrl_Label_Info_Manufacturer = New Label()
        Me.Ctrl_Label_Manufacturer = New Label()
        Me.Ctrl_Label_Info_ArticleNumber = New Label()
        Me.Ctrl_Label_ArticleNumber = New Label()
        Me.Ctrl_Label_Info_FirmwareVersion = New Label()
        Me.Ctrl_Label_FirewareVersion = New Label()
        Me.Ctrl_Label_Info_InternalPower = New Label()
        Me.Ctrl_Label_InternalPower = New Label()
        Me.Ctrl_Label_Info_DaliBus = New Label()
        Me.Ctrl_Label_DaliBus = New Label()
        Me.Ctrl_PictureBox = New PictureBox()
        Me.Ctrl_TabPage_Gear = New TabPage()
        Me.Panel1 = New Panel()
        Me.Ctrl_Label_Gears_DestAddress = New Label()
        Me.Ctrl_ComboBox_T102Addr = New ComboBox()
        Me.Ctrl_GroupBox_Level = New GroupBox()
        Me.Ctrl_Label_T102Level = New Label()
        Me.Ctrl_TrackBar_T102Level = New TrackBar()
        Me.Ctrl_Button_T102Send = New Button()
        Me.Ctrl_Button_T102Off = New Button()
        Me.Ctrl_Button_T102Min = New Button()
        Me.Ctrl_Button_T102Max = New Button()
        Me.Ctrl_Button_T102Up = New Button()
        Me.Ctrl_Button_T102Down = New Button()
        Me.Ctrl_Button_T102StepUp = New Button()
        Me.Ctrl_Button_T102StepDown = New Button()
        Me.Ctrl_Button_T102OnAndStepUp = New Button()
        Me.Ctrl_Button_T102StepDownAndOff = New Button()
        Me.Ctrl_ComboBox_T102Scene = New ComboBox()
        Me.Ctrl_Button_T102Recall = New Button()
        Me.Ctrl_GroupBox_Parameter = New GroupBox()
        Me.Ctrl_Label_Parameter_MaxLevel = New Label()
        Me.Ctrl_ComboBox_T102MaxLevel = New ComboBox()
        Me.Ctrl_Label_Parameter_MinLevel = New Label()
        Me.Ctrl_ComboBox_T102MinLevel = New ComboBox()
        Me.Ctrl_Label_Parameter_PowerOnLevel = New Label()
        Me.Ctrl_ComboBox_T102PowerOnlevel = New ComboBox()
        Me.Ctrl_Label_Parameter_SystemFailureLevel = New Label()
        Me.Ctrl_ComboBox_T102SystemFailureLevel = New ComboBox()
        Me.Ctrl_Label_Parameter_FadeTime = New Label()
        Me.Ctrl_ComboBox_T102FadeTime = New ComboBox()
        Me.Ctrl_Label_Parameter_FadeRate = New Label()
        Me.Ctrl_ComboBox_T102FadeRate = New ComboBox()
        Me.Ctrl_Button_T102Save = New Button()
        Me.Ctrl_GroupBox_Gears_FactorySetting = New GroupBox()
        Me.Ctrl_CheckBox_DelectAddrT102 = New CheckBox()
        Me.Ctrl_CheckBox_ResetNvmT102 = New CheckBox()
        Me.Ctrl_Button_T102FactorySetting = New Button()
        Me.Ctrl_TabPage_Device = New TabPage()
        Me.Panel8 = New Panel()
        Me.Ctrl_Label_Devices_DestAddress = New Label()
        Me.Ctrl_ComboBox_T103Addr = New ComboBox()
        Me.Ctrl_GroupBox_Devices_FactorySetting = New GroupBox()
        Me.Ctrl_CheckBox_DelectAddrT103 = New CheckBox()
        Me.Ctrl_CheckBox_ResetNvmT103 = New CheckBox()
        Me.Ctrl_Button_T103FactorySetting = New Button()
        Me.G102_GroupBox_Level = New GroupBox()
        Me.G102_Label_T102Level = New Label()
        Me.G102_TrackBar_T102Level = New TrackBar()
        Me.G102_Button_T102Send = New Button()
        Me.G102_Button_T102Off = New Button()
        Me.G102_Button_T102Min = New Button()
        Me.G102_Button_T102Max = New Button()
        Me.G102_Button_T102Up = New Button()
        Me.G102_Button_T102Down = New Button()
        Me.G102_Button_T102StepUp = New Button()
        Me.G102_Button_T102StepDown = New Button()
        Me.G102_Button_T102OnAndStepUp = New Button()
        Me.G102_Button_T102StepDownAndOff = New Button()
        Me.G102_ComboBox_T102Scene = New ComboBox()
        Me.G102_Button_T102Recall = New Button()
        Me.G102_GroupBox_Parameter = New GroupBox()
        Me.G102_Label_Parameter_MaxLevel = New Label()
        Me.G102_ComboBox_T102MaxLevel = New ComboBox()
        Me.G102_Label_Parameter_MinLevel = New Label()
        Me.G102_ComboBox_T102MinLevel = New ComboBox()
        Me.G102_Label_Parameter_PowerOnLevel = New Label()
        Me.G102_ComboBox_T102PowerOnlevel = New ComboBox()
        Me.G102_Label_Parameter_SystemFailureLevel = New Label()
        Me.G102_ComboBox_T102SystemFailureLevel = New ComboBox()
        Me.G102_Label_Parameter_FadeTime = New Label()
        Me.G102_ComboBox_T102FadeTime = New ComboBox()
        Me.G102_Label_Parameter_FadeRate = New Label()
        Me.G102_ComboBox_T102FadeRate = New ComboBox()
        Me.G102_Button_T102Save = New Button()
        Me.TabControlT102 = New TabControl()
        Me.PanelT102 = New Panel()
        Me.A102_GroupBox_Info = New GroupBox()
        Me.A102_Label_Info_DeviceType = New Label()
        Me.T102_Label_DeviceType = New Label()
        Me.A102_Label_Info_DaliVersion = New Label()
        Me.T102_Label_DaliVersion = New Label()
        Me.A102_Label_Info_Gtin = New Label()
        Me.T102_Label_Gtin = New Label()
        Me.A102_Label_Info_ShortAddress = New Label()
        Me.T102_ComboBox_ShortAddr = New ComboBox()
        Me.T102_Button_SetShortAddr = New Button()
        Me.T102_Button_DelShortAddr = New Button()
        Me.A102_GroupBox_Groups = New GroupBox()
        Me.T102_Button_Group0 = New Button()
        Me.T102_Button_Group1 = New Button()
        Me.T102_Button_Group2 = New Button()
        Me.T102_Button_Group3 = New Button()
        Me.T102_Button_Group4 = New Button()
        Me.T102_Button_Group5 = New Button()
        Me.T102_Button_Group6 = New Button()
        Me.T102_Button_Group7 = New Button()
        Me.T102_Button_Group8 = New Button()
        Me.T102_Button_Group9 = New Button()
        Me.T102_Button_Group10 = New Button()
        Me.T102_Button_Group11 = New Button()
        Me.T102_Button_Group12 = New Button()
        Me.T102_Button_Group13 = New Button()
        Me.T102_Button_Group14 = New Button()
        Me.T102_Button_Group15 = New Button()
        Me.PictureBoxT102 = New PictureBox()
        Me.TabControlT102_NC = New TabPage()
        Me.TabControlT102_A = New TabPage()
        Me.TabControlT102A = New TabControl()
        Me.TabControlT102A_General = New TabPage()
        Me.TabControlT102A_Status = New TabPage()
        Me.TabControlT102A_B250 = New TabPage()
        Me.TabControlT102A_B251 = New TabPage()
        Me.TabControlT102A_B252 = New TabPage()
        Me.TabControlT102A_B253 = New TabPage()
        Me.TabControlT102A_EM = New TabPage()
        Me.TabControlT102A_Relais = New TabPage()
        Me.TabControlT102AGeneral = New TabControl()
        Me.TabControlT102AGeneral_T6 = New TabPage()
        Me.TabControlT102AGeneral_T8 = New TabPage()
        Me.A102A_GroupBox_Level = New GroupBox()
        Me.A102A_GroupBox_Level_Level = New Label()
        Me.T207_Label_Level = New Label()
        Me.T207_TrackBar_Level = New TrackBar()
        Me.T207_Button_Send = New Button()
        Me.T207_Button_Off = New Button()
        Me.T207_Button_Min = New Button()
        Me.T207_Button_Max = New Button()
        Me.T102_Panel_Log_Linear = New Panel()
        Me.T207_RadioButton_Linear = New RadioButton()
        Me.T207_RadioButton_Log = New RadioButton()
        Me.A102A_GroupBox_Parameter = New GroupBox()
        Me.A102A_Label_Parameter_MaxLevel = New Label()
        Me.T207_ComboBox_Maxlevel = New ComboBox()
        Me.A102A_Label_Parameter_MinLevel = New Label()
        Me.T207_ComboBox_MinLevel = New ComboBox()
        Me.A102A_Label_Parameter_PowerOnLevel = New Label()
        Me.T207_ComboBox_PowerOnLevel = New ComboBox()
        Me.A102A_Label_Parameter_SystemFailureLevel = New Label()
        Me.T207_ComboBox_SystemFailureLevel = New ComboBox()
        Me.A102A_Label_Parameter_FadeTime = New Label()
        Me.T207_ComboBox_FadeTime = New ComboBox()
        Me.A102A_Label_Parameter_FadeRate = New Label()
        Me.T207_ComboBox_FadeRate = New ComboBox()
        Me.A102A_GroupBox_Scenes = New GroupBox()
        Me.T207_Button_Scene0 = New Button()
        Me.T207_ComboBox_Scene0 = New ComboBox()
        Me.T207_Button_Scene1 = New Button()
        Me.T207_ComboBox_Scene1 = New ComboBox()
        Me.T207_Button_Scene2 = New Button()
        Me.T207_ComboBox_Scene2 = New ComboBox()
        Me.T207_Button_Scene3 = New Button()
        Me.T207_ComboBox_Scene3 = New ComboBox()
        Me.T207_Button_Scene4 = New Button()
        Me.T207_ComboBox_Scene4 = New ComboBox()
        Me.T207_Button_Scene5 = New Button()
        Me.T207_ComboBox_Scene5 = New ComboBox()
        Me.T207_Button_Scene6 = New Button()
        Me.T207_ComboBox_Scene6 = New ComboBox()
        Me.T207_Button_Scene7 = New Button()
        Me.T207_ComboBox_Scene7 = New ComboBox()
        Me.T207_Button_Scene8 = New Button()
        Me.T207_ComboBox_Scene8 = New ComboBox()
        Me.T207_Button_Scene9 = New Button()
        Me.T207_ComboBox_Scene9 = New ComboBox()
        Me.T207_Button_Scene10 = New Button()
        Me.T207_ComboBox_Scene10 = New ComboBox()
        Me.T207_Button_Scene11 = New Button()
        Me.T207_ComboBox_Scene11 = New ComboBox()
        Me.T207_Button_Scene12 = New Button()
        Me.T207_ComboBox_Scene12 = New ComboBox()
        Me.T207_Button_Scene13 = New Button()
        Me.T207_ComboBox_Scene13 = New ComboBox()
        Me.T207_Button_Scene14 = New Button()
        Me.T207_ComboBox_Scene14 = New ComboBox()
        Me.T207_Button_Scene15 = New Button()
        Me.T207_ComboBox_Scene15 = New ComboBox()
        Me.A102A_T8_GroupBox_Level = New GroupBox()
        Me.A102A_T8_GroupBox_Level_Level = New Label()
        Me.T209_Label_Level = New Label()
        Me.T209_TrackBar_Level = New TrackBar()
        Me.A102A_T8_GroupBox_Level_Tc = New Label()
        Me.T209_Label_Tc = New Label()
        Me.T209_TrackBar_Tc = New TrackBar()
        Me.T209_Button_Send = New Button()
        Me.T209_Button_Off = New Button()
        Me.T209_Button_Min = New Button()
        Me.T209_Button_Max = New Button()
        Me.A102A_T8_GroupBox_Scenes = New GroupBox()
        Me.T209_Button_Scene0 = New Button()
        Me.T209_ComboBox_Scene0 = New ComboBox()
        Me.T209_ComboBox_Scene16 = New ComboBox()
        Me.T209_Button_Scene1 = New Button()
        Me.T209_ComboBox_Scene1 = New ComboBox()
        Me.T209_ComboBox_Scene17 = New ComboBox()
        Me.T209_Button_Scene2 = New Button()
        Me.T209_ComboBox_Scene2 = New ComboBox()
        Me.T209_ComboBox_Scene18 = New ComboBox()
        Me.T209_Button_Scene3 = New Button()
        Me.T209_ComboBox_Scene3 = New ComboBox()
        Me.T209_ComboBox_Scene19 = New ComboBox()
        Me.T209_Button_Scene4 = New Button()
        Me.T209_ComboBox_Scene4 = New ComboBox()
        Me.T209_ComboBox_Scene20 = New ComboBox()
        Me.T209_Button_Scene5 = New Button()
        Me.T209_ComboBox_Scene5 = New ComboBox()
        Me.T209_ComboBox_Scene21 = New ComboBox()
        Me.T209_Button_Scene6 = New Button()
        Me.T209_ComboBox_Scene6 = New ComboBox()
        Me.T209_ComboBox_Scene22 = New ComboBox()
        Me.T209_Button_Scene7 = New Button()
        Me.T209_ComboBox_Scene7 = New ComboBox()
        Me.T209_ComboBox_Scene23 = New ComboBox()
        Me.T209_Button_Scene8 = New Button()
        Me.T209_ComboBox_Scene8 = New ComboBox()
        Me.T209_ComboBox_Scene24 = New ComboBox()
        Me.T209_Button_Scene9 = New Button()
        Me.T209_ComboBox_Scene9 = New ComboBox()
        Me.T209_ComboBox_Scene25 = New ComboBox()
        Me.T209_Button_Scene10 = New Button()
        Me.T209_ComboBox_Scene10 = New ComboBox()
        Me.T209_ComboBox_Scene26 = New ComboBox()
        Me.T209_Button_Scene11 = New Button()
        Me.T209_ComboBox_Scene11 = New ComboBox()
        Me.T209_ComboBox_Scene27 = New ComboBox()
        Me.T209_Button_Scene12 = New Button()
        Me.T209_ComboBox_Scene12 = New ComboBox()
        Me.T209_ComboBox_Scene28 = New ComboBox()
        Me.T209_Button_Scene13 = New Button()
        Me.T209_ComboBox_Scene13 = New ComboBox()
        Me.T209_ComboBox_Scene29 = New ComboBox()
        Me.T209_Button_Scene14 = New Button()
        Me.T209_ComboBox_Scene14 = New ComboBox()
        Me.T209_ComboBox_Scene30 = New ComboBox()
        Me.T209_Button_Scene15 = New Button()
        Me.T209_ComboBox_Scene15 = New ComboBox()
        Me.T209_ComboBox_Scene31 = New ComboBox()
        Me.A102A_T8_GroupBox_Parameter = New GroupBox()
        Me.A102A_T8_Label_Parameter_MaxLevel = New Label()
        Me.T209_ComboBox_MaxLevel = New ComboBox()
        Me.A102A_T8_Label_Parameter_MinLevel = New Label()
        Me.T209_ComboBox_MinLevel = New ComboBox()
        Me.A102A_T8_Label_Parameter_PowerOnLevel = New Label()
        Me.T209_ComboBox_PowerOnLevel = New ComboBox()
        Me.A102A_T8_Label_Parameter_SystemFailureLevel = New Label()
        Me.T209_ComboBox_SystemFailureLevel = New ComboBox()
        Me.A102A_T8_Label_Parameter_FadeTime = New Label()
        Me.T209_ComboBox_FadeTime = New ComboBox()
        Me.A102A_T8_Label_Parameter_FadeRate = New Label()
        Me.T209_ComboBox_FadeRate = New ComboBox()
        Me.A102A_T8_Label_Parameter_Coolest = New Label()
        Me.T209_ComboBox_Coolest = New ComboBox()
        Me.A102A_T8_Label_Parameter_Warmest = New Label()
        Me.T209_ComboBox_Warmest = New ComboBox()
        Me.A102A_T8_Label_Parameter_CoolLED = New Label()
        Me.T209_ComboBox_CoolLed = New ComboBox()
        Me.A102A_T8_Label_Parameter_warmLED = New Label()
        Me.T209_ComboBox_WarmLed = New ComboBox()
        Me.A102A_T8_Label_Parameter_PowerOnTc = New Label()
        Me.T209_ComboBox_PowerOnTc = New ComboBox()
        Me.A102A_T8_Label_Parameter_SystemFailureTc = New Label()
        Me.T209_ComboBox_SystemFailureTc = New ComboBox()
        Me.A102A_GroupBox_Status_Status = New GroupBox()
        Me.Label180 = New Label()
        Me.Label_Status102_Gear_b0 = New Label()
        Me.Label182 = New Label()
        Me.Label_Status102_Gear_b1 = New Label()
        Me.Label186 = New Label()
        Me.Label_Status102_Gear_b2 = New Label()
        Me.Label190 = New Label()
        Me.Label_Status102_Gear_b3 = New Label()
        Me.Label200 = New Label()
        Me.Label_Status102_Gear_b4 = New Label()
        Me.Label204 = New Label()
        Me.Label_Status102_Gear_b5 = New Label()
        Me.Label210 = New Label()
        Me.Label_Status102_Gear_b6 = New Label()
        Me.Label212 = New Label()
        Me.Label_Status102_Gear_b7 = New Label()
        Me.TabControlT102AStatus = New TabControl()
        Me.TabControlT102AStatus_T1 = New TabPage()
        Me.TabControlT102AStatus_T6 = New TabPage()
        Me.TabControlT102AStatus_T7 = New TabPage()
        Me.TabControlT102AStatus_T8 = New TabPage()
        Me.TabControlT102AStatus_Tx = New TabPage()
        Me.Panel9 = New Panel()
        Me.A102A_GroupBox_Status_T1_OperationMode = New GroupBox()
        Me.Label114 = New Label()
        Me.Label_Status202_OperatingMode_b0 = New Label()
        Me.Label132 = New Label()
        Me.Label_Status202_OperatingMode_b1 = New Label()
        Me.Label140 = New Label()
        Me.Label_Status202_OperatingMode_b2 = New Label()
        Me.Label148 = New Label()
        Me.Label_Status202_OperatingMode_b3 = New Label()
        Me.Label152 = New Label()
        Me.Label_Status202_OperatingMode_b4 = New Label()
        Me.Label159 = New Label()
        Me.Label_Status202_OperatingMode_b5 = New Label()
        Me.Label165 = New Label()
        Me.Label_Status202_OperatingMode_b6 = New Label()
        Me.Label168 = New Label()
        Me.Label_Status202_OperatingMode_b7 = New Label()
        Me.A102A_GroupBox_Status_T1_EmLightStatus = New GroupBox()
        Me.Label178 = New Label()
        Me.Label_Status202_LightingStatus_b0 = New Label()
        Me.Label184 = New Label()
        Me.Label_Status202_LightingStatus_b1 = New Label()
        Me.Label192 = New Label()
        Me.Label_Status202_LightingStatus_b2 = New Label()
        Me.Label194 = New Label()
        Me.Label_Status202_LightingStatus_b3 = New Label()
        Me.Label198 = New Label()
        Me.Label_Status202_LightingStatus_b4 = New Label()
        Me.Label206 = New Label()
        Me.Label_Status202_LightingStatus_b5 = New Label()
        Me.Label219 = New Label()
        Me.Label_Status202_LightingStatus_b6 = New Label()
        Me.Label220 = New Label()
        Me.Label_Status202_LightingStatus_b7 = New Label()
        Me.A102A_GroupBox_Status_T1_Faults = New GroupBox()
        Me.Label241 = New Label()
        Me.Label_Status202_Faults_b0 = New Label()
        Me.Label243 = New Label()
        Me.Label_Status202_Faults_b1 = New Label()
        Me.Label245 = New Label()
        Me.Label_Status202_Faults_b2 = New Label()
        Me.Label250 = New Label()
        Me.Label_Status202_Faults_b3 = New Label()
        Me.Label252 = New Label()
        Me.Label_Status202_Faults_b4 = New Label()
        Me.Label254 = New Label()
        Me.Label_Status202_Faults_b5 = New Label()
        Me.Label257 = New Label()
        Me.Label_Status202_Faults_b6 = New Label()
        Me.Label258 = New Label()
        Me.Label_Status202_Faults_b7 = New Label()
        Me.A102A_GroupBox_Status_T1_AdditionalInfo = New GroupBox()
        Me.Label229 = New Label()
        Me.Label_Status202_RatedDuration = New Label()
        Me.Label231 = New Label()
        Me.Label_Status202_TotalLampBurningHours = New Label()
        Me.Label233 = New Label()
        Me.Label_Status202_LampBurningHours = New Label()
        Me.Label237 = New Label()
        Me.Label_Status202_TimeSpanDurationTest = New Label()
        Me.Label238 = New Label()
        Me.Label_Status202_BatteryChargingState = New Label()
        Me.T202_Button_ResetLampBurningHours = New Button()
        Me.A102A_GroupBox_Status_T7_Relais = New GroupBox()
        Me.Label27 = New Label()
        Me.Label_Status208_SwitchStatus_b2_3 = New Label()
        Me.A102A_GroupBox_DaliPS_Info = New GroupBox()
        Me.CheckBox_B250_EnablePS = New CheckBox()
        Me.A102A_Label_DaliPS_MaxCurrent = New Label()
        Me.Label_B250_Maximum_output_current = New Label()
        Me.A102A_Label_DaliPS_GuaranteedCurrent = New Label()
        Me.Label_B250_Guaranteed_output_current = New Label()
        Me.A102A_Label_DaliPS_Note = New Label()
        Me.A102A_GroupBox_Luminatire_Info = New GroupBox()
        Me.Label120 = New Label()
        Me.Label_B251_Luminaire_iden_num = New Label()
        Me.Label121 = New Label()
        Me.Label_B251_Luminaire_gtin = New Label()
        Me.Label122 = New Label()
        Me.Label_B251_CRI = New Label()
        Me.Label137 = New Label()
        Me.Label_B251_Nominal_light_output = New Label()
        Me.Label135 = New Label()
        Me.Label_B251_Nominal_maximum_AC_mains_voltage = New Label()
        Me.Label133 = New Label()
        Me.Label_B251_Nominal_minimum_AC_mains_voltage = New Label()
        Me.Label131 = New Label()
        Me.Label_B251_Power_at_minimum_dim_level = New Label()
        Me.Label129 = New Label()
        Me.Label_B251_Nominal_input_power = New Label()
        Me.Label127 = New Label()
        Me.Label_B251_Luminaire_Date = New Label()
        Me.Label125 = New Label()
        Me.Label_B251_Format_id = New Label()
        Me.Label123 = New Label()
        Me.Label_B251_Light_distribution = New Label()
        Me.Label147 = New Label()
        Me.Label_B251_Luminaire_identification = New Label()
        Me.Label145 = New Label()
        Me.Label_B251_Luminaire_body_colour = New Label()
        Me.Label143 = New Label()
        Me.Label_B251_Light_distribution_type = New Label()
        Me.Label141 = New Label()
        Me.Label_B251_CCT = New Label()
        Me.Label138 = New Label()
        Me.Label_B251_Customer_stocking_number = New Label()
        Me.Label128 = New Label()
        Me.Label_B251_OEM_name = New Label()
        Me.Label124 = New Label()
        Me.Label_B251_Lamp_current_max = New Label()
        Me.A102A_GroupBox_Energy_Info = New GroupBox()
        Me.Label154 = New Label()
        Me.Label_B252_Active_Energy = New Label()
        Me.Label156 = New Label()
        Me.Label_B252_Active_Energy_Load_side = New Label()
        Me.Label158 = New Label()
        Me.Label_B252_Apparent_Energy = New Label()
        Me.Label166 = New Label()
        Me.Label_B252_Active_Power = New Label()
        Me.Label169 = New Label()
        Me.Label_B252_Active_Power_Load_side = New Label()
        Me.Label170 = New Label()
        Me.Label_B252_Apparent_Power = New Label()
        Me.A102A_GroupBox_Diagnostic_Driver = New GroupBox()
        Me.Label113 = New Label()
        Me.Label_B253_Operating_time = New Label()
        Me.Label119 = New Label()
        Me.Label_B253_Start_counter = New Label()
        Me.Label130 = New Label()
        Me.Label_B253_Supply_voltage = New Label()
        Me.Label142 = New Label()
        Me.Label_B253_Supply_voltage_frequency = New Label()
        Me.Label146 = New Label()
        Me.Label_B253_Powerfactor = New Label()
        Me.Label149 = New Label()
        Me.Label_B253_Overall_failure_condition = New Label()
        Me.Label151 = New Label()
        Me.Label_B253_Overall_failure_condition_counter = New Label()
        Me.Label153 = New Label()
        Me.Label_B253_Supply_undervoltage = New Label()
        Me.Label157 = New Label()
        Me.Label_B253_Supply_undervoltage_counter = New Label()
        Me.Label160 = New Label()
        Me.Label_B253_Supply_overvoltage = New Label()
        Me.Label162 = New Label()
        Me.Label_B253_Supply_overvoltage_counter = New Label()
        Me.Label164 = New Label()
        Me.Label_B253_Output_power_limitation = New Label()
        Me.Label167 = New Label()
        Me.Label_B253_Output_power_limitation_counter = New Label()
        Me.Label172 = New Label()
        Me.Label_B253_Thermal_derating = New Label()
        Me.Label175 = New Label()
        Me.Label_B253_Thermal_derating_counter = New Label()
        Me.Label176 = New Label()
        Me.Label_B253_Thermal_shutdown = New Label()
        Me.Label177 = New Label()
        Me.Label_B253_Thermal_shutdown_counter = New Label()
        Me.Label134 = New Label()
        Me.Label_B253_Temperature = New Label()
        Me.Label139 = New Label()
        Me.Label_B253_Output_current_percentage = New Label()
        Me.A102A_GroupBox_Diagnostic_Lightsource = New GroupBox()
        Me.Label183 = New Label()
        Me.Label_B253_Light_Start_counter_resettable = New Label()
        Me.Label185 = New Label()
        Me.Label_B253_Light_Start_counter = New Label()
        Me.Label187 = New Label()
        Me.Label_B253_Light_On_time_resettable = New Label()
        Me.Label189 = New Label()
        Me.Label_B253_Light_On_time = New Label()
        Me.Label191 = New Label()
        Me.Label_B253_Light_Light_source_voltage = New Label()
        Me.Label195 = New Label()
        Me.Label_B253_Light_Light_source_current = New Label()
        Me.Label197 = New Label()
        Me.Label_B253_Light_Overall_failure_condition = New Label()
        Me.Label199 = New Label()
        Me.Label_B253_Light_Overall_failure_condition_counter = New Label()
        Me.Label201 = New Label()
        Me.Label_B253_Light_Short_circuit = New Label()
        Me.Label203 = New Label()
        Me.Label_B253_Light_Short_circuit_counter = New Label()
        Me.Label205 = New Label()
        Me.Label_B253_Light_Open_circuit = New Label()
        Me.Label207 = New Label()
        Me.Label_B253_Light_Open_circuit_counter = New Label()
        Me.Label209 = New Label()
        Me.Label_B253_Light_Thermal_derating = New Label()
        Me.Label211 = New Label()
        Me.Label_B253_Light_Thermal_derating_counter = New Label()
        Me.Label213 = New Label()
        Me.Label_B253_Light_Thermal_shutdown = New Label()
        Me.Label216 = New Label()
        Me.Label_B253_Light_Thermal_shutdown_counter = New Label()
        Me.Label217 = New Label()
        Me.Label_B253_Light_Temperature = New Label()
        Me.A102A_GroupBox_Diagnostic_Luminaire = New GroupBox()
        Me.Label236 = New Label()
        Me.Label_B253_Controlgear_reference_temp = New Label()
        Me.Label247 = New Label()
        Me.Label_B253_Median_useful_Lightsource_starts = New Label()
        Me.Label248 = New Label()
        Me.Label_B253_Median_useful_Luminaire_life = New Label()
        Me.A102A_GroupBox_Diagnostic_TestSettings = New GroupBox()
        Me.T202_Button_Identify = New Button()
        Me.A102A_Label_Em_RetainedTime = New Label()
        Me.Panel147 = New Panel()
        Me.T202_TextBox_ProlongTime = New TextBox()
        Me.T202_Label_ProlongTime = New Label()
        Me.A102A_GroupBox_Diagnostic_AdditionalOperatingMode = New GroupBox()
        Me.T202_Button_GotoInhibitMode = New Button()
        Me.T202_Button_GotoRestMode = New Button()
        Me.T202_Button_TerminateInhibitRestMode = New Button()
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode = New GroupBox()
        Me.A102A_Label_Em_EmMode_Upper = New Label()
        Me.T202_TextBox_EmergencyMaxLevel = New TextBox()
        Me.A102A_Label_Em_EmMode_Lower = New Label()
        Me.T202_TextBox_EmergencyMinLevel = New TextBox()
        Me.A102A_Label_Em_EmMode_Intensity = New Label()
        Me.T202_TextBox_EmergencyLevel = New TextBox()
        Me.A102A_GroupBox_Diagnostic_FunctionTest = New GroupBox()
        Me.A102A_Label_Em_Function_IntervalTime = New Label()
        Me.T202_TextBox_FunctionInterval = New TextBox()
        Me.A102A_Label_Em_Function_IntervalTimeDays = New Label()
        Me.A102A_Label_Em_Function_NextStartTime = New Label()
        Me.T202_Label_FunctionNextTestHours = New Label()
        Me.A102A_Label_Em_Function_NextStartTimeHours = New Label()
        Me.T202_Button_FunctionStart = New Button()
        Me.T202_Button_FunctionStop = New Button()
        Me.A102A_GroupBox_Diagnostic_DurationTest = New GroupBox()
        Me.A102A_Label_Em_Duration_IntervalTime = New Label()
        Me.T202_TextBox_DurationInterval = New TextBox()
        Me.A102A_Label_Em_Duration_IntervalTimeWeeks = New Label()
        Me.A102A_Label_Em_Duration_NextStartTime = New Label()
        Me.T202_Label_DurationNextTestHours = New Label()
        Me.A102A_Label_Em_Duration_NextStartTimeHours = New Label()
        Me.A102A_Label_Em_Duration_MaxTestDelay = New Label()
        Me.Panel10 = New Panel()
        Me.T202_TextBox_TestDelayTime = New TextBox()
        Me.T202_Label_TestDelayTime = New Label()
        Me.T202_Button_DurationStart = New Button()
        Me.T202_Button_DurationStop = New Button()
        Me.A102A_GroupBox_Relais_BrightenSwitchOn = New GroupBox()
        Me.T208_CheckBox_DimUpSwitchOn = New CheckBox()
        Me.T208_Label_Level_1 = New Label()
        Me.T208_TrackBar_Level_1 = New TrackBar()
        Me.T208_CheckBox_DimDownSwitchOff = New CheckBox()
        Me.T208_Label_Level_2 = New Label()
        Me.T208_TrackBar_Level_2 = New TrackBar()
        Me.A102A_GroupBox_Relais_BrightenSwitchOff = New GroupBox()
        Me.T208_CheckBox_DimUpSwitchOff = New CheckBox()
        Me.T208_Label_Level_3 = New Label()
        Me.T208_TrackBar_Level_3 = New TrackBar()
        Me.T208_CheckBox_DimDownSwitchOn = New CheckBox()
        Me.T208_Label_Level_4 = New Label()
        Me.T208_TrackBar_Level_4 = New TrackBar()
        Me.TabControlT103 = New TabControl()
        Me.PanelT103 = New Panel()
        Me.A103_GroupBox_Info = New GroupBox()
        Me.A103_Label_Info_Product = New Label()
        Me.T103_Label_Product = New Label()
        Me.A103_Label_Info_Manufacturer = New Label()
        Me.T103_Label_Manufacturer = New Label()
        Me.A103_Label_Info_ArticleNumber = New Label()
        Me.T103_Label_ArticleNumber = New Label()
        Me.A103_Label_Info_DeviceType = New Label()
        Me.T103_Label_DeviceType = New Label()
        Me.A103_Label_Info_DaliVersion = New Label()
        Me.T103_Label_DaliVersion = New Label()
        Me.A103_Label_Info_Gtin = New Label()
        Me.T103_Label_Gtin = New Label()
        Me.A103_Label_Info_ShortAddress = New Label()
        Me.T103_ComboBox_ShortAddr = New ComboBox()
        Me.T103_Button_SetShortAddr = New Button()
        Me.T103_Button_DelShortAddr = New Button()
        Me.A103_GroupBox_Groups = New GroupBox()
        Me.T103_Button_Group0 = New Button()
        Me.T103_Button_Group1 = New Button()
        Me.T103_Button_Group2 = New Button()
        Me.T103_Button_Group3 = New Button()
        Me.T103_Button_Group4 = New Button()
        Me.T103_Button_Group5 = New Button()
        Me.T103_Button_Group6 = New Button()
        Me.T103_Button_Group7 = New Button()
        Me.T103_Button_Group8 = New Button()
        Me.T103_Button_Group9 = New Button()
        Me.T103_Button_Group10 = New Button()
        Me.T103_Button_Group11 = New Button()
        Me.T103_Button_Group12 = New Button()
        Me.T103_Button_Group13 = New Button()
        Me.T103_Button_Group14 = New Button()
        Me.T103_Button_Group15 = New Button()
        Me.T103_Button_Group16 = New Button()
        Me.T103_Button_Group17 = New Button()
        Me.T103_Button_Group18 = New Button()
        Me.T103_Button_Group19 = New Button()
        Me.T103_Button_Group20 = New Button()
        Me.T103_Button_Group21 = New Button()
        Me.T103_Button_Group22 = New Button()
        Me.T103_Button_Group23 = New Button()
        Me.T103_Button_Group24 = New Button()
        Me.T103_Button_Group25 = New Button()
        Me.T103_Button_Group26 = New Button()
        Me.T103_Button_Group27 = New Button()
        Me.T103_Button_Group28 = New Button()
        Me.T103_Button_Group29 = New Button()
        Me.T103_Button_Group30 = New Button()
        Me.T103_Button_Group31 = New Button()
        Me.T103_PictureBox = New PictureBox()
        Me.TabControlT103_T3x = New TabPage()
        Me.TabControlT103_Switch = New TabPage()
        Me.TabControlT103_SwitchB = New TabPage()
        Me.TabControlT103_Rot = New TabPage()
        Me.TabControlT103_RotSwitch = New TabPage()
        Me.TabControlT103_Pir = New TabPage()
        Me.T3xTabControl = New TabControl()
        Me.TabControlT103T3x_General = New TabPage()
        Me.T3x_CheckBox_PowerCycEnable = New CheckBox()
        Me.T3x_CheckBox_AppCtrlEnable = New CheckBox()
        Me.TabControlT103Switch = New TabControl()
        Me.TabControlT103Switch_General = New TabPage()
        Me.Switch_CheckBox_PowerCycEnable = New CheckBox()
        Me.Switch_CheckBox_AppCtrlEnable = New CheckBox()
        Me.TabControlT103Switch_Application = New TabPage()
        Me.TabControlT103SwitchApp = New TabControl()
        Me.TabControlT103SwitchApp_Button1 = New TabPage()
        Me.TabControlT103SwitchApp_Button2 = New TabPage()
        Me.TabControlT103SwitchApp_Button3 = New TabPage()
        Me.TabControlT103SwitchApp_Button4 = New TabPage()
        Me.Panel2 = New Panel()
        Me.A103_GroupBox_Switch_App_Command = New GroupBox()
        Me.A103_Label_Switch_App_ShortPress = New Label()
        Me.Switch_ComboBox_CommShort1 = New ComboBox()
        Me.Switch_ComboBox_CommShort2 = New ComboBox()
        Me.A103_Label_Switch_App_LongPress = New Label()
        Me.Switch_ComboBox_CommLong1 = New ComboBox()
        Me.Switch_ComboBox_CommLong2 = New ComboBox()
        Me.A103_GroupBox_Switch_App_DestAddress = New GroupBox()
        Me.Label41 = New Label()
        Me.Switch_ComboBox_DesAddr1 = New ComboBox()
        Me.Label43 = New Label()
        Me.Switch_ComboBox_DesAddr2 = New ComboBox()
        Me.Label48 = New Label()
        Me.Switch_ComboBox_DesAddr3 = New ComboBox()
        Me.Label49 = New Label()
        Me.Switch_ComboBox_DesAddr4 = New ComboBox()
        Me.TabControlT103SwitchB = New TabControl()
        Me.TabControlT103SwitchB_General = New TabPage()
        Me.Switch_B_CheckBox_PowerCycEnable = New CheckBox()
        Me.Switch_B_CheckBox_AppCtrlEnable = New CheckBox()
        Me.TabControlT103SwitchB_Application = New TabPage()
        Me.TabControlT103SwitchBApp = New TabControl()
        Me.TabControlT103SwitchBApp_Button1 = New TabPage()
        Me.TabControlT103SwitchBApp_Button2 = New TabPage()
        Me.TabControlT103SwitchBApp_Button3 = New TabPage()
        Me.TabControlT103SwitchBApp_Button4 = New TabPage()
        Me.TabControlT103SwitchBApp_Button5 = New TabPage()
        Me.TabControlT103SwitchBApp_Button6 = New TabPage()
        Me.TabControlT103SwitchBApp_Button7 = New TabPage()
        Me.TabControlT103SwitchBApp_Button8 = New TabPage()
        Me.Panel5 = New Panel()
        Me.A103_GroupBox_SwitchB_App_Command = New GroupBox()
        Me.Switch_B_Label_CommShort_A = New Label()
        Me.A103_Label_SwitchB_App_ShortPress = New Label()
        Me.Switch_B_ComboBox_CommShort1 = New ComboBox()
        Me.Switch_B_ComboBox_CommShort2 = New ComboBox()
        Me.Switch_B_Label_CommLong_C = New Label()
        Me.A103_Label_SwitchB_App_LongPress = New Label()
        Me.Switch_B_ComboBox_CommLong1 = New ComboBox()
        Me.Switch_B_ComboBox_CommLong2 = New ComboBox()
        Me.Switch_B_Panel_ToggleAB = New Panel()
        Me.Switch_B_CheckBox_ToggleAB = New CheckBox()
        Me.Switch_B_Panel_ToggleCD = New Panel()
        Me.Switch_B_CheckBox_ToggleCD = New CheckBox()
        Me.GroupBox28 = New GroupBox()
        Me.Switch_B_Panel_CommandB = New Panel()
        Me.Switch_B_Label_CommShort_B = New Label()
        Me.Switch_B_ComboBox_CommShort3 = New ComboBox()
        Me.Switch_B_ComboBox_CommShort4 = New ComboBox()
        Me.Switch_B_Panel_CommandD = New Panel()
        Me.Switch_B_Label_CommLong_D = New Label()
        Me.Switch_B_ComboBox_CommLong3 = New ComboBox()
        Me.Switch_B_ComboBox_CommLong4 = New ComboBox()
        Me.A103_GroupBox_SwitchB_App_DestAddress = New GroupBox()
        Me.Label94 = New Label()
        Me.Switch_B_ComboBox_DesAddr1 = New ComboBox()
        Me.Label93 = New Label()
        Me.Switch_B_ComboBox_DesAddr2 = New ComboBox()
        Me.Label92 = New Label()
        Me.Switch_B_ComboBox_DesAddr3 = New ComboBox()
        Me.Label91 = New Label()
        Me.Switch_B_ComboBox_DesAddr4 = New ComboBox()
        Me.TabControlT103Rot = New TabControl()
        Me.TabControlT103Rot_Genenal = New TabPage()
        Me.Rot_CheckBox_PowerCycEnable = New CheckBox()
        Me.Rot_CheckBox_AppCtrlEnable = New CheckBox()
        Me.TabControlT103Rot_Application = New TabPage()
        Me.TabControl7 = New TabControl()
        Me.Rot_TabPage_Press = New TabPage()
        Me.Rot_Radio_PressOnOff = New RadioButton()
        Me.Rot_Radio_PressLuxTc = New RadioButton()
        Me.Rot_TabPage_Rotate = New TabPage()
        Me.A103_Label_Rot_App_LevelStep = New Label()
        Me.Rot_ComboBox_LevelStep = New ComboBox()
        Me.A103_Label_Rot_App_MinLevel = New Label()
        Me.Rot_ComboBox_MinLevel = New ComboBox()
        Me.A103_Label_Rot_App_TcStep = New Label()
        Me.Rot_ComboBox_TcStep = New ComboBox()
        Me.A103_Label_Rot_App_Coolest = New Label()
        Me.Rot_ComboBox_Coolest = New ComboBox()
        Me.A103_Label_Rot_App_Warmest = New Label()
        Me.Rot_ComboBox_Warmest = New ComboBox()
        Me.Rot_TabPage_PowerON = New TabPage()
        Me.A103_Label_Rot_App_SyncLevel = New Label()
        Me.Rot_ComboBox_SyncLevel = New ComboBox()
        Me.A103_Label_Rot_App_SyncTc = New Label()
        Me.Rot_ComboBox_SyncTc = New ComboBox()
        Me.A103_Label_Rot_App_SyncFadetime = New Label()
        Me.Rot_ComboBox_SyncFadetime = New ComboBox()
        Me.Rot_CheckBox_SyncLevelTc = New CheckBox()
        Me.Rot_CheckBox_SyncDimSpeed = New CheckBox()
        Me.panel3 = New Panel()
        Me.A103_GroupBox_Rot_App_DestAddress = New GroupBox()
        Me.label56 = New Label()
        Me.Rot_ComboBox_DesAddr1 = New ComboBox()
        Me.label55 = New Label()
        Me.Rot_ComboBox_DesAddr2 = New ComboBox()
        Me.label54 = New Label()
        Me.Rot_ComboBox_DesAddr3 = New ComboBox()
        Me.label53 = New Label()
        Me.Rot_ComboBox_DesAddr4 = New ComboBox()
        Me.TabControlT103RotSwitch = New TabControl()
        Me.TabControlT103RotSwitch_General = New TabPage()
        Me.RotSwitch_CheckBox_PowerCycEnable = New CheckBox()
        Me.RotSwitch_CheckBox_AppCtrlEnable = New CheckBox()
        Me.TabControlT103RotSwitch_Application = New TabPage()
        Me.TabControl11 = New TabControl()
        Me.TabPage19 = New TabPage()
        Me.RotSwitch_Radio_PressOnOff = New RadioButton()
        Me.RotSwitch_Radio_PressLuxTc = New RadioButton()
        Me.TabPage20 = New TabPage()
        Me.Label105 = New Label()
        Me.RotSwitch_ComboBox_LevelStep = New ComboBox()
        Me.Label104 = New Label()
        Me.RotSwitch_ComboBox_MinLevel = New ComboBox()
        Me.Label108 = New Label()
        Me.RotSwitch_ComboBox_TcStep = New ComboBox()
        Me.Label107 = New Label()
        Me.RotSwitch_ComboBox_Coolest = New ComboBox()
        Me.Label106 = New Label()
        Me.RotSwitch_ComboBox_Warmest = New ComboBox()
        Me.TabPage21 = New TabPage()
        Me.Label109 = New Label()
        Me.RotSwitch_ComboBox_SyncLevel = New ComboBox()
        Me.Label110 = New Label()
        Me.RotSwitch_ComboBox_SyncTc = New ComboBox()
        Me.Label111 = New Label()
        Me.RotSwitch_ComboBox_SyncFadetime = New ComboBox()
        Me.RotSwitch_CheckBox_SyncLevelTc = New CheckBox()
        Me.RotSwitch_CheckBox_SyncDimSpeed = New CheckBox()
        Me.Panel7 = New Panel()
        Me.GroupBox26 = New GroupBox()
        Me.Label103 = New Label()
        Me.RotSwitch_ComboBox_DesAddr1 = New ComboBox()
        Me.Label102 = New Label()
        Me.RotSwitch_ComboBox_DesAddr2 = New ComboBox()
        Me.Label101 = New Label()
        Me.RotSwitch_ComboBox_DesAddr3 = New ComboBox()
        Me.Label100 = New Label()
        Me.RotSwitch_ComboBox_DesAddr4 = New ComboBox()
        Me.GroupBoxRotSwitchApp2 = New GroupBox()
        Me.TabControlT103RotSwitchApp = New TabControl()
        Me.TabControlT103RotSwitchApp_Button1 = New TabPage()
        Me.TabControlT103RotSwitchApp_Button2 = New TabPage()
        Me.TabControlT103RotSwitchApp_Button3 = New TabPage()
        Me.TabControlT103RotSwitchApp_Button4 = New TabPage()
        Me.TabControlT103RotSwitchApp_Button5 = New TabPage()
        Me.TabControlT103RotSwitchApp_Button6 = New TabPage()
        Me.TabControlT103RotSwitchApp_Button7 = New TabPage()
        Me.TabControlT103RotSwitchApp_Button8 = New TabPage()
        Me.Panel6 = New Panel()
        Me.GroupBox19 = New GroupBox()
        Me.Label95 = New Label()
        Me.RotSwitch_ComboBox_CommShort1 = New ComboBox()
        Me.RotSwitch_ComboBox_CommShort2 = New ComboBox()
        Me.Label68 = New Label()
        Me.RotSwitch_ComboBox_CommLong1 = New ComboBox()
        Me.RotSwitch_ComboBox_CommLong2 = New ComboBox()
        Me.GroupBox25 = New GroupBox()
        Me.Label99 = New Label()
        Me.RotSwitch_ComboBox_DesAddr5 = New ComboBox()
        Me.Label98 = New Label()
        Me.RotSwitch_ComboBox_DesAddr6 = New ComboBox()
        Me.Label97 = New Label()
        Me.RotSwitch_ComboBox_DesAddr7 = New ComboBox()
        Me.Label96 = New Label()
        Me.RotSwitch_ComboBox_DesAddr8 = New ComboBox()
        Me.tabControlT103Pir = New TabControl()
        Me.TabControlT103Pir_General = New TabPage()
        Me.Pir_CheckBox_PowerCycEnable = New CheckBox()
        Me.Pir_CheckBox_AppCtrlEnable = New CheckBox()
        Me.TabControlT103Pir_Application = New TabPage()
        Me.A103_GroupBox_Pir_App_Motion = New GroupBox()
        Me.A103_Label_Pir_App_RunOnTime = New Label()
        Me.Pir_ComboBox_RunOnTime_Min = New ComboBox()
        Me.Label3 = New Label()
        Me.Pir_ComboBox_RunOnTime_Sec = New ComboBox()
        Me.Label8 = New Label()
        Me.A103_Label_Pir_App_Fadetime = New Label()
        Me.Pir_ComboBox_Fadetime = New ComboBox()
        Me.A103_Label_Pir_App_DelayOffTime = New Label()
        Me.Pir_ComboBox_DelayOffTime_Min = New ComboBox()
        Me.Label74 = New Label()
        Me.Pir_ComboBox_DelayOffTime_Sec = New ComboBox()
        Me.Label80 = New Label()
        Me.A103_Label_Pir_App_PresenceLevel = New Label()
        Me.Pir_ComboBox_PresenceLevel = New ComboBox()
        Me.A103_Label_Pir_App_AbsenceLevel = New Label()
        Me.Pir_ComboBox_AbsenceLevel = New ComboBox()
        Me.A103_Label_Pir_App_Sensitivity = New Label()
        Me.Pir_ComboBox_Sensitivity = New ComboBox()
        Me.Pir_CheckBox_NeverOff = New CheckBox()
        Me.A103_GroupBox_Pir_App_Light = New GroupBox()
        Me.Pir_CheckBox_EnableSensor = New CheckBox()
        Me.Pir_ComboBox_LihtControl = New ComboBox()
        Me.Pir_TextBox_LihtControl = New TextBox()
        Me.Pir_Label_LightLevel = New Label()
        Me.Pir_Button_RefreshLightLevel = New Button()
        Me.Pir_CheckBox_PowerUpSync = New CheckBox()
        Me.Pir_CheckBox_StatusLed = New CheckBox()
        Me.panel4 = New Panel()
        Me.A103_GroupBox_Pir_App_DestAddress = New GroupBox()
        Me.label66 = New Label()
        Me.Pir_ComboBox_DesAddr1 = New ComboBox()
        Me.label65 = New Label()
        Me.Pir_ComboBox_DesAddr2 = New ComboBox()
        Me.label64 = New Label()
        Me.Pir_ComboBox_DesAddr3 = New ComboBox()
        Me.label63 = New Label()
        Me.Pir_ComboBox_DesAddr4 = New ComboBox()
        Me.TabControlT103Pir_Inputs = New TabPage()
        Me.Pir_CheckBox_EnableOverrideInput = New CheckBox()
        Me.Pir_CheckBox_InvertedInput = New CheckBox()
        Me.Pir_CheckBox_IgnoreSensorInput = New CheckBox()
        Me.Pir_CheckBox_SendCommand = New CheckBox()
        Me.Pir_RadioButton_Movement = New RadioButton()
        Me.Pir_RadioButton_NoMovement = New RadioButton()
        Me.Pir_RadioButton_KeepCurrentState = New RadioButton()
        Me.Pir_TextBox_ActivationTime1 = New TextBox()
        Me.Pir_TextBox_ActivationTime0 = New TextBox()
        Me.Localize_Label_PhysicalSelectionList = New Label()
        Me.Localize_ListBox = New ListBox()
        Me.Localize_Button_Goto = New Button()
        Me.Localize_Button_Clear = New Button()
        Me.RichTextBoxDebug = New RichTextBox()
        Me.Button1 = New Button()
        Me.ButtonDebug1 = New Button()
        Me.ButtonDebug2 = New Button()
        Me.ContextMenuStrip1 = New ContextMenuStrip(Me._components)
        Me.ToolStripMenuItem_Collapse = New ToolStripMenuItem()
        Me.ToolStripMenuItem_Expand = New ToolStripMenuItem()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.ToolStripMenuItem_About = New ToolStripMenuItem()
        Me.ContextMenuStrip_Language = New ContextMenuStrip(Me._components)
        Me.ToolStripMenuItem1 = New ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New ToolStripMenuItem()
        Me.ImageListType = New ImageList(Me._components)
        Me.AdapterPort = New System.IO.Ports.SerialPort(Me._components)
        Me.APP_PanelTitle.SuspendLayout()
        Me.PanelWaitCircle.SuspendLayout()
        Me.TabControlForm.SuspendLayout()
        Me.App_TabPage_Home.SuspendLayout()
        Me.App_TabPage_Controller.SuspendLayout()
        Me.App_TabPage_Group102.SuspendLayout()
        Me.App_TabPage_Addr102.SuspendLayout()
        Me.App_TabPage_Addr103.SuspendLayout()
        Me.App_TabPage_Localize.SuspendLayout()
        Me.App_TabPage_Demo.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.PanelCtrl.SuspendLayout()
        Me.Ctrl_GroupBox_Address.SuspendLayout()
        Me.Ctrl_GroupBox_Info.SuspendLayout()
        Me.Ctrl_TabPage_Gear.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Ctrl_GroupBox_Level.SuspendLayout()
        Me.Ctrl_GroupBox_Parameter.SuspendLayout()
        Me.Ctrl_GroupBox_Gears_FactorySetting.SuspendLayout()
        Me.Ctrl_TabPage_Device.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Ctrl_GroupBox_Devices_FactorySetting.SuspendLayout()
        Me.G102_GroupBox_Level.SuspendLayout()
        Me.G102_GroupBox_Parameter.SuspendLayout()
        Me.TabControlT102.SuspendLayout()
        Me.PanelT102.SuspendLayout()
        Me.A102_GroupBox_Info.SuspendLayout()
        Me.A102_GroupBox_Groups.SuspendLayout()
        Me.TabControlT102_A.SuspendLayout()
        Me.TabControlT102A.SuspendLayout()
        Me.TabControlT102A_General.SuspendLayout()
        Me.TabControlT102A_Status.SuspendLayout()
        Me.TabControlT102A_B250.SuspendLayout()
        Me.TabControlT102A_B251.SuspendLayout()
        Me.TabControlT102A_B252.SuspendLayout()
        Me.TabControlT102A_B253.SuspendLayout()
        Me.TabControlT102A_EM.SuspendLayout()
        Me.TabControlT102A_Relais.SuspendLayout()
        Me.TabControlT102AGeneral.SuspendLayout()
        Me.TabControlT102AGeneral_T6.SuspendLayout()
        Me.TabControlT102AGeneral_T8.SuspendLayout()
        Me.A102A_GroupBox_Level.SuspendLayout()
        Me.T102_Panel_Log_Linear.SuspendLayout()
        Me.A102A_GroupBox_Parameter.SuspendLayout()
        Me.A102A_GroupBox_Scenes.SuspendLayout()
        Me.A102A_T8_GroupBox_Level.SuspendLayout()
        Me.A102A_T8_GroupBox_Scenes.SuspendLayout()
        Me.A102A_T8_GroupBox_Parameter.SuspendLayout()
        Me.A102A_GroupBox_Status_Status.SuspendLayout()
        Me.TabControlT102AStatus.SuspendLayout()
        Me.TabControlT102AStatus_T1.SuspendLayout()
        Me.TabControlT102AStatus_T7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.A102A_GroupBox_Status_T1_OperationMode.SuspendLayout()
        Me.A102A_GroupBox_Status_T1_EmLightStatus.SuspendLayout()
        Me.A102A_GroupBox_Status_T1_Faults.SuspendLayout()
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.SuspendLayout()
        Me.A102A_GroupBox_Status_T7_Relais.SuspendLayout()
        Me.A102A_GroupBox_DaliPS_Info.SuspendLayout()
        Me.A102A_GroupBox_Luminatire_Info.SuspendLayout()
        Me.A102A_GroupBox_Energy_Info.SuspendLayout()
        Me.A102A_GroupBox_Diagnostic_Driver.SuspendLayout()
        Me.A102A_GroupBox_Diagnostic_Lightsource.SuspendLayout()
        Me.A102A_GroupBox_Diagnostic_Luminaire.SuspendLayout()
        Me.A102A_GroupBox_Diagnostic_TestSettings.SuspendLayout()
        Me.Panel147.SuspendLayout()
        Me.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.SuspendLayout()
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.SuspendLayout()
        Me.A102A_GroupBox_Diagnostic_FunctionTest.SuspendLayout()
        Me.A102A_GroupBox_Diagnostic_DurationTest.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.SuspendLayout()
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.SuspendLayout()
        Me.TabControlT103.SuspendLayout()
        Me.PanelT103.SuspendLayout()
        Me.A103_GroupBox_Info.SuspendLayout()
        Me.A103_GroupBox_Groups.SuspendLayout()
        Me.TabControlT103_T3x.SuspendLayout()
        Me.TabControlT103_Switch.SuspendLayout()
        Me.TabControlT103_SwitchB.SuspendLayout()
        Me.TabControlT103_Rot.SuspendLayout()
        Me.TabControlT103_RotSwitch.SuspendLayout()
        Me.TabControlT103_Pir.SuspendLayout()
        Me.T3xTabControl.SuspendLayout()
        Me.TabControlT103T3x_General.SuspendLayout()
        Me.TabControlT103Switch.SuspendLayout()
        Me.TabControlT103Switch_General.SuspendLayout()
        Me.TabControlT103Switch_Application.SuspendLayout()
        Me.TabControlT103SwitchApp.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.A103_GroupBox_Switch_App_Command.SuspendLayout()
        Me.A103_GroupBox_Switch_App_DestAddress.SuspendLayout()
        Me.TabControlT103SwitchB.SuspendLayout()
        Me.TabControlT103SwitchB_General.SuspendLayout()
        Me.TabControlT103SwitchB_Application.SuspendLayout()
        Me.TabControlT103SwitchBApp.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.A103_GroupBox_SwitchB_App_Command.SuspendLayout()
        Me.Switch_B_Panel_ToggleAB.SuspendLayout()
        Me.Switch_B_Panel_ToggleCD.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.Switch_B_Panel_CommandB.SuspendLayout()
        Me.Switch_B_Panel_CommandD.SuspendLayout()
        Me.A103_GroupBox_SwitchB_App_DestAddress.SuspendLayout()
        Me.TabControlT103Rot.SuspendLayout()
        Me.TabControlT103Rot_Genenal.SuspendLayout()
        Me.TabControlT103Rot_Application.SuspendLayout()
        Me.TabControl7.SuspendLayout()
        Me.Rot_TabPage_Press.SuspendLayout()
        Me.Rot_TabPage_Rotate.SuspendLayout()
        Me.Rot_TabPage_PowerON.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.A103_GroupBox_Rot_App_DestAddress.SuspendLayout()
        Me.TabControlT103RotSwitch.SuspendLayout()
        Me.TabControlT103RotSwitch_General.SuspendLayout()
        Me.TabControlT103RotSwitch_Application.SuspendLayout()
        Me.TabControl11.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBoxRotSwitchApp2.SuspendLayout()
        Me.TabControlT103RotSwitchApp.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.tabControlT103Pir.SuspendLayout()
        Me.TabControlT103Pir_General.SuspendLayout()
        Me.TabControlT103Pir_Application.SuspendLayout()
        Me.A103_GroupBox_Pir_App_Motion.SuspendLayout()
        Me.A103_GroupBox_Pir_App_Light.SuspendLayout()
        Me.panel4.SuspendLayout()
        Me.A103_GroupBox_Pir_App_DestAddress.SuspendLayout()
        Me.TabControlT103Pir_Inputs.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip_Language.SuspendLayout()
        Me.SuspendLayout()
        Me.ContextMenuStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripMenuItem_Collapse, Me.ToolStripMenuItem_Expand, Me.ToolStripSeparator1, Me.ToolStripMenuItem_About})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ToolStripMenuItem_Collapse.Name = "ToolStripMenuItem_Collapse"
        Me.ToolStripMenuItem_Expand.Name = "ToolStripMenuItem_Expand"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripMenuItem_About.Name = "ToolStripMenuItem_About"
        Me.ContextMenuStrip_Language.Items.AddRange(New ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip_Language.Name = "ContextMenuStrip_Language"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Language 1"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Language 2"
        Me.App_TreeView_Device.ContextMenuStrip = Me.ContextMenuStrip1
        Me.App_TreeView_Device.Dock = DockStyle.Left
        Me.App_TreeView_Device.Name = "App_TreeView_Device"
        Me.App_TreeView_Device.Size = New Size(250, 704)
        Me.TabControlForm.Controls.Add(Me.App_TabPage_Home)
        Me.TabControlForm.Controls.Add(Me.App_TabPage_Controller)
        Me.TabControlForm.Controls.Add(Me.App_TabPage_Group102)
        Me.TabControlForm.Controls.Add(Me.App_TabPage_Group103)
        Me.TabControlForm.Controls.Add(Me.App_TabPage_Addr102)
        Me.TabControlForm.Controls.Add(Me.App_TabPage_Addr103)
        Me.TabControlForm.Controls.Add(Me.App_TabPage_Localize)
        Me.TabControlForm.Controls.Add(Me.App_TabPage_Demo)
        Me.TabControlForm.Dock = DockStyle.Fill
        Me.TabControlForm.Name = "TabControlForm"
        Me.App_TabPage_Home.Controls.Add(Me.Label_App_Name)
        Me.App_TabPage_Home.Controls.Add(Me.Label_App_Version)
        Me.App_TabPage_Home.Name = "App_TabPage_Home"
        Me.App_TabPage_Home.Text = "Home"
        Me.App_TabPage_Controller.Controls.Add(Me.TabControl3)
        Me.App_TabPage_Controller.Controls.Add(Me.PanelCtrl)
        Me.App_TabPage_Controller.Name = "App_TabPage_Controller"
        Me.App_TabPage_Controller.Text = "Controller"
        Me.App_TabPage_Group102.Controls.Add(Me.G102_GroupBox_Level)
        Me.App_TabPage_Group102.Controls.Add(Me.G102_GroupBox_Parameter)
        Me.App_TabPage_Group102.Name = "App_TabPage_Group102"
        Me.App_TabPage_Group102.Text = "Group102"
        Me.App_TabPage_Group103.Name = "App_TabPage_Group103"
        Me.App_TabPage_Group103.Text = "Group103"
        Me.App_TabPage_Addr102.Controls.Add(Me.TabControlT102)
        Me.App_TabPage_Addr102.Controls.Add(Me.PanelT102)
        Me.App_TabPage_Addr102.Name = "App_TabPage_Addr102"
        Me.App_TabPage_Addr102.Text = "Addr102"
        Me.App_TabPage_Addr103.Controls.Add(Me.TabControlT103)
        Me.App_TabPage_Addr103.Controls.Add(Me.PanelT103)
        Me.App_TabPage_Addr103.Name = "App_TabPage_Addr103"
        Me.App_TabPage_Addr103.Text = "Addr103"
        Me.App_TabPage_Localize.Controls.Add(Me.Localize_Label_PhysicalSelectionList)
        Me.App_TabPage_Localize.Controls.Add(Me.Localize_ListBox)
        Me.App_TabPage_Localize.Controls.Add(Me.Localize_Button_Goto)
        Me.App_TabPage_Localize.Controls.Add(Me.Localize_Button_Clear)
        Me.App_TabPage_Localize.Name = "App_TabPage_Localize"
        Me.App_TabPage_Localize.Text = "Localize"
        Me.App_TabPage_Demo.Controls.Add(Me.RichTextBoxDebug)
        Me.App_TabPage_Demo.Controls.Add(Me.Button1)
        Me.App_TabPage_Demo.Controls.Add(Me.ButtonDebug1)
        Me.App_TabPage_Demo.Controls.Add(Me.ButtonDebug2)
        Me.App_TabPage_Demo.Name = "App_TabPage_Demo"
        Me.App_TabPage_Demo.Text = "Demo"
        Me.InitializeTitlePanel()
        Me.InitializeWaitPanel()
        Me.InitializeHomePage()
        Me.InitializeControllerPage()
        Me.InitializeGroup102Page()
        Me.InitializeAddr102Page()
        Me.InitializeT102GeneralPage()
        Me.InitializeT102StatusPage()
        Me.InitializeT102BankPages()
        Me.InitializeT102EmergencyPages()
        Me.InitializeAddr103Page()
        Me.InitializeT103SwitchPages()
        Me.InitializeT103RotPages()
        Me.InitializeT103PirPage()
        Me.InitializeLocalizeAndDemoPages()
        Me.ClientSize = New Size(1024, 740)
        Me.Controls.Add(Me.PanelWaitCircle)
        Me.Controls.Add(Me.TabControlForm)
        Me.Controls.Add(Me.App_TreeView_Device)
        Me.Controls.Add(Me.APP_PanelTitle)
        Me.Name = "DeviceConfigForm"
        Me.Text = "daliConfig"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip_Language.ResumeLayout(False)
        Me.APP_PanelTitle.ResumeLayout(False)
        Me.PanelWaitCircle.ResumeLayout(False)
        Me.TabControlForm.ResumeLayout(False)
        Me.App_TabPage_Home.ResumeLayout(False)
        Me.App_TabPage_Controller.ResumeLayout(False)
        Me.App_TabPage_Group102.ResumeLayout(False)
        Me.App_TabPage_Addr102.ResumeLayout(False)
        Me.App_TabPage_Addr103.ResumeLayout(False)
        Me.App_TabPage_Localize.ResumeLayout(False)
        Me.App_TabPage_Demo.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.PanelCtrl.ResumeLayout(False)
        Me.Ctrl_GroupBox_Address.ResumeLayout(False)
        Me.Ctrl_GroupBox_Info.ResumeLayout(False)
        Me.Ctrl_TabPage_Gear.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Ctrl_GroupBox_Level.ResumeLayout(False)
        Me.Ctrl_GroupBox_Parameter.ResumeLayout(False)
        Me.Ctrl_GroupBox_Gears_FactorySetting.ResumeLayout(False)
        Me.Ctrl_TabPage_Device.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Ctrl_GroupBox_Devices_FactorySetting.ResumeLayout(False)
        Me.G102_GroupBox_Level.ResumeLayout(False)
        Me.G102_GroupBox_Parameter.ResumeLayout(False)
        Me.TabControlT102.ResumeLayout(False)
        Me.PanelT102.ResumeLayout(False)
        Me.A102_GroupBox_Info.ResumeLayout(False)
        Me.A102_GroupBox_Groups.ResumeLayout(False)
        Me.TabControlT102_A.ResumeLayout(False)
        Me.TabControlT102A.ResumeLayout(False)
        Me.TabControlT102A_General.ResumeLayout(False)
        Me.TabControlT102A_Status.ResumeLayout(False)
        Me.TabControlT102A_B250.ResumeLayout(False)
        Me.TabControlT102A_B251.ResumeLayout(False)
        Me.TabControlT102A_B252.ResumeLayout(False)
        Me.TabControlT102A_B253.ResumeLayout(False)
        Me.TabControlT102A_EM.ResumeLayout(False)
        Me.TabControlT102A_Relais.ResumeLayout(False)
        Me.TabControlT102AGeneral.ResumeLayout(False)
        Me.TabControlT102AGeneral_T6.ResumeLayout(False)
        Me.TabControlT102AGeneral_T8.ResumeLayout(False)
        Me.A102A_GroupBox_Level.ResumeLayout(False)
        Me.T102_Panel_Log_Linear.ResumeLayout(False)
        Me.A102A_GroupBox_Parameter.ResumeLayout(False)
        Me.A102A_GroupBox_Scenes.ResumeLayout(False)
        Me.A102A_T8_GroupBox_Level.ResumeLayout(False)
        Me.A102A_T8_GroupBox_Scenes.ResumeLayout(False)
        Me.A102A_T8_GroupBox_Parameter.ResumeLayout(False)
        Me.A102A_GroupBox_Status_Status.ResumeLayout(False)
        Me.TabControlT102AStatus.ResumeLayout(False)
        Me.TabControlT102AStatus_T1.ResumeLayout(False)
        Me.TabControlT102AStatus_T7.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.A102A_GroupBox_Status_T1_OperationMode.ResumeLayout(False)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.ResumeLayout(False)
        Me.A102A_GroupBox_Status_T1_Faults.ResumeLayout(False)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.ResumeLayout(False)
        Me.A102A_GroupBox_Status_T7_Relais.ResumeLayout(False)
        Me.A102A_GroupBox_DaliPS_Info.ResumeLayout(False)
        Me.A102A_GroupBox_Luminatire_Info.ResumeLayout(False)
        Me.A102A_GroupBox_Energy_Info.ResumeLayout(False)
        Me.A102A_GroupBox_Diagnostic_Driver.ResumeLayout(False)
        Me.A102A_GroupBox_Diagnostic_Lightsource.ResumeLayout(False)
        Me.A102A_GroupBox_Diagnostic_Luminaire.ResumeLayout(False)
        Me.A102A_GroupBox_Diagnostic_TestSettings.ResumeLayout(False)
        Me.Panel147.ResumeLayout(False)
        Me.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.ResumeLayout(False)
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.ResumeLayout(False)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.ResumeLayout(False)
        Me.A102A_GroupBox_Diagnostic_DurationTest.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.ResumeLayout(False)
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.ResumeLayout(False)
        Me.TabControlT103.ResumeLayout(False)
        Me.PanelT103.ResumeLayout(False)
        Me.A103_GroupBox_Info.ResumeLayout(False)
        Me.A103_GroupBox_Groups.ResumeLayout(False)
        Me.TabControlT103_T3x.ResumeLayout(False)
        Me.TabControlT103_Switch.ResumeLayout(False)
        Me.TabControlT103_SwitchB.ResumeLayout(False)
        Me.TabControlT103_Rot.ResumeLayout(False)
        Me.TabControlT103_RotSwitch.ResumeLayout(False)
        Me.TabControlT103_Pir.ResumeLayout(False)
        Me.T3xTabControl.ResumeLayout(False)
        Me.TabControlT103T3x_General.ResumeLayout(False)
        Me.TabControlT103Switch.ResumeLayout(False)
        Me.TabControlT103Switch_General.ResumeLayout(False)
        Me.TabControlT103Switch_Application.ResumeLayout(False)
        Me.TabControlT103SwitchApp.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.A103_GroupBox_Switch_App_Command.ResumeLayout(False)
        Me.A103_GroupBox_Switch_App_DestAddress.ResumeLayout(False)
        Me.TabControlT103SwitchB.ResumeLayout(False)
        Me.TabControlT103SwitchB_General.ResumeLayout(False)
        Me.TabControlT103SwitchB_Application.ResumeLayout(False)
        Me.TabControlT103SwitchBApp.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.A103_GroupBox_SwitchB_App_Command.ResumeLayout(False)
        Me.Switch_B_Panel_ToggleAB.ResumeLayout(False)
        Me.Switch_B_Panel_ToggleCD.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.Switch_B_Panel_CommandB.ResumeLayout(False)
        Me.Switch_B_Panel_CommandD.ResumeLayout(False)
        Me.A103_GroupBox_SwitchB_App_DestAddress.ResumeLayout(False)
        Me.TabControlT103Rot.ResumeLayout(False)
        Me.TabControlT103Rot_Genenal.ResumeLayout(False)
        Me.TabControlT103Rot_Application.ResumeLayout(False)
        Me.TabControl7.ResumeLayout(False)
        Me.Rot_TabPage_Press.ResumeLayout(False)
        Me.Rot_TabPage_Rotate.ResumeLayout(False)
        Me.Rot_TabPage_PowerON.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.A103_GroupBox_Rot_App_DestAddress.ResumeLayout(False)
        Me.TabControlT103RotSwitch.ResumeLayout(False)
        Me.TabControlT103RotSwitch_General.ResumeLayout(False)
        Me.TabControlT103RotSwitch_Application.ResumeLayout(False)
        Me.TabControl11.ResumeLayout(False)
        Me.TabPage19.ResumeLayout(False)
        Me.TabPage20.ResumeLayout(False)
        Me.TabPage21.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBoxRotSwitchApp2.ResumeLayout(False)
        Me.TabControlT103RotSwitchApp.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.tabControlT103Pir.ResumeLayout(False)
        Me.TabControlT103Pir_General.ResumeLayout(False)
        Me.TabControlT103Pir_Application.ResumeLayout(False)
        Me.A103_GroupBox_Pir_App_Motion.ResumeLayout(False)
        Me.A103_GroupBox_Pir_App_Light.ResumeLayout(False)
        Me.panel4.ResumeLayout(False)
        Me.A103_GroupBox_Pir_App_DestAddress.ResumeLayout(False)
        Me.TabControlT103Pir_Inputs.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeTitlePanel()
        Me.APP_PanelTitle.Controls.Add(Me.App_Button_TitleScan)
        Me.APP_PanelTitle.Controls.Add(Me.App_Button_Expand)
        Me.APP_PanelTitle.Controls.Add(Me.App_Button_Collapse)
        Me.APP_PanelTitle.Controls.Add(Me.App_CheckBox_TitleLocalize)
        Me.APP_PanelTitle.Controls.Add(Me.LabelDiv0)
        Me.APP_PanelTitle.Controls.Add(Me.App_Button_TitleReset)
        Me.APP_PanelTitle.Controls.Add(Me.App_Button_TitleRead)
        Me.APP_PanelTitle.Controls.Add(Me.App_Button_TitleSave)
        Me.APP_PanelTitle.Controls.Add(Me.APP_Button_Language)
        Me.APP_PanelTitle.Dock = DockStyle.Top
        Me.APP_PanelTitle.Name = "APP_PanelTitle"
        Me.APP_PanelTitle.Size = New Size(1024, 36)
        Me.App_Button_TitleScan.Location = New Point(6, 6)
        Me.App_Button_TitleScan.Name = "App_Button_TitleScan"
        Me.App_Button_Expand.Location = New Point(87, 6)
        Me.App_Button_Expand.Name = "App_Button_Expand"
        Me.App_Button_Expand.Text = "Expand"
        Me.App_Button_Collapse.Location = New Point(168, 6)
        Me.App_Button_Collapse.Name = "App_Button_Collapse"
        Me.App_Button_Collapse.Text = "Menu"
        Me.App_CheckBox_TitleLocalize.Location = New Point(256, 6)
        Me.App_CheckBox_TitleLocalize.Name = "App_CheckBox_TitleLocalize"
        Me.App_CheckBox_TitleLocalize.Size = New Size(130, 24)
        Me.LabelDiv0.BorderStyle = BorderStyle.Fixed3D
        Me.LabelDiv0.Location = New Point(392, 5)
        Me.LabelDiv0.Name = "LabelDiv0"
        Me.LabelDiv0.Size = New Size(2, 26)
        Me.LabelDiv0.Visible = False
        Me.App_Button_TitleReset.Location = New Point(402, 6)
        Me.App_Button_TitleReset.Name = "App_Button_TitleReset"
        Me.App_Button_TitleReset.Visible = False
        Me.App_Button_TitleRead.Location = New Point(483, 6)
        Me.App_Button_TitleRead.Name = "App_Button_TitleRead"
        Me.App_Button_TitleRead.Visible = False
        Me.App_Button_TitleSave.Location = New Point(564, 6)
        Me.App_Button_TitleSave.Name = "App_Button_TitleSave"
        Me.App_Button_TitleSave.Visible = False
        Me.APP_Button_Language.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        Me.APP_Button_Language.Location = New Point(924, 6)
        Me.APP_Button_Language.Name = "APP_Button_Language"
        Me.APP_Button_Language.Size = New Size(94, 23)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeWaitPanel()
        Me.PanelWaitCircle.Controls.Add(Me.WaitCircle_Label_Info)
        Me.PanelWaitCircle.Controls.Add(Me.WaitCircle_ProgressBar)
        Me.PanelWaitCircle.Controls.Add(Me.WaitCircle_Button_Cancel)
        Me.PanelWaitCircle.BorderStyle = BorderStyle.FixedSingle
        Me.PanelWaitCircle.Location = New Point(487, 320)
        Me.PanelWaitCircle.Name = "PanelWaitCircle"
        Me.PanelWaitCircle.Size = New Size(300, 100)
        Me.PanelWaitCircle.Visible = False
        Me.WaitCircle_Label_Info.Location = New Point(10, 10)
        Me.WaitCircle_Label_Info.Name = "WaitCircle_Label_Info"
        Me.WaitCircle_Label_Info.Size = New Size(278, 23)
        Me.WaitCircle_ProgressBar.Location = New Point(10, 38)
        Me.WaitCircle_ProgressBar.Name = "WaitCircle_ProgressBar"
        Me.WaitCircle_ProgressBar.Size = New Size(278, 20)
        Me.WaitCircle_Button_Cancel.Location = New Point(112, 66)
        Me.WaitCircle_Button_Cancel.Name = "WaitCircle_Button_Cancel"
        Me.WaitCircle_Button_Cancel.Visible = False
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeHomePage()
        Me.Label_App_Name.Location = New Point(20, 20)
        Me.Label_App_Name.Name = "Label_App_Name"
        Me.Label_App_Name.Size = New Size(300, 23)
        Me.Label_App_Name.Text = "daliConfig"
        Me.Label_App_Version.Location = New Point(20, 48)
        Me.Label_App_Version.Name = "Label_App_Version"
        Me.Label_App_Version.Size = New Size(300, 23)
        Me.Label_App_Version.Text = "1.0.0"
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeControllerPage()
        Me.TabControl3.Controls.Add(Me.Ctrl_TabPage_Gear)
        Me.TabControl3.Controls.Add(Me.Ctrl_TabPage_Device)
        Me.TabControl3.Dock = DockStyle.Fill
        Me.TabControl3.Name = "TabControl3"
        Me.PanelCtrl.Controls.Add(Me.Ctrl_GroupBox_Address)
        Me.PanelCtrl.Controls.Add(Me.Ctrl_GroupBox_Info)
        Me.PanelCtrl.Controls.Add(Me.Ctrl_PictureBox)
        Me.PanelCtrl.Dock = DockStyle.Top
        Me.PanelCtrl.Name = "PanelCtrl"
        Me.PanelCtrl.Size = New Size(766, 170)
        Me.Ctrl_GroupBox_Address.Controls.Add(Me.Ctrl_RadioButton_AddressNew)
        Me.Ctrl_GroupBox_Address.Controls.Add(Me.Ctrl_RadioButton_AddressAll)
        Me.Ctrl_GroupBox_Address.Controls.Add(Me.Ctrl_CheckBox_AddressT102)
        Me.Ctrl_GroupBox_Address.Controls.Add(Me.Ctrl_CheckBox_AddressT103)
        Me.Ctrl_GroupBox_Address.Controls.Add(Me.Ctrl_Button_Address)
        Me.Ctrl_GroupBox_Address.Location = New Point(4, 4)
        Me.Ctrl_GroupBox_Address.Name = "Ctrl_GroupBox_Address"
        Me.Ctrl_GroupBox_Address.Size = New Size(220, 160)
        Me.Ctrl_RadioButton_AddressNew.Checked = True
        Me.Ctrl_RadioButton_AddressNew.Location = New Point(10, 20)
        Me.Ctrl_RadioButton_AddressNew.Name = "Ctrl_RadioButton_AddressNew"
        Me.Ctrl_RadioButton_AddressNew.Size = New Size(200, 24)
        Me.Ctrl_RadioButton_AddressAll.Location = New Point(10, 44)
        Me.Ctrl_RadioButton_AddressAll.Name = "Ctrl_RadioButton_AddressAll"
        Me.Ctrl_RadioButton_AddressAll.Size = New Size(200, 24)
        Me.Ctrl_CheckBox_AddressT102.Checked = True
        Me.Ctrl_CheckBox_AddressT102.Location = New Point(10, 76)
        Me.Ctrl_CheckBox_AddressT102.Name = "Ctrl_CheckBox_AddressT102"
        Me.Ctrl_CheckBox_AddressT102.Size = New Size(200, 24)
        Me.Ctrl_CheckBox_AddressT103.Checked = True
        Me.Ctrl_CheckBox_AddressT103.Location = New Point(10, 100)
        Me.Ctrl_CheckBox_AddressT103.Name = "Ctrl_CheckBox_AddressT103"
        Me.Ctrl_CheckBox_AddressT103.Size = New Size(200, 24)
        Me.Ctrl_Button_Address.Location = New Point(10, 128)
        Me.Ctrl_Button_Address.Name = "Ctrl_Button_Address"
        Me.Ctrl_Button_Address.Size = New Size(120, 23)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_Info_Product)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_Product)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_Info_Manufacturer)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_Manufacturer)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_Info_ArticleNumber)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_ArticleNumber)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_Info_FirmwareVersion)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_FirewareVersion)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_Info_InternalPower)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_InternalPower)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_Info_DaliBus)
        Me.Ctrl_GroupBox_Info.Controls.Add(Me.Ctrl_Label_DaliBus)
        Me.Ctrl_GroupBox_Info.Location = New Point(230, 4)
        Me.Ctrl_GroupBox_Info.Name = "Ctrl_GroupBox_Info"
        Me.Ctrl_GroupBox_Info.Size = New Size(420, 160)
        Me.Ctrl_Label_Info_Product.Location = New Point(10, 20)
        Me.Ctrl_Label_Info_Product.Name = "Ctrl_Label_Info_Product"
        Me.Ctrl_Label_Product.Location = New Point(114, 20)
        Me.Ctrl_Label_Product.Name = "Ctrl_Label_Product"
        Me.Ctrl_Label_Product.Size = New Size(296, 23)
        Me.Ctrl_Label_Info_Manufacturer.Location = New Point(10, 42)
        Me.Ctrl_Label_Info_Manufacturer.Name = "Ctrl_Label_Info_Manufacturer"
        Me.Ctrl_Label_Manufacturer.Location = New Point(114, 42)
        Me.Ctrl_Label_Manufacturer.Name = "Ctrl_Label_Manufacturer"
        Me.Ctrl_Label_Manufacturer.Size = New Size(296, 23)
        Me.Ctrl_Label_Info_ArticleNumber.Location = New Point(10, 64)
        Me.Ctrl_Label_Info_ArticleNumber.Name = "Ctrl_Label_Info_ArticleNumber"
        Me.Ctrl_Label_ArticleNumber.Location = New Point(114, 64)
        Me.Ctrl_Label_ArticleNumber.Name = "Ctrl_Label_ArticleNumber"
        Me.Ctrl_Label_ArticleNumber.Size = New Size(296, 23)
        Me.Ctrl_Label_Info_FirmwareVersion.Location = New Point(10, 86)
        Me.Ctrl_Label_Info_FirmwareVersion.Name = "Ctrl_Label_Info_FirmwareVersion"
        Me.Ctrl_Label_FirewareVersion.Location = New Point(114, 86)
        Me.Ctrl_Label_FirewareVersion.Name = "Ctrl_Label_FirewareVersion"
        Me.Ctrl_Label_FirewareVersion.Size = New Size(296, 23)
        Me.Ctrl_Label_Info_InternalPower.Location = New Point(10, 108)
        Me.Ctrl_Label_Info_InternalPower.Name = "Ctrl_Label_Info_InternalPower"
        Me.Ctrl_Label_InternalPower.Location = New Point(114, 108)
        Me.Ctrl_Label_InternalPower.Name = "Ctrl_Label_InternalPower"
        Me.Ctrl_Label_InternalPower.Size = New Size(296, 23)
        Me.Ctrl_Label_Info_DaliBus.Location = New Point(10, 130)
        Me.Ctrl_Label_Info_DaliBus.Name = "Ctrl_Label_Info_DaliBus"
        Me.Ctrl_Label_DaliBus.Location = New Point(114, 130)
        Me.Ctrl_Label_DaliBus.Name = "Ctrl_Label_DaliBus"
        Me.Ctrl_Label_DaliBus.Size = New Size(296, 23)
        Me.Ctrl_PictureBox.Location = New Point(656, 8)
        Me.Ctrl_PictureBox.Name = "Ctrl_PictureBox"
        Me.Ctrl_PictureBox.Size = New Size(104, 156)
        Me.Ctrl_TabPage_Gear.Controls.Add(Me.Panel1)
        Me.Ctrl_TabPage_Gear.Controls.Add(Me.Ctrl_GroupBox_Level)
        Me.Ctrl_TabPage_Gear.Controls.Add(Me.Ctrl_GroupBox_Parameter)
        Me.Ctrl_TabPage_Gear.Controls.Add(Me.Ctrl_GroupBox_Gears_FactorySetting)
        Me.Ctrl_TabPage_Gear.Name = "Ctrl_TabPage_Gear"
        Me.Panel1.Controls.Add(Me.Ctrl_Label_Gears_DestAddress)
        Me.Panel1.Controls.Add(Me.Ctrl_ComboBox_T102Addr)
        Me.Panel1.Location = New Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Size(320, 28)
        Me.Ctrl_Label_Gears_DestAddress.Location = New Point(0, 4)
        Me.Ctrl_Label_Gears_DestAddress.Name = "Ctrl_Label_Gears_DestAddress"
        Me.Ctrl_Label_Gears_DestAddress.Size = New Size(90, 23)
        Me.Ctrl_ComboBox_T102Addr.Location = New Point(94, 1)
        Me.Ctrl_ComboBox_T102Addr.Name = "Ctrl_ComboBox_T102Addr"
        Me.Ctrl_ComboBox_T102Addr.Size = New Size(200, 21)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Label_T102Level)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_TrackBar_T102Level)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102Send)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102Off)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102Min)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102Max)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102Up)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102Down)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102StepUp)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102StepDown)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102OnAndStepUp)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102StepDownAndOff)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_ComboBox_T102Scene)
        Me.Ctrl_GroupBox_Level.Controls.Add(Me.Ctrl_Button_T102Recall)
        Me.Ctrl_GroupBox_Level.Location = New Point(4, 36)
        Me.Ctrl_GroupBox_Level.Name = "Ctrl_GroupBox_Level"
        Me.Ctrl_GroupBox_Level.Size = New Size(420, 240)
        Me.Ctrl_Label_T102Level.Location = New Point(10, 22)
        Me.Ctrl_Label_T102Level.Name = "Ctrl_Label_T102Level"
        Me.Ctrl_TrackBar_T102Level.Location = New Point(10, 46)
        Me.Ctrl_TrackBar_T102Level.Maximum = 254
        Me.Ctrl_TrackBar_T102Level.Name = "Ctrl_TrackBar_T102Level"
        Me.Ctrl_TrackBar_T102Level.Size = New Size(400, 45)
        Me.Ctrl_TrackBar_T102Level.TickFrequency = 16
        Me.Ctrl_Button_T102Send.Location = New Point(10, 96)
        Me.Ctrl_Button_T102Send.Name = "Ctrl_Button_T102Send"
        Me.Ctrl_Button_T102Send.Size = New Size(98, 23)
        Me.Ctrl_Button_T102Off.Location = New Point(110, 96)
        Me.Ctrl_Button_T102Off.Name = "Ctrl_Button_T102Off"
        Me.Ctrl_Button_T102Off.Size = New Size(98, 23)
        Me.Ctrl_Button_T102Min.Location = New Point(210, 96)
        Me.Ctrl_Button_T102Min.Name = "Ctrl_Button_T102Min"
        Me.Ctrl_Button_T102Min.Size = New Size(98, 23)
        Me.Ctrl_Button_T102Max.Location = New Point(310, 96)
        Me.Ctrl_Button_T102Max.Name = "Ctrl_Button_T102Max"
        Me.Ctrl_Button_T102Max.Size = New Size(98, 23)
        Me.Ctrl_Button_T102Up.Location = New Point(10, 124)
        Me.Ctrl_Button_T102Up.Name = "Ctrl_Button_T102Up"
        Me.Ctrl_Button_T102Up.Size = New Size(198, 23)
        Me.Ctrl_Button_T102Down.Location = New Point(210, 124)
        Me.Ctrl_Button_T102Down.Name = "Ctrl_Button_T102Down"
        Me.Ctrl_Button_T102Down.Size = New Size(198, 23)
        Me.Ctrl_Button_T102StepUp.Location = New Point(10, 151)
        Me.Ctrl_Button_T102StepUp.Name = "Ctrl_Button_T102StepUp"
        Me.Ctrl_Button_T102StepUp.Size = New Size(198, 23)
        Me.Ctrl_Button_T102StepDown.Location = New Point(210, 151)
        Me.Ctrl_Button_T102StepDown.Name = "Ctrl_Button_T102StepDown"
        Me.Ctrl_Button_T102StepDown.Size = New Size(198, 23)
        Me.Ctrl_Button_T102OnAndStepUp.Location = New Point(10, 178)
        Me.Ctrl_Button_T102OnAndStepUp.Name = "Ctrl_Button_T102OnAndStepUp"
        Me.Ctrl_Button_T102OnAndStepUp.Size = New Size(198, 23)
        Me.Ctrl_Button_T102StepDownAndOff.Location = New Point(210, 178)
        Me.Ctrl_Button_T102StepDownAndOff.Name = "Ctrl_Button_T102StepDownAndOff"
        Me.Ctrl_Button_T102StepDownAndOff.Size = New Size(198, 23)
        Me.Ctrl_ComboBox_T102Scene.Location = New Point(10, 206)
        Me.Ctrl_ComboBox_T102Scene.Name = "Ctrl_ComboBox_T102Scene"
        Me.Ctrl_ComboBox_T102Scene.Size = New Size(120, 21)
        Me.Ctrl_Button_T102Recall.Location = New Point(136, 205)
        Me.Ctrl_Button_T102Recall.Name = "Ctrl_Button_T102Recall"
        Me.Ctrl_Button_T102Recall.Size = New Size(274, 23)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_Label_Parameter_MaxLevel)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_ComboBox_T102MaxLevel)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_Label_Parameter_MinLevel)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_ComboBox_T102MinLevel)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_Label_Parameter_PowerOnLevel)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_ComboBox_T102PowerOnlevel)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_Label_Parameter_SystemFailureLevel)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_ComboBox_T102SystemFailureLevel)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_Label_Parameter_FadeTime)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_ComboBox_T102FadeTime)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_Label_Parameter_FadeRate)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_ComboBox_T102FadeRate)
        Me.Ctrl_GroupBox_Parameter.Controls.Add(Me.Ctrl_Button_T102Save)
        Me.Ctrl_GroupBox_Parameter.Location = New Point(430, 36)
        Me.Ctrl_GroupBox_Parameter.Name = "Ctrl_GroupBox_Parameter"
        Me.Ctrl_GroupBox_Parameter.Size = New Size(316, 216)
        Me.Ctrl_Label_Parameter_MaxLevel.Location = New Point(10, 23)
        Me.Ctrl_Label_Parameter_MaxLevel.Name = "Ctrl_Label_Parameter_MaxLevel"
        Me.Ctrl_Label_Parameter_MaxLevel.Size = New Size(124, 23)
        Me.Ctrl_ComboBox_T102MaxLevel.Location = New Point(140, 20)
        Me.Ctrl_ComboBox_T102MaxLevel.Name = "Ctrl_ComboBox_T102MaxLevel"
        Me.Ctrl_ComboBox_T102MaxLevel.Size = New Size(166, 21)
        Me.Ctrl_Label_Parameter_MinLevel.Location = New Point(10, 49)
        Me.Ctrl_Label_Parameter_MinLevel.Name = "Ctrl_Label_Parameter_MinLevel"
        Me.Ctrl_Label_Parameter_MinLevel.Size = New Size(124, 23)
        Me.Ctrl_ComboBox_T102MinLevel.Location = New Point(140, 46)
        Me.Ctrl_ComboBox_T102MinLevel.Name = "Ctrl_ComboBox_T102MinLevel"
        Me.Ctrl_ComboBox_T102MinLevel.Size = New Size(166, 21)
        Me.Ctrl_Label_Parameter_PowerOnLevel.Location = New Point(10, 75)
        Me.Ctrl_Label_Parameter_PowerOnLevel.Name = "Ctrl_Label_Parameter_PowerOnLevel"
        Me.Ctrl_Label_Parameter_PowerOnLevel.Size = New Size(124, 23)
        Me.Ctrl_ComboBox_T102PowerOnlevel.Location = New Point(140, 72)
        Me.Ctrl_ComboBox_T102PowerOnlevel.Name = "Ctrl_ComboBox_T102PowerOnlevel"
        Me.Ctrl_ComboBox_T102PowerOnlevel.Size = New Size(166, 21)
        Me.Ctrl_Label_Parameter_SystemFailureLevel.Location = New Point(10, 101)
        Me.Ctrl_Label_Parameter_SystemFailureLevel.Name = "Ctrl_Label_Parameter_SystemFailureLevel"
        Me.Ctrl_Label_Parameter_SystemFailureLevel.Size = New Size(124, 23)
        Me.Ctrl_ComboBox_T102SystemFailureLevel.Location = New Point(140, 98)
        Me.Ctrl_ComboBox_T102SystemFailureLevel.Name = "Ctrl_ComboBox_T102SystemFailureLevel"
        Me.Ctrl_ComboBox_T102SystemFailureLevel.Size = New Size(166, 21)
        Me.Ctrl_Label_Parameter_FadeTime.Location = New Point(10, 127)
        Me.Ctrl_Label_Parameter_FadeTime.Name = "Ctrl_Label_Parameter_FadeTime"
        Me.Ctrl_Label_Parameter_FadeTime.Size = New Size(124, 23)
        Me.Ctrl_ComboBox_T102FadeTime.Location = New Point(140, 124)
        Me.Ctrl_ComboBox_T102FadeTime.Name = "Ctrl_ComboBox_T102FadeTime"
        Me.Ctrl_ComboBox_T102FadeTime.Size = New Size(166, 21)
        Me.Ctrl_Label_Parameter_FadeRate.Location = New Point(10, 153)
        Me.Ctrl_Label_Parameter_FadeRate.Name = "Ctrl_Label_Parameter_FadeRate"
        Me.Ctrl_Label_Parameter_FadeRate.Size = New Size(124, 23)
        Me.Ctrl_ComboBox_T102FadeRate.Location = New Point(140, 150)
        Me.Ctrl_ComboBox_T102FadeRate.Name = "Ctrl_ComboBox_T102FadeRate"
        Me.Ctrl_ComboBox_T102FadeRate.Size = New Size(166, 21)
        Me.Ctrl_Button_T102Save.Location = New Point(140, 180)
        Me.Ctrl_Button_T102Save.Name = "Ctrl_Button_T102Save"
        Me.Ctrl_Button_T102Save.Size = New Size(166, 23)
        Me.Ctrl_GroupBox_Gears_FactorySetting.Controls.Add(Me.Ctrl_CheckBox_DelectAddrT102)
        Me.Ctrl_GroupBox_Gears_FactorySetting.Controls.Add(Me.Ctrl_CheckBox_ResetNvmT102)
        Me.Ctrl_GroupBox_Gears_FactorySetting.Controls.Add(Me.Ctrl_Button_T102FactorySetting)
        Me.Ctrl_GroupBox_Gears_FactorySetting.Location = New Point(430, 256)
        Me.Ctrl_GroupBox_Gears_FactorySetting.Name = "Ctrl_GroupBox_Gears_FactorySetting"
        Me.Ctrl_GroupBox_Gears_FactorySetting.Size = New Size(316, 100)
        Me.Ctrl_CheckBox_DelectAddrT102.Location = New Point(10, 20)
        Me.Ctrl_CheckBox_DelectAddrT102.Name = "Ctrl_CheckBox_DelectAddrT102"
        Me.Ctrl_CheckBox_DelectAddrT102.Size = New Size(200, 24)
        Me.Ctrl_CheckBox_ResetNvmT102.Location = New Point(10, 44)
        Me.Ctrl_CheckBox_ResetNvmT102.Name = "Ctrl_CheckBox_ResetNvmT102"
        Me.Ctrl_CheckBox_ResetNvmT102.Size = New Size(200, 24)
        Me.Ctrl_Button_T102FactorySetting.Location = New Point(10, 70)
        Me.Ctrl_Button_T102FactorySetting.Name = "Ctrl_Button_T102FactorySetting"
        Me.Ctrl_Button_T102FactorySetting.Size = New Size(166, 23)
        Me.Ctrl_TabPage_Device.Controls.Add(Me.Panel8)
        Me.Ctrl_TabPage_Device.Controls.Add(Me.Ctrl_GroupBox_Devices_FactorySetting)
        Me.Ctrl_TabPage_Device.Name = "Ctrl_TabPage_Device"
        Me.Panel8.Controls.Add(Me.Ctrl_Label_Devices_DestAddress)
        Me.Panel8.Controls.Add(Me.Ctrl_ComboBox_T103Addr)
        Me.Panel8.Location = New Point(4, 4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New Size(320, 28)
        Me.Ctrl_Label_Devices_DestAddress.Location = New Point(0, 4)
        Me.Ctrl_Label_Devices_DestAddress.Name = "Ctrl_Label_Devices_DestAddress"
        Me.Ctrl_Label_Devices_DestAddress.Size = New Size(90, 23)
        Me.Ctrl_ComboBox_T103Addr.Location = New Point(94, 1)
        Me.Ctrl_ComboBox_T103Addr.Name = "Ctrl_ComboBox_T103Addr"
        Me.Ctrl_ComboBox_T103Addr.Size = New Size(200, 21)
        Me.Ctrl_GroupBox_Devices_FactorySetting.Controls.Add(Me.Ctrl_CheckBox_DelectAddrT103)
        Me.Ctrl_GroupBox_Devices_FactorySetting.Controls.Add(Me.Ctrl_CheckBox_ResetNvmT103)
        Me.Ctrl_GroupBox_Devices_FactorySetting.Controls.Add(Me.Ctrl_Button_T103FactorySetting)
        Me.Ctrl_GroupBox_Devices_FactorySetting.Location = New Point(4, 36)
        Me.Ctrl_GroupBox_Devices_FactorySetting.Name = "Ctrl_GroupBox_Devices_FactorySetting"
        Me.Ctrl_GroupBox_Devices_FactorySetting.Size = New Size(316, 100)
        Me.Ctrl_CheckBox_DelectAddrT103.Location = New Point(10, 20)
        Me.Ctrl_CheckBox_DelectAddrT103.Name = "Ctrl_CheckBox_DelectAddrT103"
        Me.Ctrl_CheckBox_DelectAddrT103.Size = New Size(200, 24)
        Me.Ctrl_CheckBox_ResetNvmT103.Location = New Point(10, 44)
        Me.Ctrl_CheckBox_ResetNvmT103.Name = "Ctrl_CheckBox_ResetNvmT103"
        Me.Ctrl_CheckBox_ResetNvmT103.Size = New Size(200, 24)
        Me.Ctrl_Button_T103FactorySetting.Location = New Point(10, 70)
        Me.Ctrl_Button_T103FactorySetting.Name = "Ctrl_Button_T103FactorySetting"
        Me.Ctrl_Button_T103FactorySetting.Size = New Size(166, 23)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeGroup102Page()
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Label_T102Level)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_TrackBar_T102Level)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102Send)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102Off)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102Min)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102Max)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102Up)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102Down)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102StepUp)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102StepDown)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102OnAndStepUp)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102StepDownAndOff)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_ComboBox_T102Scene)
        Me.G102_GroupBox_Level.Controls.Add(Me.G102_Button_T102Recall)
        Me.G102_GroupBox_Level.Location = New Point(4, 4)
        Me.G102_GroupBox_Level.Name = "G102_GroupBox_Level"
        Me.G102_GroupBox_Level.Size = New Size(420, 240)
        Me.G102_Label_T102Level.Location = New Point(10, 22)
        Me.G102_Label_T102Level.Name = "G102_Label_T102Level"
        Me.G102_TrackBar_T102Level.Location = New Point(10, 46)
        Me.G102_TrackBar_T102Level.Maximum = 254
        Me.G102_TrackBar_T102Level.Name = "G102_TrackBar_T102Level"
        Me.G102_TrackBar_T102Level.Size = New Size(400, 45)
        Me.G102_TrackBar_T102Level.TickFrequency = 16
        Me.G102_Button_T102Send.Location = New Point(10, 96)
        Me.G102_Button_T102Send.Name = "G102_Button_T102Send"
        Me.G102_Button_T102Send.Size = New Size(98, 23)
        Me.G102_Button_T102Off.Location = New Point(110, 96)
        Me.G102_Button_T102Off.Name = "G102_Button_T102Off"
        Me.G102_Button_T102Off.Size = New Size(98, 23)
        Me.G102_Button_T102Min.Location = New Point(210, 96)
        Me.G102_Button_T102Min.Name = "G102_Button_T102Min"
        Me.G102_Button_T102Min.Size = New Size(98, 23)
        Me.G102_Button_T102Max.Location = New Point(310, 96)
        Me.G102_Button_T102Max.Name = "G102_Button_T102Max"
        Me.G102_Button_T102Max.Size = New Size(98, 23)
        Me.G102_Button_T102Up.Location = New Point(10, 124)
        Me.G102_Button_T102Up.Name = "G102_Button_T102Up"
        Me.G102_Button_T102Up.Size = New Size(198, 23)
        Me.G102_Button_T102Down.Location = New Point(210, 124)
        Me.G102_Button_T102Down.Name = "G102_Button_T102Down"
        Me.G102_Button_T102Down.Size = New Size(198, 23)
        Me.G102_Button_T102StepUp.Location = New Point(10, 151)
        Me.G102_Button_T102StepUp.Name = "G102_Button_T102StepUp"
        Me.G102_Button_T102StepUp.Size = New Size(198, 23)
        Me.G102_Button_T102StepDown.Location = New Point(210, 151)
        Me.G102_Button_T102StepDown.Name = "G102_Button_T102StepDown"
        Me.G102_Button_T102StepDown.Size = New Size(198, 23)
        Me.G102_Button_T102OnAndStepUp.Location = New Point(10, 178)
        Me.G102_Button_T102OnAndStepUp.Name = "G102_Button_T102OnAndStepUp"
        Me.G102_Button_T102OnAndStepUp.Size = New Size(198, 23)
        Me.G102_Button_T102StepDownAndOff.Location = New Point(210, 178)
        Me.G102_Button_T102StepDownAndOff.Name = "G102_Button_T102StepDownAndOff"
        Me.G102_Button_T102StepDownAndOff.Size = New Size(198, 23)
        Me.G102_ComboBox_T102Scene.Location = New Point(10, 206)
        Me.G102_ComboBox_T102Scene.Name = "G102_ComboBox_T102Scene"
        Me.G102_ComboBox_T102Scene.Size = New Size(120, 21)
        Me.G102_Button_T102Recall.Location = New Point(136, 205)
        Me.G102_Button_T102Recall.Name = "G102_Button_T102Recall"
        Me.G102_Button_T102Recall.Size = New Size(274, 23)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_Label_Parameter_MaxLevel)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_ComboBox_T102MaxLevel)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_Label_Parameter_MinLevel)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_ComboBox_T102MinLevel)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_Label_Parameter_PowerOnLevel)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_ComboBox_T102PowerOnlevel)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_Label_Parameter_SystemFailureLevel)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_ComboBox_T102SystemFailureLevel)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_Label_Parameter_FadeTime)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_ComboBox_T102FadeTime)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_Label_Parameter_FadeRate)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_ComboBox_T102FadeRate)
        Me.G102_GroupBox_Parameter.Controls.Add(Me.G102_Button_T102Save)
        Me.G102_GroupBox_Parameter.Location = New Point(430, 4)
        Me.G102_GroupBox_Parameter.Name = "G102_GroupBox_Parameter"
        Me.G102_GroupBox_Parameter.Size = New Size(316, 216)
        Me.G102_Label_Parameter_MaxLevel.Location = New Point(10, 23)
        Me.G102_Label_Parameter_MaxLevel.Name = "G102_Label_Parameter_MaxLevel"
        Me.G102_Label_Parameter_MaxLevel.Size = New Size(124, 23)
        Me.G102_ComboBox_T102MaxLevel.Location = New Point(140, 20)
        Me.G102_ComboBox_T102MaxLevel.Name = "G102_ComboBox_T102MaxLevel"
        Me.G102_ComboBox_T102MaxLevel.Size = New Size(166, 21)
        Me.G102_Label_Parameter_MinLevel.Location = New Point(10, 49)
        Me.G102_Label_Parameter_MinLevel.Name = "G102_Label_Parameter_MinLevel"
        Me.G102_Label_Parameter_MinLevel.Size = New Size(124, 23)
        Me.G102_ComboBox_T102MinLevel.Location = New Point(140, 46)
        Me.G102_ComboBox_T102MinLevel.Name = "G102_ComboBox_T102MinLevel"
        Me.G102_ComboBox_T102MinLevel.Size = New Size(166, 21)
        Me.G102_Label_Parameter_PowerOnLevel.Location = New Point(10, 75)
        Me.G102_Label_Parameter_PowerOnLevel.Name = "G102_Label_Parameter_PowerOnLevel"
        Me.G102_Label_Parameter_PowerOnLevel.Size = New Size(124, 23)
        Me.G102_ComboBox_T102PowerOnlevel.Location = New Point(140, 72)
        Me.G102_ComboBox_T102PowerOnlevel.Name = "G102_ComboBox_T102PowerOnlevel"
        Me.G102_ComboBox_T102PowerOnlevel.Size = New Size(166, 21)
        Me.G102_Label_Parameter_SystemFailureLevel.Location = New Point(10, 101)
        Me.G102_Label_Parameter_SystemFailureLevel.Name = "G102_Label_Parameter_SystemFailureLevel"
        Me.G102_Label_Parameter_SystemFailureLevel.Size = New Size(124, 23)
        Me.G102_ComboBox_T102SystemFailureLevel.Location = New Point(140, 98)
        Me.G102_ComboBox_T102SystemFailureLevel.Name = "G102_ComboBox_T102SystemFailureLevel"
        Me.G102_ComboBox_T102SystemFailureLevel.Size = New Size(166, 21)
        Me.G102_Label_Parameter_FadeTime.Location = New Point(10, 127)
        Me.G102_Label_Parameter_FadeTime.Name = "G102_Label_Parameter_FadeTime"
        Me.G102_Label_Parameter_FadeTime.Size = New Size(124, 23)
        Me.G102_ComboBox_T102FadeTime.Location = New Point(140, 124)
        Me.G102_ComboBox_T102FadeTime.Name = "G102_ComboBox_T102FadeTime"
        Me.G102_ComboBox_T102FadeTime.Size = New Size(166, 21)
        Me.G102_Label_Parameter_FadeRate.Location = New Point(10, 153)
        Me.G102_Label_Parameter_FadeRate.Name = "G102_Label_Parameter_FadeRate"
        Me.G102_Label_Parameter_FadeRate.Size = New Size(124, 23)
        Me.G102_ComboBox_T102FadeRate.Location = New Point(140, 150)
        Me.G102_ComboBox_T102FadeRate.Name = "G102_ComboBox_T102FadeRate"
        Me.G102_ComboBox_T102FadeRate.Size = New Size(166, 21)
        Me.G102_Button_T102Save.Location = New Point(140, 180)
        Me.G102_Button_T102Save.Name = "G102_Button_T102Save"
        Me.G102_Button_T102Save.Size = New Size(166, 23)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeAddr102Page()
        Me.TabControlT102.Controls.Add(Me.TabControlT102_NC)
        Me.TabControlT102.Controls.Add(Me.TabControlT102_A)
        Me.TabControlT102.Dock = DockStyle.Fill
        Me.TabControlT102.Name = "TabControlT102"
        Me.PanelT102.Controls.Add(Me.A102_GroupBox_Info)
        Me.PanelT102.Controls.Add(Me.A102_GroupBox_Groups)
        Me.PanelT102.Controls.Add(Me.PictureBoxT102)
        Me.PanelT102.Dock = DockStyle.Top
        Me.PanelT102.Name = "PanelT102"
        Me.PanelT102.Size = New Size(766, 128)
        Me.A102_GroupBox_Info.Controls.Add(Me.A102_Label_Info_DeviceType)
        Me.A102_GroupBox_Info.Controls.Add(Me.T102_Label_DeviceType)
        Me.A102_GroupBox_Info.Controls.Add(Me.A102_Label_Info_DaliVersion)
        Me.A102_GroupBox_Info.Controls.Add(Me.T102_Label_DaliVersion)
        Me.A102_GroupBox_Info.Controls.Add(Me.A102_Label_Info_Gtin)
        Me.A102_GroupBox_Info.Controls.Add(Me.T102_Label_Gtin)
        Me.A102_GroupBox_Info.Controls.Add(Me.A102_Label_Info_ShortAddress)
        Me.A102_GroupBox_Info.Controls.Add(Me.T102_ComboBox_ShortAddr)
        Me.A102_GroupBox_Info.Controls.Add(Me.T102_Button_SetShortAddr)
        Me.A102_GroupBox_Info.Controls.Add(Me.T102_Button_DelShortAddr)
        Me.A102_GroupBox_Info.Location = New Point(4, 2)
        Me.A102_GroupBox_Info.Name = "A102_GroupBox_Info"
        Me.A102_GroupBox_Info.Size = New Size(340, 122)
        Me.A102_Label_Info_DeviceType.Location = New Point(8, 20)
        Me.A102_Label_Info_DeviceType.Name = "A102_Label_Info_DeviceType"
        Me.A102_Label_Info_DeviceType.Size = New Size(92, 23)
        Me.T102_Label_DeviceType.Location = New Point(104, 20)
        Me.T102_Label_DeviceType.Name = "T102_Label_DeviceType"
        Me.T102_Label_DeviceType.Size = New Size(222, 23)
        Me.A102_Label_Info_DaliVersion.Location = New Point(8, 42)
        Me.A102_Label_Info_DaliVersion.Name = "A102_Label_Info_DaliVersion"
        Me.A102_Label_Info_DaliVersion.Size = New Size(92, 23)
        Me.T102_Label_DaliVersion.Location = New Point(104, 42)
        Me.T102_Label_DaliVersion.Name = "T102_Label_DaliVersion"
        Me.T102_Label_DaliVersion.Size = New Size(222, 23)
        Me.A102_Label_Info_Gtin.Location = New Point(8, 64)
        Me.A102_Label_Info_Gtin.Name = "A102_Label_Info_Gtin"
        Me.A102_Label_Info_Gtin.Size = New Size(92, 23)
        Me.T102_Label_Gtin.Location = New Point(104, 64)
        Me.T102_Label_Gtin.Name = "T102_Label_Gtin"
        Me.T102_Label_Gtin.Size = New Size(222, 23)
        Me.A102_Label_Info_ShortAddress.Location = New Point(8, 91)
        Me.A102_Label_Info_ShortAddress.Name = "A102_Label_Info_ShortAddress"
        Me.A102_Label_Info_ShortAddress.Size = New Size(94, 23)
        Me.T102_ComboBox_ShortAddr.Location = New Point(104, 88)
        Me.T102_ComboBox_ShortAddr.Name = "T102_ComboBox_ShortAddr"
        Me.T102_ComboBox_ShortAddr.Size = New Size(52, 21)
        Me.T102_Button_SetShortAddr.Location = New Point(160, 87)
        Me.T102_Button_SetShortAddr.Name = "T102_Button_SetShortAddr"
        Me.T102_Button_SetShortAddr.Size = New Size(86, 23)
        Me.T102_Button_DelShortAddr.Location = New Point(250, 87)
        Me.T102_Button_DelShortAddr.Name = "T102_Button_DelShortAddr"
        Me.T102_Button_DelShortAddr.Size = New Size(86, 23)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group0)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group1)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group2)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group3)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group4)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group5)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group6)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group7)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group8)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group9)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group10)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group11)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group12)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group13)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group14)
        Me.A102_GroupBox_Groups.Controls.Add(Me.T102_Button_Group15)
        Me.A102_GroupBox_Groups.Location = New Point(350, 2)
        Me.A102_GroupBox_Groups.Name = "A102_GroupBox_Groups"
        Me.A102_GroupBox_Groups.Size = New Size(270, 122)
        Me.T102_Button_Group0.BackColor = Color.Gainsboro
        Me.T102_Button_Group0.Location = New Point(8, 22)
        Me.T102_Button_Group0.Name = "T102_Button_Group0"
        Me.T102_Button_Group0.Size = New Size(30, 40)
        Me.T102_Button_Group0.Text = "0"
        Me.T102_Button_Group1.BackColor = Color.Gainsboro
        Me.T102_Button_Group1.Location = New Point(40, 22)
        Me.T102_Button_Group1.Name = "T102_Button_Group1"
        Me.T102_Button_Group1.Size = New Size(30, 40)
        Me.T102_Button_Group1.Text = "1"
        Me.T102_Button_Group2.BackColor = Color.Gainsboro
        Me.T102_Button_Group2.Location = New Point(72, 22)
        Me.T102_Button_Group2.Name = "T102_Button_Group2"
        Me.T102_Button_Group2.Size = New Size(30, 40)
        Me.T102_Button_Group2.Text = "2"
        Me.T102_Button_Group3.BackColor = Color.Gainsboro
        Me.T102_Button_Group3.Location = New Point(104, 22)
        Me.T102_Button_Group3.Name = "T102_Button_Group3"
        Me.T102_Button_Group3.Size = New Size(30, 40)
        Me.T102_Button_Group3.Text = "3"
        Me.T102_Button_Group4.BackColor = Color.Gainsboro
        Me.T102_Button_Group4.Location = New Point(136, 22)
        Me.T102_Button_Group4.Name = "T102_Button_Group4"
        Me.T102_Button_Group4.Size = New Size(30, 40)
        Me.T102_Button_Group4.Text = "4"
        Me.T102_Button_Group5.BackColor = Color.Gainsboro
        Me.T102_Button_Group5.Location = New Point(168, 22)
        Me.T102_Button_Group5.Name = "T102_Button_Group5"
        Me.T102_Button_Group5.Size = New Size(30, 40)
        Me.T102_Button_Group5.Text = "5"
        Me.T102_Button_Group6.BackColor = Color.Gainsboro
        Me.T102_Button_Group6.Location = New Point(200, 22)
        Me.T102_Button_Group6.Name = "T102_Button_Group6"
        Me.T102_Button_Group6.Size = New Size(30, 40)
        Me.T102_Button_Group6.Text = "6"
        Me.T102_Button_Group7.BackColor = Color.Gainsboro
        Me.T102_Button_Group7.Location = New Point(232, 22)
        Me.T102_Button_Group7.Name = "T102_Button_Group7"
        Me.T102_Button_Group7.Size = New Size(30, 40)
        Me.T102_Button_Group7.Text = "7"
        Me.T102_Button_Group8.BackColor = Color.Gainsboro
        Me.T102_Button_Group8.Location = New Point(8, 70)
        Me.T102_Button_Group8.Name = "T102_Button_Group8"
        Me.T102_Button_Group8.Size = New Size(30, 40)
        Me.T102_Button_Group8.Text = "8"
        Me.T102_Button_Group9.BackColor = Color.Gainsboro
        Me.T102_Button_Group9.Location = New Point(40, 70)
        Me.T102_Button_Group9.Name = "T102_Button_Group9"
        Me.T102_Button_Group9.Size = New Size(30, 40)
        Me.T102_Button_Group9.Text = "9"
        Me.T102_Button_Group10.BackColor = Color.Gainsboro
        Me.T102_Button_Group10.Location = New Point(72, 70)
        Me.T102_Button_Group10.Name = "T102_Button_Group10"
        Me.T102_Button_Group10.Size = New Size(30, 40)
        Me.T102_Button_Group10.Text = "10"
        Me.T102_Button_Group11.BackColor = Color.Gainsboro
        Me.T102_Button_Group11.Location = New Point(104, 70)
        Me.T102_Button_Group11.Name = "T102_Button_Group11"
        Me.T102_Button_Group11.Size = New Size(30, 40)
        Me.T102_Button_Group11.Text = "11"
        Me.T102_Button_Group12.BackColor = Color.Gainsboro
        Me.T102_Button_Group12.Location = New Point(136, 70)
        Me.T102_Button_Group12.Name = "T102_Button_Group12"
        Me.T102_Button_Group12.Size = New Size(30, 40)
        Me.T102_Button_Group12.Text = "12"
        Me.T102_Button_Group13.BackColor = Color.Gainsboro
        Me.T102_Button_Group13.Location = New Point(168, 70)
        Me.T102_Button_Group13.Name = "T102_Button_Group13"
        Me.T102_Button_Group13.Size = New Size(30, 40)
        Me.T102_Button_Group13.Text = "13"
        Me.T102_Button_Group14.BackColor = Color.Gainsboro
        Me.T102_Button_Group14.Location = New Point(200, 70)
        Me.T102_Button_Group14.Name = "T102_Button_Group14"
        Me.T102_Button_Group14.Size = New Size(30, 40)
        Me.T102_Button_Group14.Text = "14"
        Me.T102_Button_Group15.BackColor = Color.Gainsboro
        Me.T102_Button_Group15.Location = New Point(232, 70)
        Me.T102_Button_Group15.Name = "T102_Button_Group15"
        Me.T102_Button_Group15.Size = New Size(30, 40)
        Me.T102_Button_Group15.Text = "15"
        Me.PictureBoxT102.Location = New Point(626, 8)
        Me.PictureBoxT102.Name = "PictureBoxT102"
        Me.PictureBoxT102.Size = New Size(136, 116)
        Me.TabControlT102_NC.Name = "TabControlT102_NC"
        Me.TabControlT102_NC.Text = "NC"
        Me.TabControlT102_A.Controls.Add(Me.TabControlT102A)
        Me.TabControlT102_A.Name = "TabControlT102_A"
        Me.TabControlT102_A.Text = "A"
        Me.TabControlT102A.Controls.Add(Me.TabControlT102A_General)
        Me.TabControlT102A.Controls.Add(Me.TabControlT102A_Status)
        Me.TabControlT102A.Controls.Add(Me.TabControlT102A_B250)
        Me.TabControlT102A.Controls.Add(Me.TabControlT102A_B251)
        Me.TabControlT102A.Controls.Add(Me.TabControlT102A_B252)
        Me.TabControlT102A.Controls.Add(Me.TabControlT102A_B253)
        Me.TabControlT102A.Controls.Add(Me.TabControlT102A_EM)
        Me.TabControlT102A.Controls.Add(Me.TabControlT102A_Relais)
        Me.TabControlT102A.Dock = DockStyle.Fill
        Me.TabControlT102A.Name = "TabControlT102A"
        Me.TabControlT102A_General.Controls.Add(Me.TabControlT102AGeneral)
        Me.TabControlT102A_General.Name = "TabControlT102A_General"
        Me.TabControlT102A_Status.Controls.Add(Me.A102A_GroupBox_Status_Status)
        Me.TabControlT102A_Status.Controls.Add(Me.TabControlT102AStatus)
        Me.TabControlT102A_Status.Name = "TabControlT102A_Status"
        Me.TabControlT102A_B250.Controls.Add(Me.A102A_GroupBox_DaliPS_Info)
        Me.TabControlT102A_B250.Name = "TabControlT102A_B250"
        Me.TabControlT102A_B251.Controls.Add(Me.A102A_GroupBox_Luminatire_Info)
        Me.TabControlT102A_B251.Name = "TabControlT102A_B251"
        Me.TabControlT102A_B252.Controls.Add(Me.A102A_GroupBox_Energy_Info)
        Me.TabControlT102A_B252.Name = "TabControlT102A_B252"
        Me.TabControlT102A_B253.Controls.Add(Me.A102A_GroupBox_Diagnostic_Driver)
        Me.TabControlT102A_B253.Controls.Add(Me.A102A_GroupBox_Diagnostic_Lightsource)
        Me.TabControlT102A_B253.Controls.Add(Me.A102A_GroupBox_Diagnostic_Luminaire)
        Me.TabControlT102A_B253.Name = "TabControlT102A_B253"
        Me.TabControlT102A_EM.Controls.Add(Me.A102A_GroupBox_Diagnostic_TestSettings)
        Me.TabControlT102A_EM.Controls.Add(Me.A102A_GroupBox_Diagnostic_AdditionalOperatingMode)
        Me.TabControlT102A_EM.Controls.Add(Me.A102A_GroupBox_Diagnostic_IntensityInEmMode)
        Me.TabControlT102A_EM.Controls.Add(Me.A102A_GroupBox_Diagnostic_FunctionTest)
        Me.TabControlT102A_EM.Controls.Add(Me.A102A_GroupBox_Diagnostic_DurationTest)
        Me.TabControlT102A_EM.Name = "TabControlT102A_EM"
        Me.TabControlT102A_Relais.Controls.Add(Me.A102A_GroupBox_Relais_BrightenSwitchOn)
        Me.TabControlT102A_Relais.Controls.Add(Me.A102A_GroupBox_Relais_BrightenSwitchOff)
        Me.TabControlT102A_Relais.Name = "TabControlT102A_Relais"
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeT102GeneralPage()
        Me.TabControlT102AGeneral.Controls.Add(Me.TabControlT102AGeneral_T6)
        Me.TabControlT102AGeneral.Controls.Add(Me.TabControlT102AGeneral_T8)
        Me.TabControlT102AGeneral.Dock = DockStyle.Fill
        Me.TabControlT102AGeneral.Name = "TabControlT102AGeneral"
        Me.TabControlT102AGeneral_T6.Controls.Add(Me.A102A_GroupBox_Level)
        Me.TabControlT102AGeneral_T6.Controls.Add(Me.A102A_GroupBox_Parameter)
        Me.TabControlT102AGeneral_T6.Controls.Add(Me.A102A_GroupBox_Scenes)
        Me.TabControlT102AGeneral_T6.Name = "TabControlT102AGeneral_T6"
        Me.TabControlT102AGeneral_T6.Text = "T6"
        Me.TabControlT102AGeneral_T8.Controls.Add(Me.A102A_T8_GroupBox_Level)
        Me.TabControlT102AGeneral_T8.Controls.Add(Me.A102A_T8_GroupBox_Scenes)
        Me.TabControlT102AGeneral_T8.Controls.Add(Me.A102A_T8_GroupBox_Parameter)
        Me.TabControlT102AGeneral_T8.Name = "TabControlT102AGeneral_T8"
        Me.TabControlT102AGeneral_T8.Text = "T8"
        Me.A102A_GroupBox_Level.Controls.Add(Me.A102A_GroupBox_Level_Level)
        Me.A102A_GroupBox_Level.Controls.Add(Me.T207_Label_Level)
        Me.A102A_GroupBox_Level.Controls.Add(Me.T207_TrackBar_Level)
        Me.A102A_GroupBox_Level.Controls.Add(Me.T207_Button_Send)
        Me.A102A_GroupBox_Level.Controls.Add(Me.T207_Button_Off)
        Me.A102A_GroupBox_Level.Controls.Add(Me.T207_Button_Min)
        Me.A102A_GroupBox_Level.Controls.Add(Me.T207_Button_Max)
        Me.A102A_GroupBox_Level.Controls.Add(Me.T102_Panel_Log_Linear)
        Me.A102A_GroupBox_Level.Location = New Point(4, 4)
        Me.A102A_GroupBox_Level.Name = "A102A_GroupBox_Level"
        Me.A102A_GroupBox_Level.Size = New Size(360, 200)
        Me.A102A_GroupBox_Level_Level.Location = New Point(10, 22)
        Me.A102A_GroupBox_Level_Level.Name = "A102A_GroupBox_Level_Level"
        Me.A102A_GroupBox_Level_Level.Size = New Size(90, 23)
        Me.T207_Label_Level.Location = New Point(104, 22)
        Me.T207_Label_Level.Name = "T207_Label_Level"
        Me.T207_TrackBar_Level.Location = New Point(10, 46)
        Me.T207_TrackBar_Level.Maximum = 254
        Me.T207_TrackBar_Level.Name = "T207_TrackBar_Level"
        Me.T207_TrackBar_Level.Size = New Size(340, 45)
        Me.T207_TrackBar_Level.TickFrequency = 16
        Me.T207_Button_Send.Location = New Point(10, 96)
        Me.T207_Button_Send.Name = "T207_Button_Send"
        Me.T207_Button_Send.Size = New Size(84, 23)
        Me.T207_Button_Off.Location = New Point(96, 96)
        Me.T207_Button_Off.Name = "T207_Button_Off"
        Me.T207_Button_Off.Size = New Size(84, 23)
        Me.T207_Button_Min.Location = New Point(182, 96)
        Me.T207_Button_Min.Name = "T207_Button_Min"
        Me.T207_Button_Min.Size = New Size(84, 23)
        Me.T207_Button_Max.Location = New Point(268, 96)
        Me.T207_Button_Max.Name = "T207_Button_Max"
        Me.T207_Button_Max.Size = New Size(84, 23)
        Me.T102_Panel_Log_Linear.Controls.Add(Me.T207_RadioButton_Linear)
        Me.T102_Panel_Log_Linear.Controls.Add(Me.T207_RadioButton_Log)
        Me.T102_Panel_Log_Linear.Location = New Point(10, 126)
        Me.T102_Panel_Log_Linear.Name = "T102_Panel_Log_Linear"
        Me.T102_Panel_Log_Linear.Size = New Size(340, 64)
        Me.T102_Panel_Log_Linear.Visible = False
        Me.T207_RadioButton_Linear.Location = New Point(6, 6)
        Me.T207_RadioButton_Linear.Name = "T207_RadioButton_Linear"
        Me.T207_RadioButton_Linear.Size = New Size(200, 24)
        Me.T207_RadioButton_Log.Location = New Point(6, 32)
        Me.T207_RadioButton_Log.Name = "T207_RadioButton_Log"
        Me.T207_RadioButton_Log.Size = New Size(200, 24)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.A102A_Label_Parameter_MaxLevel)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.T207_ComboBox_Maxlevel)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.A102A_Label_Parameter_MinLevel)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.T207_ComboBox_MinLevel)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.A102A_Label_Parameter_PowerOnLevel)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.T207_ComboBox_PowerOnLevel)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.A102A_Label_Parameter_SystemFailureLevel)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.T207_ComboBox_SystemFailureLevel)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.A102A_Label_Parameter_FadeTime)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.T207_ComboBox_FadeTime)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.A102A_Label_Parameter_FadeRate)
        Me.A102A_GroupBox_Parameter.Controls.Add(Me.T207_ComboBox_FadeRate)
        Me.A102A_GroupBox_Parameter.Location = New Point(4, 208)
        Me.A102A_GroupBox_Parameter.Name = "A102A_GroupBox_Parameter"
        Me.A102A_GroupBox_Parameter.Size = New Size(360, 182)
        Me.A102A_Label_Parameter_MaxLevel.Location = New Point(10, 23)
        Me.A102A_Label_Parameter_MaxLevel.Name = "A102A_Label_Parameter_MaxLevel"
        Me.A102A_Label_Parameter_MaxLevel.Size = New Size(150, 23)
        Me.T207_ComboBox_Maxlevel.Location = New Point(170, 20)
        Me.T207_ComboBox_Maxlevel.Name = "T207_ComboBox_Maxlevel"
        Me.T207_ComboBox_Maxlevel.Size = New Size(180, 21)
        Me.A102A_Label_Parameter_MinLevel.Location = New Point(10, 49)
        Me.A102A_Label_Parameter_MinLevel.Name = "A102A_Label_Parameter_MinLevel"
        Me.A102A_Label_Parameter_MinLevel.Size = New Size(150, 23)
        Me.T207_ComboBox_MinLevel.Location = New Point(170, 46)
        Me.T207_ComboBox_MinLevel.Name = "T207_ComboBox_MinLevel"
        Me.T207_ComboBox_MinLevel.Size = New Size(180, 21)
        Me.A102A_Label_Parameter_PowerOnLevel.Location = New Point(10, 75)
        Me.A102A_Label_Parameter_PowerOnLevel.Name = "A102A_Label_Parameter_PowerOnLevel"
        Me.A102A_Label_Parameter_PowerOnLevel.Size = New Size(150, 23)
        Me.T207_ComboBox_PowerOnLevel.Location = New Point(170, 72)
        Me.T207_ComboBox_PowerOnLevel.Name = "T207_ComboBox_PowerOnLevel"
        Me.T207_ComboBox_PowerOnLevel.Size = New Size(180, 21)
        Me.A102A_Label_Parameter_SystemFailureLevel.Location = New Point(10, 101)
        Me.A102A_Label_Parameter_SystemFailureLevel.Name = "A102A_Label_Parameter_SystemFailureLevel"
        Me.A102A_Label_Parameter_SystemFailureLevel.Size = New Size(150, 23)
        Me.T207_ComboBox_SystemFailureLevel.Location = New Point(170, 98)
        Me.T207_ComboBox_SystemFailureLevel.Name = "T207_ComboBox_SystemFailureLevel"
        Me.T207_ComboBox_SystemFailureLevel.Size = New Size(180, 21)
        Me.A102A_Label_Parameter_FadeTime.Location = New Point(10, 127)
        Me.A102A_Label_Parameter_FadeTime.Name = "A102A_Label_Parameter_FadeTime"
        Me.A102A_Label_Parameter_FadeTime.Size = New Size(150, 23)
        Me.T207_ComboBox_FadeTime.Location = New Point(170, 124)
        Me.T207_ComboBox_FadeTime.Name = "T207_ComboBox_FadeTime"
        Me.T207_ComboBox_FadeTime.Size = New Size(180, 21)
        Me.A102A_Label_Parameter_FadeRate.Location = New Point(10, 153)
        Me.A102A_Label_Parameter_FadeRate.Name = "A102A_Label_Parameter_FadeRate"
        Me.A102A_Label_Parameter_FadeRate.Size = New Size(150, 23)
        Me.T207_ComboBox_FadeRate.Location = New Point(170, 150)
        Me.T207_ComboBox_FadeRate.Name = "T207_ComboBox_FadeRate"
        Me.T207_ComboBox_FadeRate.Size = New Size(180, 21)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene0)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene0)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene1)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene1)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene2)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene2)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene3)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene3)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene4)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene4)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene5)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene5)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene6)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene6)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene7)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene7)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene8)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene8)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene9)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene9)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene10)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene10)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene11)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene11)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene12)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene12)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene13)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene13)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene14)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene14)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_Button_Scene15)
        Me.A102A_GroupBox_Scenes.Controls.Add(Me.T207_ComboBox_Scene15)
        Me.A102A_GroupBox_Scenes.Location = New Point(370, 4)
        Me.A102A_GroupBox_Scenes.Name = "A102A_GroupBox_Scenes"
        Me.A102A_GroupBox_Scenes.Size = New Size(364, 240)
        Me.T207_Button_Scene0.Location = New Point(10, 20)
        Me.T207_Button_Scene0.Name = "T207_Button_Scene0"
        Me.T207_Button_Scene0.Size = New Size(40, 23)
        Me.T207_Button_Scene0.Text = "0"
        Me.T207_ComboBox_Scene0.Location = New Point(54, 21)
        Me.T207_ComboBox_Scene0.Name = "T207_ComboBox_Scene0"
        Me.T207_ComboBox_Scene0.Size = New Size(126, 21)
        Me.T207_Button_Scene1.Location = New Point(10, 47)
        Me.T207_Button_Scene1.Name = "T207_Button_Scene1"
        Me.T207_Button_Scene1.Size = New Size(40, 23)
        Me.T207_Button_Scene1.Text = "1"
        Me.T207_ComboBox_Scene1.Location = New Point(54, 48)
        Me.T207_ComboBox_Scene1.Name = "T207_ComboBox_Scene1"
        Me.T207_ComboBox_Scene1.Size = New Size(126, 21)
        Me.T207_Button_Scene2.Location = New Point(10, 74)
        Me.T207_Button_Scene2.Name = "T207_Button_Scene2"
        Me.T207_Button_Scene2.Size = New Size(40, 23)
        Me.T207_Button_Scene2.Text = "2"
        Me.T207_ComboBox_Scene2.Location = New Point(54, 75)
        Me.T207_ComboBox_Scene2.Name = "T207_ComboBox_Scene2"
        Me.T207_ComboBox_Scene2.Size = New Size(126, 21)
        Me.T207_Button_Scene3.Location = New Point(10, 101)
        Me.T207_Button_Scene3.Name = "T207_Button_Scene3"
        Me.T207_Button_Scene3.Size = New Size(40, 23)
        Me.T207_Button_Scene3.Text = "3"
        Me.T207_ComboBox_Scene3.Location = New Point(54, 102)
        Me.T207_ComboBox_Scene3.Name = "T207_ComboBox_Scene3"
        Me.T207_ComboBox_Scene3.Size = New Size(126, 21)
        Me.T207_Button_Scene4.Location = New Point(10, 128)
        Me.T207_Button_Scene4.Name = "T207_Button_Scene4"
        Me.T207_Button_Scene4.Size = New Size(40, 23)
        Me.T207_Button_Scene4.Text = "4"
        Me.T207_ComboBox_Scene4.Location = New Point(54, 129)
        Me.T207_ComboBox_Scene4.Name = "T207_ComboBox_Scene4"
        Me.T207_ComboBox_Scene4.Size = New Size(126, 21)
        Me.T207_Button_Scene5.Location = New Point(10, 155)
        Me.T207_Button_Scene5.Name = "T207_Button_Scene5"
        Me.T207_Button_Scene5.Size = New Size(40, 23)
        Me.T207_Button_Scene5.Text = "5"
        Me.T207_ComboBox_Scene5.Location = New Point(54, 156)
        Me.T207_ComboBox_Scene5.Name = "T207_ComboBox_Scene5"
        Me.T207_ComboBox_Scene5.Size = New Size(126, 21)
        Me.T207_Button_Scene6.Location = New Point(10, 182)
        Me.T207_Button_Scene6.Name = "T207_Button_Scene6"
        Me.T207_Button_Scene6.Size = New Size(40, 23)
        Me.T207_Button_Scene6.Text = "6"
        Me.T207_ComboBox_Scene6.Location = New Point(54, 183)
        Me.T207_ComboBox_Scene6.Name = "T207_ComboBox_Scene6"
        Me.T207_ComboBox_Scene6.Size = New Size(126, 21)
        Me.T207_Button_Scene7.Location = New Point(10, 209)
        Me.T207_Button_Scene7.Name = "T207_Button_Scene7"
        Me.T207_Button_Scene7.Size = New Size(40, 23)
        Me.T207_Button_Scene7.Text = "7"
        Me.T207_ComboBox_Scene7.Location = New Point(54, 210)
        Me.T207_ComboBox_Scene7.Name = "T207_ComboBox_Scene7"
        Me.T207_ComboBox_Scene7.Size = New Size(126, 21)
        Me.T207_Button_Scene8.Location = New Point(186, 20)
        Me.T207_Button_Scene8.Name = "T207_Button_Scene8"
        Me.T207_Button_Scene8.Size = New Size(40, 23)
        Me.T207_Button_Scene8.Text = "8"
        Me.T207_ComboBox_Scene8.Location = New Point(230, 21)
        Me.T207_ComboBox_Scene8.Name = "T207_ComboBox_Scene8"
        Me.T207_ComboBox_Scene8.Size = New Size(126, 21)
        Me.T207_Button_Scene9.Location = New Point(186, 47)
        Me.T207_Button_Scene9.Name = "T207_Button_Scene9"
        Me.T207_Button_Scene9.Size = New Size(40, 23)
        Me.T207_Button_Scene9.Text = "9"
        Me.T207_ComboBox_Scene9.Location = New Point(230, 48)
        Me.T207_ComboBox_Scene9.Name = "T207_ComboBox_Scene9"
        Me.T207_ComboBox_Scene9.Size = New Size(126, 21)
        Me.T207_Button_Scene10.Location = New Point(186, 74)
        Me.T207_Button_Scene10.Name = "T207_Button_Scene10"
        Me.T207_Button_Scene10.Size = New Size(40, 23)
        Me.T207_Button_Scene10.Text = "10"
        Me.T207_ComboBox_Scene10.Location = New Point(230, 75)
        Me.T207_ComboBox_Scene10.Name = "T207_ComboBox_Scene10"
        Me.T207_ComboBox_Scene10.Size = New Size(126, 21)
        Me.T207_Button_Scene11.Location = New Point(186, 101)
        Me.T207_Button_Scene11.Name = "T207_Button_Scene11"
        Me.T207_Button_Scene11.Size = New Size(40, 23)
        Me.T207_Button_Scene11.Text = "11"
        Me.T207_ComboBox_Scene11.Location = New Point(230, 102)
        Me.T207_ComboBox_Scene11.Name = "T207_ComboBox_Scene11"
        Me.T207_ComboBox_Scene11.Size = New Size(126, 21)
        Me.T207_Button_Scene12.Location = New Point(186, 128)
        Me.T207_Button_Scene12.Name = "T207_Button_Scene12"
        Me.T207_Button_Scene12.Size = New Size(40, 23)
        Me.T207_Button_Scene12.Text = "12"
        Me.T207_ComboBox_Scene12.Location = New Point(230, 129)
        Me.T207_ComboBox_Scene12.Name = "T207_ComboBox_Scene12"
        Me.T207_ComboBox_Scene12.Size = New Size(126, 21)
        Me.T207_Button_Scene13.Location = New Point(186, 155)
        Me.T207_Button_Scene13.Name = "T207_Button_Scene13"
        Me.T207_Button_Scene13.Size = New Size(40, 23)
        Me.T207_Button_Scene13.Text = "13"
        Me.T207_ComboBox_Scene13.Location = New Point(230, 156)
        Me.T207_ComboBox_Scene13.Name = "T207_ComboBox_Scene13"
        Me.T207_ComboBox_Scene13.Size = New Size(126, 21)
        Me.T207_Button_Scene14.Location = New Point(186, 182)
        Me.T207_Button_Scene14.Name = "T207_Button_Scene14"
        Me.T207_Button_Scene14.Size = New Size(40, 23)
        Me.T207_Button_Scene14.Text = "14"
        Me.T207_ComboBox_Scene14.Location = New Point(230, 183)
        Me.T207_ComboBox_Scene14.Name = "T207_ComboBox_Scene14"
        Me.T207_ComboBox_Scene14.Size = New Size(126, 21)
        Me.T207_Button_Scene15.Location = New Point(186, 209)
        Me.T207_Button_Scene15.Name = "T207_Button_Scene15"
        Me.T207_Button_Scene15.Size = New Size(40, 23)
        Me.T207_Button_Scene15.Text = "15"
        Me.T207_ComboBox_Scene15.Location = New Point(230, 210)
        Me.T207_ComboBox_Scene15.Name = "T207_ComboBox_Scene15"
        Me.T207_ComboBox_Scene15.Size = New Size(126, 21)
        Me.A102A_T8_GroupBox_Level.Controls.Add(Me.A102A_T8_GroupBox_Level_Level)
        Me.A102A_T8_GroupBox_Level.Controls.Add(Me.T209_Label_Level)
        Me.A102A_T8_GroupBox_Level.Controls.Add(Me.T209_TrackBar_Level)
        Me.A102A_T8_GroupBox_Level.Controls.Add(Me.A102A_T8_GroupBox_Level_Tc)
        Me.A102A_T8_GroupBox_Level.Controls.Add(Me.T209_Label_Tc)
        Me.A102A_T8_GroupBox_Level.Controls.Add(Me.T209_TrackBar_Tc)
        Me.A102A_T8_GroupBox_Level.Controls.Add(Me.T209_Button_Send)
        Me.A102A_T8_GroupBox_Level.Controls.Add(Me.T209_Button_Off)
        Me.A102A_T8_GroupBox_Level.Controls.Add(Me.T209_Button_Min)
        Me.A102A_T8_GroupBox_Level.Controls.Add(Me.T209_Button_Max)
        Me.A102A_T8_GroupBox_Level.Location = New Point(4, 4)
        Me.A102A_T8_GroupBox_Level.Name = "A102A_T8_GroupBox_Level"
        Me.A102A_T8_GroupBox_Level.Size = New Size(360, 200)
        Me.A102A_T8_GroupBox_Level_Level.Location = New Point(10, 22)
        Me.A102A_T8_GroupBox_Level_Level.Name = "A102A_T8_GroupBox_Level_Level"
        Me.A102A_T8_GroupBox_Level_Level.Size = New Size(90, 23)
        Me.T209_Label_Level.Location = New Point(104, 22)
        Me.T209_Label_Level.Name = "T209_Label_Level"
        Me.T209_TrackBar_Level.Location = New Point(10, 44)
        Me.T209_TrackBar_Level.Maximum = 254
        Me.T209_TrackBar_Level.Name = "T209_TrackBar_Level"
        Me.T209_TrackBar_Level.Size = New Size(340, 45)
        Me.T209_TrackBar_Level.TickFrequency = 16
        Me.A102A_T8_GroupBox_Level_Tc.Location = New Point(10, 94)
        Me.A102A_T8_GroupBox_Level_Tc.Name = "A102A_T8_GroupBox_Level_Tc"
        Me.A102A_T8_GroupBox_Level_Tc.Size = New Size(90, 23)
        Me.T209_Label_Tc.Location = New Point(104, 94)
        Me.T209_Label_Tc.Name = "T209_Label_Tc"
        Me.T209_TrackBar_Tc.Location = New Point(10, 116)
        Me.T209_TrackBar_Tc.Maximum = 9000
        Me.T209_TrackBar_Tc.Minimum = 2000
        Me.T209_TrackBar_Tc.Name = "T209_TrackBar_Tc"
        Me.T209_TrackBar_Tc.Size = New Size(340, 45)
        Me.T209_TrackBar_Tc.TickFrequency = 500
        Me.T209_TrackBar_Tc.Value = 2700
        Me.T209_Button_Send.Location = New Point(10, 166)
        Me.T209_Button_Send.Name = "T209_Button_Send"
        Me.T209_Button_Send.Size = New Size(84, 23)
        Me.T209_Button_Off.Location = New Point(96, 166)
        Me.T209_Button_Off.Name = "T209_Button_Off"
        Me.T209_Button_Off.Size = New Size(84, 23)
        Me.T209_Button_Min.Location = New Point(182, 166)
        Me.T209_Button_Min.Name = "T209_Button_Min"
        Me.T209_Button_Min.Size = New Size(84, 23)
        Me.T209_Button_Max.Location = New Point(268, 166)
        Me.T209_Button_Max.Name = "T209_Button_Max"
        Me.T209_Button_Max.Size = New Size(84, 23)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene0)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene0)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene16)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene1)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene1)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene17)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene2)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene2)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene18)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene3)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene3)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene19)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene4)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene4)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene20)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene5)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene5)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene21)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene6)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene6)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene22)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene7)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene7)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene23)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene8)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene8)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene24)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene9)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene9)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene25)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene10)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene10)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene26)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene11)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene11)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene27)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene12)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene12)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene28)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene13)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene13)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene29)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene14)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene14)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene30)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_Button_Scene15)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene15)
        Me.A102A_T8_GroupBox_Scenes.Controls.Add(Me.T209_ComboBox_Scene31)
        Me.A102A_T8_GroupBox_Scenes.Location = New Point(370, 4)
        Me.A102A_T8_GroupBox_Scenes.Name = "A102A_T8_GroupBox_Scenes"
        Me.A102A_T8_GroupBox_Scenes.Size = New Size(364, 240)
        Me.T209_Button_Scene0.Location = New Point(10, 20)
        Me.T209_Button_Scene0.Name = "T209_Button_Scene0"
        Me.T209_Button_Scene0.Size = New Size(36, 23)
        Me.T209_Button_Scene0.Text = "0"
        Me.T209_ComboBox_Scene0.Location = New Point(48, 21)
        Me.T209_ComboBox_Scene0.Name = "T209_ComboBox_Scene0"
        Me.T209_ComboBox_Scene0.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene16.Location = New Point(114, 21)
        Me.T209_ComboBox_Scene16.Name = "T209_ComboBox_Scene16"
        Me.T209_ComboBox_Scene16.Size = New Size(64, 21)
        Me.T209_Button_Scene1.Location = New Point(10, 47)
        Me.T209_Button_Scene1.Name = "T209_Button_Scene1"
        Me.T209_Button_Scene1.Size = New Size(36, 23)
        Me.T209_Button_Scene1.Text = "1"
        Me.T209_ComboBox_Scene1.Location = New Point(48, 48)
        Me.T209_ComboBox_Scene1.Name = "T209_ComboBox_Scene1"
        Me.T209_ComboBox_Scene1.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene17.Location = New Point(114, 48)
        Me.T209_ComboBox_Scene17.Name = "T209_ComboBox_Scene17"
        Me.T209_ComboBox_Scene17.Size = New Size(64, 21)
        Me.T209_Button_Scene2.Location = New Point(10, 74)
        Me.T209_Button_Scene2.Name = "T209_Button_Scene2"
        Me.T209_Button_Scene2.Size = New Size(36, 23)
        Me.T209_Button_Scene2.Text = "2"
        Me.T209_ComboBox_Scene2.Location = New Point(48, 75)
        Me.T209_ComboBox_Scene2.Name = "T209_ComboBox_Scene2"
        Me.T209_ComboBox_Scene2.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene18.Location = New Point(114, 75)
        Me.T209_ComboBox_Scene18.Name = "T209_ComboBox_Scene18"
        Me.T209_ComboBox_Scene18.Size = New Size(64, 21)
        Me.T209_Button_Scene3.Location = New Point(10, 101)
        Me.T209_Button_Scene3.Name = "T209_Button_Scene3"
        Me.T209_Button_Scene3.Size = New Size(36, 23)
        Me.T209_Button_Scene3.Text = "3"
        Me.T209_ComboBox_Scene3.Location = New Point(48, 102)
        Me.T209_ComboBox_Scene3.Name = "T209_ComboBox_Scene3"
        Me.T209_ComboBox_Scene3.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene19.Location = New Point(114, 102)
        Me.T209_ComboBox_Scene19.Name = "T209_ComboBox_Scene19"
        Me.T209_ComboBox_Scene19.Size = New Size(64, 21)
        Me.T209_Button_Scene4.Location = New Point(10, 128)
        Me.T209_Button_Scene4.Name = "T209_Button_Scene4"
        Me.T209_Button_Scene4.Size = New Size(36, 23)
        Me.T209_Button_Scene4.Text = "4"
        Me.T209_ComboBox_Scene4.Location = New Point(48, 129)
        Me.T209_ComboBox_Scene4.Name = "T209_ComboBox_Scene4"
        Me.T209_ComboBox_Scene4.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene20.Location = New Point(114, 129)
        Me.T209_ComboBox_Scene20.Name = "T209_ComboBox_Scene20"
        Me.T209_ComboBox_Scene20.Size = New Size(64, 21)
        Me.T209_Button_Scene5.Location = New Point(10, 155)
        Me.T209_Button_Scene5.Name = "T209_Button_Scene5"
        Me.T209_Button_Scene5.Size = New Size(36, 23)
        Me.T209_Button_Scene5.Text = "5"
        Me.T209_ComboBox_Scene5.Location = New Point(48, 156)
        Me.T209_ComboBox_Scene5.Name = "T209_ComboBox_Scene5"
        Me.T209_ComboBox_Scene5.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene21.Location = New Point(114, 156)
        Me.T209_ComboBox_Scene21.Name = "T209_ComboBox_Scene21"
        Me.T209_ComboBox_Scene21.Size = New Size(64, 21)
        Me.T209_Button_Scene6.Location = New Point(10, 182)
        Me.T209_Button_Scene6.Name = "T209_Button_Scene6"
        Me.T209_Button_Scene6.Size = New Size(36, 23)
        Me.T209_Button_Scene6.Text = "6"
        Me.T209_ComboBox_Scene6.Location = New Point(48, 183)
        Me.T209_ComboBox_Scene6.Name = "T209_ComboBox_Scene6"
        Me.T209_ComboBox_Scene6.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene22.Location = New Point(114, 183)
        Me.T209_ComboBox_Scene22.Name = "T209_ComboBox_Scene22"
        Me.T209_ComboBox_Scene22.Size = New Size(64, 21)
        Me.T209_Button_Scene7.Location = New Point(10, 209)
        Me.T209_Button_Scene7.Name = "T209_Button_Scene7"
        Me.T209_Button_Scene7.Size = New Size(36, 23)
        Me.T209_Button_Scene7.Text = "7"
        Me.T209_ComboBox_Scene7.Location = New Point(48, 210)
        Me.T209_ComboBox_Scene7.Name = "T209_ComboBox_Scene7"
        Me.T209_ComboBox_Scene7.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene23.Location = New Point(114, 210)
        Me.T209_ComboBox_Scene23.Name = "T209_ComboBox_Scene23"
        Me.T209_ComboBox_Scene23.Size = New Size(64, 21)
        Me.T209_Button_Scene8.Location = New Point(186, 20)
        Me.T209_Button_Scene8.Name = "T209_Button_Scene8"
        Me.T209_Button_Scene8.Size = New Size(36, 23)
        Me.T209_Button_Scene8.Text = "8"
        Me.T209_ComboBox_Scene8.Location = New Point(224, 21)
        Me.T209_ComboBox_Scene8.Name = "T209_ComboBox_Scene8"
        Me.T209_ComboBox_Scene8.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene24.Location = New Point(290, 21)
        Me.T209_ComboBox_Scene24.Name = "T209_ComboBox_Scene24"
        Me.T209_ComboBox_Scene24.Size = New Size(64, 21)
        Me.T209_Button_Scene9.Location = New Point(186, 47)
        Me.T209_Button_Scene9.Name = "T209_Button_Scene9"
        Me.T209_Button_Scene9.Size = New Size(36, 23)
        Me.T209_Button_Scene9.Text = "9"
        Me.T209_ComboBox_Scene9.Location = New Point(224, 48)
        Me.T209_ComboBox_Scene9.Name = "T209_ComboBox_Scene9"
        Me.T209_ComboBox_Scene9.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene25.Location = New Point(290, 48)
        Me.T209_ComboBox_Scene25.Name = "T209_ComboBox_Scene25"
        Me.T209_ComboBox_Scene25.Size = New Size(64, 21)
        Me.T209_Button_Scene10.Location = New Point(186, 74)
        Me.T209_Button_Scene10.Name = "T209_Button_Scene10"
        Me.T209_Button_Scene10.Size = New Size(36, 23)
        Me.T209_Button_Scene10.Text = "10"
        Me.T209_ComboBox_Scene10.Location = New Point(224, 75)
        Me.T209_ComboBox_Scene10.Name = "T209_ComboBox_Scene10"
        Me.T209_ComboBox_Scene10.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene26.Location = New Point(290, 75)
        Me.T209_ComboBox_Scene26.Name = "T209_ComboBox_Scene26"
        Me.T209_ComboBox_Scene26.Size = New Size(64, 21)
        Me.T209_Button_Scene11.Location = New Point(186, 101)
        Me.T209_Button_Scene11.Name = "T209_Button_Scene11"
        Me.T209_Button_Scene11.Size = New Size(36, 23)
        Me.T209_Button_Scene11.Text = "11"
        Me.T209_ComboBox_Scene11.Location = New Point(224, 102)
        Me.T209_ComboBox_Scene11.Name = "T209_ComboBox_Scene11"
        Me.T209_ComboBox_Scene11.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene27.Location = New Point(290, 102)
        Me.T209_ComboBox_Scene27.Name = "T209_ComboBox_Scene27"
        Me.T209_ComboBox_Scene27.Size = New Size(64, 21)
        Me.T209_Button_Scene12.Location = New Point(186, 128)
        Me.T209_Button_Scene12.Name = "T209_Button_Scene12"
        Me.T209_Button_Scene12.Size = New Size(36, 23)
        Me.T209_Button_Scene12.Text = "12"
        Me.T209_ComboBox_Scene12.Location = New Point(224, 129)
        Me.T209_ComboBox_Scene12.Name = "T209_ComboBox_Scene12"
        Me.T209_ComboBox_Scene12.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene28.Location = New Point(290, 129)
        Me.T209_ComboBox_Scene28.Name = "T209_ComboBox_Scene28"
        Me.T209_ComboBox_Scene28.Size = New Size(64, 21)
        Me.T209_Button_Scene13.Location = New Point(186, 155)
        Me.T209_Button_Scene13.Name = "T209_Button_Scene13"
        Me.T209_Button_Scene13.Size = New Size(36, 23)
        Me.T209_Button_Scene13.Text = "13"
        Me.T209_ComboBox_Scene13.Location = New Point(224, 156)
        Me.T209_ComboBox_Scene13.Name = "T209_ComboBox_Scene13"
        Me.T209_ComboBox_Scene13.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene29.Location = New Point(290, 156)
        Me.T209_ComboBox_Scene29.Name = "T209_ComboBox_Scene29"
        Me.T209_ComboBox_Scene29.Size = New Size(64, 21)
        Me.T209_Button_Scene14.Location = New Point(186, 182)
        Me.T209_Button_Scene14.Name = "T209_Button_Scene14"
        Me.T209_Button_Scene14.Size = New Size(36, 23)
        Me.T209_Button_Scene14.Text = "14"
        Me.T209_ComboBox_Scene14.Location = New Point(224, 183)
        Me.T209_ComboBox_Scene14.Name = "T209_ComboBox_Scene14"
        Me.T209_ComboBox_Scene14.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene30.Location = New Point(290, 183)
        Me.T209_ComboBox_Scene30.Name = "T209_ComboBox_Scene30"
        Me.T209_ComboBox_Scene30.Size = New Size(64, 21)
        Me.T209_Button_Scene15.Location = New Point(186, 209)
        Me.T209_Button_Scene15.Name = "T209_Button_Scene15"
        Me.T209_Button_Scene15.Size = New Size(36, 23)
        Me.T209_Button_Scene15.Text = "15"
        Me.T209_ComboBox_Scene15.Location = New Point(224, 210)
        Me.T209_ComboBox_Scene15.Name = "T209_ComboBox_Scene15"
        Me.T209_ComboBox_Scene15.Size = New Size(64, 21)
        Me.T209_ComboBox_Scene31.Location = New Point(290, 210)
        Me.T209_ComboBox_Scene31.Name = "T209_ComboBox_Scene31"
        Me.T209_ComboBox_Scene31.Size = New Size(64, 21)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_MaxLevel)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_MaxLevel)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_MinLevel)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_MinLevel)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_PowerOnLevel)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_PowerOnLevel)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_SystemFailureLevel)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_SystemFailureLevel)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_FadeTime)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_FadeTime)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_FadeRate)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_FadeRate)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_Coolest)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_Coolest)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_Warmest)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_Warmest)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_CoolLED)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_CoolLed)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_warmLED)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_WarmLed)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_PowerOnTc)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_PowerOnTc)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.A102A_T8_Label_Parameter_SystemFailureTc)
        Me.A102A_T8_GroupBox_Parameter.Controls.Add(Me.T209_ComboBox_SystemFailureTc)
        Me.A102A_T8_GroupBox_Parameter.Location = New Point(4, 248)
        Me.A102A_T8_GroupBox_Parameter.Name = "A102A_T8_GroupBox_Parameter"
        Me.A102A_T8_GroupBox_Parameter.Size = New Size(730, 132)
        Me.A102A_T8_Label_Parameter_MaxLevel.Location = New Point(10, 23)
        Me.A102A_T8_Label_Parameter_MaxLevel.Name = "A102A_T8_Label_Parameter_MaxLevel"
        Me.A102A_T8_Label_Parameter_MaxLevel.Size = New Size(120, 23)
        Me.T209_ComboBox_MaxLevel.Location = New Point(132, 20)
        Me.T209_ComboBox_MaxLevel.Name = "T209_ComboBox_MaxLevel"
        Me.T209_ComboBox_MaxLevel.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_MinLevel.Location = New Point(10, 49)
        Me.A102A_T8_Label_Parameter_MinLevel.Name = "A102A_T8_Label_Parameter_MinLevel"
        Me.A102A_T8_Label_Parameter_MinLevel.Size = New Size(120, 23)
        Me.T209_ComboBox_MinLevel.Location = New Point(132, 46)
        Me.T209_ComboBox_MinLevel.Name = "T209_ComboBox_MinLevel"
        Me.T209_ComboBox_MinLevel.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_PowerOnLevel.Location = New Point(10, 75)
        Me.A102A_T8_Label_Parameter_PowerOnLevel.Name = "A102A_T8_Label_Parameter_PowerOnLevel"
        Me.A102A_T8_Label_Parameter_PowerOnLevel.Size = New Size(120, 23)
        Me.T209_ComboBox_PowerOnLevel.Location = New Point(132, 72)
        Me.T209_ComboBox_PowerOnLevel.Name = "T209_ComboBox_PowerOnLevel"
        Me.T209_ComboBox_PowerOnLevel.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_SystemFailureLevel.Location = New Point(10, 101)
        Me.A102A_T8_Label_Parameter_SystemFailureLevel.Name = "A102A_T8_Label_Parameter_SystemFailureLevel"
        Me.A102A_T8_Label_Parameter_SystemFailureLevel.Size = New Size(120, 23)
        Me.T209_ComboBox_SystemFailureLevel.Location = New Point(132, 98)
        Me.T209_ComboBox_SystemFailureLevel.Name = "T209_ComboBox_SystemFailureLevel"
        Me.T209_ComboBox_SystemFailureLevel.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_FadeTime.Location = New Point(250, 23)
        Me.A102A_T8_Label_Parameter_FadeTime.Name = "A102A_T8_Label_Parameter_FadeTime"
        Me.A102A_T8_Label_Parameter_FadeTime.Size = New Size(120, 23)
        Me.T209_ComboBox_FadeTime.Location = New Point(372, 20)
        Me.T209_ComboBox_FadeTime.Name = "T209_ComboBox_FadeTime"
        Me.T209_ComboBox_FadeTime.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_FadeRate.Location = New Point(250, 49)
        Me.A102A_T8_Label_Parameter_FadeRate.Name = "A102A_T8_Label_Parameter_FadeRate"
        Me.A102A_T8_Label_Parameter_FadeRate.Size = New Size(120, 23)
        Me.T209_ComboBox_FadeRate.Location = New Point(372, 46)
        Me.T209_ComboBox_FadeRate.Name = "T209_ComboBox_FadeRate"
        Me.T209_ComboBox_FadeRate.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_Coolest.Location = New Point(250, 75)
        Me.A102A_T8_Label_Parameter_Coolest.Name = "A102A_T8_Label_Parameter_Coolest"
        Me.A102A_T8_Label_Parameter_Coolest.Size = New Size(120, 23)
        Me.T209_ComboBox_Coolest.Location = New Point(372, 72)
        Me.T209_ComboBox_Coolest.Name = "T209_ComboBox_Coolest"
        Me.T209_ComboBox_Coolest.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_Warmest.Location = New Point(250, 101)
        Me.A102A_T8_Label_Parameter_Warmest.Name = "A102A_T8_Label_Parameter_Warmest"
        Me.A102A_T8_Label_Parameter_Warmest.Size = New Size(120, 23)
        Me.T209_ComboBox_Warmest.Location = New Point(372, 98)
        Me.T209_ComboBox_Warmest.Name = "T209_ComboBox_Warmest"
        Me.T209_ComboBox_Warmest.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_CoolLED.Location = New Point(490, 23)
        Me.A102A_T8_Label_Parameter_CoolLED.Name = "A102A_T8_Label_Parameter_CoolLED"
        Me.A102A_T8_Label_Parameter_CoolLED.Size = New Size(120, 23)
        Me.T209_ComboBox_CoolLed.Location = New Point(612, 20)
        Me.T209_ComboBox_CoolLed.Name = "T209_ComboBox_CoolLed"
        Me.T209_ComboBox_CoolLed.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_warmLED.Location = New Point(490, 49)
        Me.A102A_T8_Label_Parameter_warmLED.Name = "A102A_T8_Label_Parameter_warmLED"
        Me.A102A_T8_Label_Parameter_warmLED.Size = New Size(120, 23)
        Me.T209_ComboBox_WarmLed.Location = New Point(612, 46)
        Me.T209_ComboBox_WarmLed.Name = "T209_ComboBox_WarmLed"
        Me.T209_ComboBox_WarmLed.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_PowerOnTc.Location = New Point(490, 75)
        Me.A102A_T8_Label_Parameter_PowerOnTc.Name = "A102A_T8_Label_Parameter_PowerOnTc"
        Me.A102A_T8_Label_Parameter_PowerOnTc.Size = New Size(120, 23)
        Me.T209_ComboBox_PowerOnTc.Location = New Point(612, 72)
        Me.T209_ComboBox_PowerOnTc.Name = "T209_ComboBox_PowerOnTc"
        Me.T209_ComboBox_PowerOnTc.Size = New Size(104, 21)
        Me.A102A_T8_Label_Parameter_SystemFailureTc.Location = New Point(490, 101)
        Me.A102A_T8_Label_Parameter_SystemFailureTc.Name = "A102A_T8_Label_Parameter_SystemFailureTc"
        Me.A102A_T8_Label_Parameter_SystemFailureTc.Size = New Size(120, 23)
        Me.T209_ComboBox_SystemFailureTc.Location = New Point(612, 98)
        Me.T209_ComboBox_SystemFailureTc.Name = "T209_ComboBox_SystemFailureTc"
        Me.T209_ComboBox_SystemFailureTc.Size = New Size(104, 21)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeT102StatusPage()
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label180)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label_Status102_Gear_b0)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label182)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label_Status102_Gear_b1)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label186)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label_Status102_Gear_b2)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label190)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label_Status102_Gear_b3)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label200)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label_Status102_Gear_b4)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label204)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label_Status102_Gear_b5)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label210)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label_Status102_Gear_b6)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label212)
        Me.A102A_GroupBox_Status_Status.Controls.Add(Me.Label_Status102_Gear_b7)
        Me.A102A_GroupBox_Status_Status.Location = New Point(4, 4)
        Me.A102A_GroupBox_Status_Status.Name = "A102A_GroupBox_Status_Status"
        Me.A102A_GroupBox_Status_Status.Size = New Size(240, 204)
        Me.Label180.Location = New Point(10, 20)
        Me.Label180.Name = "Label180"
        Me.Label180.Text = "Bit 0:"
        Me.Label_Status102_Gear_b0.Location = New Point(116, 20)
        Me.Label_Status102_Gear_b0.Name = "Label_Status102_Gear_b0"
        Me.Label182.Location = New Point(10, 42)
        Me.Label182.Name = "Label182"
        Me.Label182.Text = "Bit 1:"
        Me.Label_Status102_Gear_b1.Location = New Point(116, 42)
        Me.Label_Status102_Gear_b1.Name = "Label_Status102_Gear_b1"
        Me.Label186.Location = New Point(10, 64)
        Me.Label186.Name = "Label186"
        Me.Label186.Text = "Bit 2:"
        Me.Label_Status102_Gear_b2.Location = New Point(116, 64)
        Me.Label_Status102_Gear_b2.Name = "Label_Status102_Gear_b2"
        Me.Label190.Location = New Point(10, 86)
        Me.Label190.Name = "Label190"
        Me.Label190.Text = "Bit 3:"
        Me.Label_Status102_Gear_b3.Location = New Point(116, 86)
        Me.Label_Status102_Gear_b3.Name = "Label_Status102_Gear_b3"
        Me.Label200.Location = New Point(10, 108)
        Me.Label200.Name = "Label200"
        Me.Label200.Text = "Bit 4:"
        Me.Label_Status102_Gear_b4.Location = New Point(116, 108)
        Me.Label_Status102_Gear_b4.Name = "Label_Status102_Gear_b4"
        Me.Label204.Location = New Point(10, 130)
        Me.Label204.Name = "Label204"
        Me.Label204.Text = "Bit 5:"
        Me.Label_Status102_Gear_b5.Location = New Point(116, 130)
        Me.Label_Status102_Gear_b5.Name = "Label_Status102_Gear_b5"
        Me.Label210.Location = New Point(10, 152)
        Me.Label210.Name = "Label210"
        Me.Label210.Text = "Bit 6:"
        Me.Label_Status102_Gear_b6.Location = New Point(116, 152)
        Me.Label_Status102_Gear_b6.Name = "Label_Status102_Gear_b6"
        Me.Label212.Location = New Point(10, 174)
        Me.Label212.Name = "Label212"
        Me.Label212.Text = "Bit 7:"
        Me.Label_Status102_Gear_b7.Location = New Point(116, 174)
        Me.Label_Status102_Gear_b7.Name = "Label_Status102_Gear_b7"
        Me.TabControlT102AStatus.Controls.Add(Me.TabControlT102AStatus_T1)
        Me.TabControlT102AStatus.Controls.Add(Me.TabControlT102AStatus_T6)
        Me.TabControlT102AStatus.Controls.Add(Me.TabControlT102AStatus_T7)
        Me.TabControlT102AStatus.Controls.Add(Me.TabControlT102AStatus_T8)
        Me.TabControlT102AStatus.Controls.Add(Me.TabControlT102AStatus_Tx)
        Me.TabControlT102AStatus.Location = New Point(250, 4)
        Me.TabControlT102AStatus.Name = "TabControlT102AStatus"
        Me.TabControlT102AStatus.Size = New Size(488, 470)
        Me.TabControlT102AStatus_T1.Controls.Add(Me.Panel9)
        Me.TabControlT102AStatus_T1.Name = "TabControlT102AStatus_T1"
        Me.TabControlT102AStatus_T1.Text = "T1"
        Me.TabControlT102AStatus_T6.Name = "TabControlT102AStatus_T6"
        Me.TabControlT102AStatus_T6.Text = "T6"
        Me.TabControlT102AStatus_T7.Controls.Add(Me.A102A_GroupBox_Status_T7_Relais)
        Me.TabControlT102AStatus_T7.Name = "TabControlT102AStatus_T7"
        Me.TabControlT102AStatus_T7.Text = "T7"
        Me.TabControlT102AStatus_T8.Name = "TabControlT102AStatus_T8"
        Me.TabControlT102AStatus_T8.Text = "T8"
        Me.TabControlT102AStatus_Tx.Name = "TabControlT102AStatus_Tx"
        Me.TabControlT102AStatus_Tx.Text = "Tx"
        Me.Panel9.Controls.Add(Me.A102A_GroupBox_Status_T1_OperationMode)
        Me.Panel9.Controls.Add(Me.A102A_GroupBox_Status_T1_EmLightStatus)
        Me.Panel9.Controls.Add(Me.A102A_GroupBox_Status_T1_Faults)
        Me.Panel9.Controls.Add(Me.A102A_GroupBox_Status_T1_AdditionalInfo)
        Me.Panel9.Location = New Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New Size(480, 440)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label114)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label_Status202_OperatingMode_b0)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label132)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label_Status202_OperatingMode_b1)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label140)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label_Status202_OperatingMode_b2)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label148)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label_Status202_OperatingMode_b3)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label152)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label_Status202_OperatingMode_b4)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label159)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label_Status202_OperatingMode_b5)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label165)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label_Status202_OperatingMode_b6)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label168)
        Me.A102A_GroupBox_Status_T1_OperationMode.Controls.Add(Me.Label_Status202_OperatingMode_b7)
        Me.A102A_GroupBox_Status_T1_OperationMode.Location = New Point(2, 2)
        Me.A102A_GroupBox_Status_T1_OperationMode.Name = "A102A_GroupBox_Status_T1_OperationMode"
        Me.A102A_GroupBox_Status_T1_OperationMode.Size = New Size(234, 204)
        Me.Label114.Location = New Point(10, 20)
        Me.Label114.Name = "Label114"
        Me.Label114.Text = "Bit 0:"
        Me.Label_Status202_OperatingMode_b0.Location = New Point(116, 20)
        Me.Label_Status202_OperatingMode_b0.Name = "Label_Status202_OperatingMode_b0"
        Me.Label132.Location = New Point(10, 42)
        Me.Label132.Name = "Label132"
        Me.Label132.Text = "Bit 1:"
        Me.Label_Status202_OperatingMode_b1.Location = New Point(116, 42)
        Me.Label_Status202_OperatingMode_b1.Name = "Label_Status202_OperatingMode_b1"
        Me.Label140.Location = New Point(10, 64)
        Me.Label140.Name = "Label140"
        Me.Label140.Text = "Bit 2:"
        Me.Label_Status202_OperatingMode_b2.Location = New Point(116, 64)
        Me.Label_Status202_OperatingMode_b2.Name = "Label_Status202_OperatingMode_b2"
        Me.Label148.Location = New Point(10, 86)
        Me.Label148.Name = "Label148"
        Me.Label148.Text = "Bit 3:"
        Me.Label_Status202_OperatingMode_b3.Location = New Point(116, 86)
        Me.Label_Status202_OperatingMode_b3.Name = "Label_Status202_OperatingMode_b3"
        Me.Label152.Location = New Point(10, 108)
        Me.Label152.Name = "Label152"
        Me.Label152.Text = "Bit 4:"
        Me.Label_Status202_OperatingMode_b4.Location = New Point(116, 108)
        Me.Label_Status202_OperatingMode_b4.Name = "Label_Status202_OperatingMode_b4"
        Me.Label159.Location = New Point(10, 130)
        Me.Label159.Name = "Label159"
        Me.Label159.Text = "Bit 5:"
        Me.Label_Status202_OperatingMode_b5.Location = New Point(116, 130)
        Me.Label_Status202_OperatingMode_b5.Name = "Label_Status202_OperatingMode_b5"
        Me.Label165.Location = New Point(10, 152)
        Me.Label165.Name = "Label165"
        Me.Label165.Text = "Bit 6:"
        Me.Label_Status202_OperatingMode_b6.Location = New Point(116, 152)
        Me.Label_Status202_OperatingMode_b6.Name = "Label_Status202_OperatingMode_b6"
        Me.Label168.Location = New Point(10, 174)
        Me.Label168.Name = "Label168"
        Me.Label168.Text = "Bit 7:"
        Me.Label_Status202_OperatingMode_b7.Location = New Point(116, 174)
        Me.Label_Status202_OperatingMode_b7.Name = "Label_Status202_OperatingMode_b7"
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label178)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label_Status202_LightingStatus_b0)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label184)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label_Status202_LightingStatus_b1)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label192)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label_Status202_LightingStatus_b2)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label194)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label_Status202_LightingStatus_b3)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label198)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label_Status202_LightingStatus_b4)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label206)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label_Status202_LightingStatus_b5)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label219)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label_Status202_LightingStatus_b6)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label220)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Controls.Add(Me.Label_Status202_LightingStatus_b7)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Location = New Point(240, 2)
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Name = "A102A_GroupBox_Status_T1_EmLightStatus"
        Me.A102A_GroupBox_Status_T1_EmLightStatus.Size = New Size(234, 204)
        Me.Label178.Location = New Point(10, 20)
        Me.Label178.Name = "Label178"
        Me.Label178.Text = "Bit 0:"
        Me.Label_Status202_LightingStatus_b0.Location = New Point(116, 20)
        Me.Label_Status202_LightingStatus_b0.Name = "Label_Status202_LightingStatus_b0"
        Me.Label184.Location = New Point(10, 42)
        Me.Label184.Name = "Label184"
        Me.Label184.Text = "Bit 1:"
        Me.Label_Status202_LightingStatus_b1.Location = New Point(116, 42)
        Me.Label_Status202_LightingStatus_b1.Name = "Label_Status202_LightingStatus_b1"
        Me.Label192.Location = New Point(10, 64)
        Me.Label192.Name = "Label192"
        Me.Label192.Text = "Bit 2:"
        Me.Label_Status202_LightingStatus_b2.Location = New Point(116, 64)
        Me.Label_Status202_LightingStatus_b2.Name = "Label_Status202_LightingStatus_b2"
        Me.Label194.Location = New Point(10, 86)
        Me.Label194.Name = "Label194"
        Me.Label194.Text = "Bit 3:"
        Me.Label_Status202_LightingStatus_b3.Location = New Point(116, 86)
        Me.Label_Status202_LightingStatus_b3.Name = "Label_Status202_LightingStatus_b3"
        Me.Label198.Location = New Point(10, 108)
        Me.Label198.Name = "Label198"
        Me.Label198.Text = "Bit 4:"
        Me.Label_Status202_LightingStatus_b4.Location = New Point(116, 108)
        Me.Label_Status202_LightingStatus_b4.Name = "Label_Status202_LightingStatus_b4"
        Me.Label206.Location = New Point(10, 130)
        Me.Label206.Name = "Label206"
        Me.Label206.Text = "Bit 5:"
        Me.Label_Status202_LightingStatus_b5.Location = New Point(116, 130)
        Me.Label_Status202_LightingStatus_b5.Name = "Label_Status202_LightingStatus_b5"
        Me.Label219.Location = New Point(10, 152)
        Me.Label219.Name = "Label219"
        Me.Label219.Text = "Bit 6:"
        Me.Label_Status202_LightingStatus_b6.Location = New Point(116, 152)
        Me.Label_Status202_LightingStatus_b6.Name = "Label_Status202_LightingStatus_b6"
        Me.Label220.Location = New Point(10, 174)
        Me.Label220.Name = "Label220"
        Me.Label220.Text = "Bit 7:"
        Me.Label_Status202_LightingStatus_b7.Location = New Point(116, 174)
        Me.Label_Status202_LightingStatus_b7.Name = "Label_Status202_LightingStatus_b7"
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label241)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label_Status202_Faults_b0)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label243)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label_Status202_Faults_b1)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label245)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label_Status202_Faults_b2)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label250)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label_Status202_Faults_b3)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label252)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label_Status202_Faults_b4)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label254)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label_Status202_Faults_b5)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label257)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label_Status202_Faults_b6)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label258)
        Me.A102A_GroupBox_Status_T1_Faults.Controls.Add(Me.Label_Status202_Faults_b7)
        Me.A102A_GroupBox_Status_T1_Faults.Location = New Point(2, 210)
        Me.A102A_GroupBox_Status_T1_Faults.Name = "A102A_GroupBox_Status_T1_Faults"
        Me.A102A_GroupBox_Status_T1_Faults.Size = New Size(234, 204)
        Me.Label241.Location = New Point(10, 20)
        Me.Label241.Name = "Label241"
        Me.Label241.Text = "Bit 0:"
        Me.Label_Status202_Faults_b0.Location = New Point(116, 20)
        Me.Label_Status202_Faults_b0.Name = "Label_Status202_Faults_b0"
        Me.Label243.Location = New Point(10, 42)
        Me.Label243.Name = "Label243"
        Me.Label243.Text = "Bit 1:"
        Me.Label_Status202_Faults_b1.Location = New Point(116, 42)
        Me.Label_Status202_Faults_b1.Name = "Label_Status202_Faults_b1"
        Me.Label245.Location = New Point(10, 64)
        Me.Label245.Name = "Label245"
        Me.Label245.Text = "Bit 2:"
        Me.Label_Status202_Faults_b2.Location = New Point(116, 64)
        Me.Label_Status202_Faults_b2.Name = "Label_Status202_Faults_b2"
        Me.Label250.Location = New Point(10, 86)
        Me.Label250.Name = "Label250"
        Me.Label250.Text = "Bit 3:"
        Me.Label_Status202_Faults_b3.Location = New Point(116, 86)
        Me.Label_Status202_Faults_b3.Name = "Label_Status202_Faults_b3"
        Me.Label252.Location = New Point(10, 108)
        Me.Label252.Name = "Label252"
        Me.Label252.Text = "Bit 4:"
        Me.Label_Status202_Faults_b4.Location = New Point(116, 108)
        Me.Label_Status202_Faults_b4.Name = "Label_Status202_Faults_b4"
        Me.Label254.Location = New Point(10, 130)
        Me.Label254.Name = "Label254"
        Me.Label254.Text = "Bit 5:"
        Me.Label_Status202_Faults_b5.Location = New Point(116, 130)
        Me.Label_Status202_Faults_b5.Name = "Label_Status202_Faults_b5"
        Me.Label257.Location = New Point(10, 152)
        Me.Label257.Name = "Label257"
        Me.Label257.Text = "Bit 6:"
        Me.Label_Status202_Faults_b6.Location = New Point(116, 152)
        Me.Label_Status202_Faults_b6.Name = "Label_Status202_Faults_b6"
        Me.Label258.Location = New Point(10, 174)
        Me.Label258.Name = "Label258"
        Me.Label258.Text = "Bit 7:"
        Me.Label_Status202_Faults_b7.Location = New Point(116, 174)
        Me.Label_Status202_Faults_b7.Name = "Label_Status202_Faults_b7"
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.Label229)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.Label_Status202_RatedDuration)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.Label231)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.Label_Status202_TotalLampBurningHours)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.Label233)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.Label_Status202_LampBurningHours)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.Label237)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.Label_Status202_TimeSpanDurationTest)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.Label238)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.Label_Status202_BatteryChargingState)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Controls.Add(Me.T202_Button_ResetLampBurningHours)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Location = New Point(240, 210)
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Name = "A102A_GroupBox_Status_T1_AdditionalInfo"
        Me.A102A_GroupBox_Status_T1_AdditionalInfo.Size = New Size(234, 160)
        Me.Label229.Location = New Point(10, 20)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New Size(150, 20)
        Me.Label229.Text = "Rated duration:"
        Me.Label_Status202_RatedDuration.Location = New Point(164, 20)
        Me.Label_Status202_RatedDuration.Name = "Label_Status202_RatedDuration"
        Me.Label_Status202_RatedDuration.Size = New Size(66, 20)
        Me.Label231.Location = New Point(10, 42)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New Size(150, 20)
        Me.Label231.Text = "Total lamp burning hours:"
        Me.Label_Status202_TotalLampBurningHours.Location = New Point(164, 42)
        Me.Label_Status202_TotalLampBurningHours.Name = "Label_Status202_TotalLampBurningHours"
        Me.Label_Status202_TotalLampBurningHours.Size = New Size(66, 20)
        Me.Label233.Location = New Point(10, 64)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New Size(150, 20)
        Me.Label233.Text = "Lamp burning hours:"
        Me.Label_Status202_LampBurningHours.Location = New Point(164, 64)
        Me.Label_Status202_LampBurningHours.Name = "Label_Status202_LampBurningHours"
        Me.Label_Status202_LampBurningHours.Size = New Size(66, 20)
        Me.Label237.Location = New Point(10, 86)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New Size(150, 20)
        Me.Label237.Text = "Time span duration test:"
        Me.Label_Status202_TimeSpanDurationTest.Location = New Point(164, 86)
        Me.Label_Status202_TimeSpanDurationTest.Name = "Label_Status202_TimeSpanDurationTest"
        Me.Label_Status202_TimeSpanDurationTest.Size = New Size(66, 20)
        Me.Label238.Location = New Point(10, 108)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New Size(150, 20)
        Me.Label238.Text = "Battery charging state:"
        Me.Label_Status202_BatteryChargingState.Location = New Point(164, 108)
        Me.Label_Status202_BatteryChargingState.Name = "Label_Status202_BatteryChargingState"
        Me.Label_Status202_BatteryChargingState.Size = New Size(66, 20)
        Me.T202_Button_ResetLampBurningHours.Location = New Point(10, 130)
        Me.T202_Button_ResetLampBurningHours.Name = "T202_Button_ResetLampBurningHours"
        Me.A102A_GroupBox_Status_T7_Relais.Controls.Add(Me.Label27)
        Me.A102A_GroupBox_Status_T7_Relais.Controls.Add(Me.Label_Status208_SwitchStatus_b2_3)
        Me.A102A_GroupBox_Status_T7_Relais.Location = New Point(4, 4)
        Me.A102A_GroupBox_Status_T7_Relais.Name = "A102A_GroupBox_Status_T7_Relais"
        Me.A102A_GroupBox_Status_T7_Relais.Size = New Size(300, 52)
        Me.Label27.Location = New Point(10, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New Size(120, 20)
        Me.Label27.Text = "Switch status:"
        Me.Label_Status208_SwitchStatus_b2_3.Location = New Point(134, 22)
        Me.Label_Status208_SwitchStatus_b2_3.Name = "Label_Status208_SwitchStatus_b2_3"
        Me.Label_Status208_SwitchStatus_b2_3.Size = New Size(150, 20)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeT102BankPages()
        Me.A102A_GroupBox_DaliPS_Info.Controls.Add(Me.CheckBox_B250_EnablePS)
        Me.A102A_GroupBox_DaliPS_Info.Controls.Add(Me.A102A_Label_DaliPS_MaxCurrent)
        Me.A102A_GroupBox_DaliPS_Info.Controls.Add(Me.Label_B250_Maximum_output_current)
        Me.A102A_GroupBox_DaliPS_Info.Controls.Add(Me.A102A_Label_DaliPS_GuaranteedCurrent)
        Me.A102A_GroupBox_DaliPS_Info.Controls.Add(Me.Label_B250_Guaranteed_output_current)
        Me.A102A_GroupBox_DaliPS_Info.Controls.Add(Me.A102A_Label_DaliPS_Note)
        Me.A102A_GroupBox_DaliPS_Info.Location = New Point(4, 4)
        Me.A102A_GroupBox_DaliPS_Info.Name = "A102A_GroupBox_DaliPS_Info"
        Me.A102A_GroupBox_DaliPS_Info.Size = New Size(400, 130)
        Me.CheckBox_B250_EnablePS.Location = New Point(10, 20)
        Me.CheckBox_B250_EnablePS.Name = "CheckBox_B250_EnablePS"
        Me.CheckBox_B250_EnablePS.Size = New Size(250, 24)
        Me.A102A_Label_DaliPS_MaxCurrent.Location = New Point(10, 50)
        Me.A102A_Label_DaliPS_MaxCurrent.Name = "A102A_Label_DaliPS_MaxCurrent"
        Me.A102A_Label_DaliPS_MaxCurrent.Size = New Size(150, 23)
        Me.Label_B250_Maximum_output_current.Location = New Point(164, 50)
        Me.Label_B250_Maximum_output_current.Name = "Label_B250_Maximum_output_current"
        Me.Label_B250_Maximum_output_current.Size = New Size(200, 23)
        Me.A102A_Label_DaliPS_GuaranteedCurrent.Location = New Point(10, 74)
        Me.A102A_Label_DaliPS_GuaranteedCurrent.Name = "A102A_Label_DaliPS_GuaranteedCurrent"
        Me.A102A_Label_DaliPS_GuaranteedCurrent.Size = New Size(150, 23)
        Me.Label_B250_Guaranteed_output_current.Location = New Point(164, 74)
        Me.Label_B250_Guaranteed_output_current.Name = "Label_B250_Guaranteed_output_current"
        Me.Label_B250_Guaranteed_output_current.Size = New Size(200, 23)
        Me.A102A_Label_DaliPS_Note.Location = New Point(10, 100)
        Me.A102A_Label_DaliPS_Note.Name = "A102A_Label_DaliPS_Note"
        Me.A102A_Label_DaliPS_Note.Size = New Size(300, 23)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label120)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Luminaire_iden_num)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label121)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Luminaire_gtin)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label122)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_CRI)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label137)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Nominal_light_output)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label135)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Nominal_maximum_AC_mains_voltage)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label133)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Nominal_minimum_AC_mains_voltage)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label131)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Power_at_minimum_dim_level)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label129)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Nominal_input_power)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label127)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Luminaire_Date)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label125)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Format_id)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label123)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Light_distribution)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label147)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Luminaire_identification)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label145)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Luminaire_body_colour)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label143)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Light_distribution_type)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label141)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_CCT)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label138)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Customer_stocking_number)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label128)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_OEM_name)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label124)
        Me.A102A_GroupBox_Luminatire_Info.Controls.Add(Me.Label_B251_Lamp_current_max)
        Me.A102A_GroupBox_Luminatire_Info.Location = New Point(4, 4)
        Me.A102A_GroupBox_Luminatire_Info.Name = "A102A_GroupBox_Luminatire_Info"
        Me.A102A_GroupBox_Luminatire_Info.Size = New Size(734, 244)
        Me.Label120.Location = New Point(8, 20)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New Size(210, 20)
        Me.Label120.Text = "Luminaire iden num:"
        Me.Label_B251_Luminaire_iden_num.Location = New Point(222, 20)
        Me.Label_B251_Luminaire_iden_num.Name = "Label_B251_Luminaire_iden_num"
        Me.Label_B251_Luminaire_iden_num.Size = New Size(150, 20)
        Me.Label121.Location = New Point(8, 44)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New Size(210, 20)
        Me.Label121.Text = "Luminaire gtin:"
        Me.Label_B251_Luminaire_gtin.Location = New Point(222, 44)
        Me.Label_B251_Luminaire_gtin.Name = "Label_B251_Luminaire_gtin"
        Me.Label_B251_Luminaire_gtin.Size = New Size(150, 20)
        Me.Label122.Location = New Point(8, 68)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New Size(210, 20)
        Me.Label122.Text = "CRI:"
        Me.Label_B251_CRI.Location = New Point(222, 68)
        Me.Label_B251_CRI.Name = "Label_B251_CRI"
        Me.Label_B251_CRI.Size = New Size(150, 20)
        Me.Label137.Location = New Point(8, 92)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New Size(210, 20)
        Me.Label137.Text = "Nominal light output:"
        Me.Label_B251_Nominal_light_output.Location = New Point(222, 92)
        Me.Label_B251_Nominal_light_output.Name = "Label_B251_Nominal_light_output"
        Me.Label_B251_Nominal_light_output.Size = New Size(150, 20)
        Me.Label135.Location = New Point(8, 116)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New Size(210, 20)
        Me.Label135.Text = "Nominal maximum AC mains voltage:"
        Me.Label_B251_Nominal_maximum_AC_mains_voltage.Location = New Point(222, 116)
        Me.Label_B251_Nominal_maximum_AC_mains_voltage.Name = "Label_B251_Nominal_maximum_AC_mains_voltage"
        Me.Label_B251_Nominal_maximum_AC_mains_voltage.Size = New Size(150, 20)
        Me.Label133.Location = New Point(8, 140)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New Size(210, 20)
        Me.Label133.Text = "Nominal minimum AC mains voltage:"
        Me.Label_B251_Nominal_minimum_AC_mains_voltage.Location = New Point(222, 140)
        Me.Label_B251_Nominal_minimum_AC_mains_voltage.Name = "Label_B251_Nominal_minimum_AC_mains_voltage"
        Me.Label_B251_Nominal_minimum_AC_mains_voltage.Size = New Size(150, 20)
        Me.Label131.Location = New Point(8, 164)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New Size(210, 20)
        Me.Label131.Text = "Power at minimum dim level:"
        Me.Label_B251_Power_at_minimum_dim_level.Location = New Point(222, 164)
        Me.Label_B251_Power_at_minimum_dim_level.Name = "Label_B251_Power_at_minimum_dim_level"
        Me.Label_B251_Power_at_minimum_dim_level.Size = New Size(150, 20)
        Me.Label129.Location = New Point(8, 188)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New Size(210, 20)
        Me.Label129.Text = "Nominal input power:"
        Me.Label_B251_Nominal_input_power.Location = New Point(222, 188)
        Me.Label_B251_Nominal_input_power.Name = "Label_B251_Nominal_input_power"
        Me.Label_B251_Nominal_input_power.Size = New Size(150, 20)
        Me.Label127.Location = New Point(8, 212)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New Size(210, 20)
        Me.Label127.Text = "Luminaire Date:"
        Me.Label_B251_Luminaire_Date.Location = New Point(222, 212)
        Me.Label_B251_Luminaire_Date.Name = "Label_B251_Luminaire_Date"
        Me.Label_B251_Luminaire_Date.Size = New Size(150, 20)
        Me.Label125.Location = New Point(372, 20)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New Size(210, 20)
        Me.Label125.Text = "Format id:"
        Me.Label_B251_Format_id.Location = New Point(586, 20)
        Me.Label_B251_Format_id.Name = "Label_B251_Format_id"
        Me.Label_B251_Format_id.Size = New Size(150, 20)
        Me.Label123.Location = New Point(372, 44)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New Size(210, 20)
        Me.Label123.Text = "Light distribution:"
        Me.Label_B251_Light_distribution.Location = New Point(586, 44)
        Me.Label_B251_Light_distribution.Name = "Label_B251_Light_distribution"
        Me.Label_B251_Light_distribution.Size = New Size(150, 20)
        Me.Label147.Location = New Point(372, 68)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New Size(210, 20)
        Me.Label147.Text = "Luminaire identification:"
        Me.Label_B251_Luminaire_identification.Location = New Point(586, 68)
        Me.Label_B251_Luminaire_identification.Name = "Label_B251_Luminaire_identification"
        Me.Label_B251_Luminaire_identification.Size = New Size(150, 20)
        Me.Label145.Location = New Point(372, 92)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New Size(210, 20)
        Me.Label145.Text = "Luminaire body colour:"
        Me.Label_B251_Luminaire_body_colour.Location = New Point(586, 92)
        Me.Label_B251_Luminaire_body_colour.Name = "Label_B251_Luminaire_body_colour"
        Me.Label_B251_Luminaire_body_colour.Size = New Size(150, 20)
        Me.Label143.Location = New Point(372, 116)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New Size(210, 20)
        Me.Label143.Text = "Light distribution type:"
        Me.Label_B251_Light_distribution_type.Location = New Point(586, 116)
        Me.Label_B251_Light_distribution_type.Name = "Label_B251_Light_distribution_type"
        Me.Label_B251_Light_distribution_type.Size = New Size(150, 20)
        Me.Label141.Location = New Point(372, 140)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New Size(210, 20)
        Me.Label141.Text = "CCT:"
        Me.Label_B251_CCT.Location = New Point(586, 140)
        Me.Label_B251_CCT.Name = "Label_B251_CCT"
        Me.Label_B251_CCT.Size = New Size(150, 20)
        Me.Label138.Location = New Point(372, 164)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New Size(210, 20)
        Me.Label138.Text = "Customer stocking number:"
        Me.Label_B251_Customer_stocking_number.Location = New Point(586, 164)
        Me.Label_B251_Customer_stocking_number.Name = "Label_B251_Customer_stocking_number"
        Me.Label_B251_Customer_stocking_number.Size = New Size(150, 20)
        Me.Label128.Location = New Point(372, 188)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New Size(210, 20)
        Me.Label128.Text = "OEM name:"
        Me.Label_B251_OEM_name.Location = New Point(586, 188)
        Me.Label_B251_OEM_name.Name = "Label_B251_OEM_name"
        Me.Label_B251_OEM_name.Size = New Size(150, 20)
        Me.Label124.Location = New Point(372, 212)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New Size(210, 20)
        Me.Label124.Text = "Lamp current max:"
        Me.Label_B251_Lamp_current_max.Location = New Point(586, 212)
        Me.Label_B251_Lamp_current_max.Name = "Label_B251_Lamp_current_max"
        Me.Label_B251_Lamp_current_max.Size = New Size(150, 20)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label154)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label_B252_Active_Energy)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label156)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label_B252_Active_Energy_Load_side)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label158)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label_B252_Apparent_Energy)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label166)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label_B252_Active_Power)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label169)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label_B252_Active_Power_Load_side)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label170)
        Me.A102A_GroupBox_Energy_Info.Controls.Add(Me.Label_B252_Apparent_Power)
        Me.A102A_GroupBox_Energy_Info.Location = New Point(4, 4)
        Me.A102A_GroupBox_Energy_Info.Name = "A102A_GroupBox_Energy_Info"
        Me.A102A_GroupBox_Energy_Info.Size = New Size(400, 172)
        Me.Label154.Location = New Point(8, 20)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New Size(180, 20)
        Me.Label154.Text = "Active Energy:"
        Me.Label_B252_Active_Energy.Location = New Point(192, 20)
        Me.Label_B252_Active_Energy.Name = "Label_B252_Active_Energy"
        Me.Label_B252_Active_Energy.Size = New Size(190, 20)
        Me.Label156.Location = New Point(8, 44)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New Size(180, 20)
        Me.Label156.Text = "Active Energy Load side:"
        Me.Label_B252_Active_Energy_Load_side.Location = New Point(192, 44)
        Me.Label_B252_Active_Energy_Load_side.Name = "Label_B252_Active_Energy_Load_side"
        Me.Label_B252_Active_Energy_Load_side.Size = New Size(190, 20)
        Me.Label158.Location = New Point(8, 68)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New Size(180, 20)
        Me.Label158.Text = "Apparent Energy:"
        Me.Label_B252_Apparent_Energy.Location = New Point(192, 68)
        Me.Label_B252_Apparent_Energy.Name = "Label_B252_Apparent_Energy"
        Me.Label_B252_Apparent_Energy.Size = New Size(190, 20)
        Me.Label166.Location = New Point(8, 92)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New Size(180, 20)
        Me.Label166.Text = "Active Power:"
        Me.Label_B252_Active_Power.Location = New Point(192, 92)
        Me.Label_B252_Active_Power.Name = "Label_B252_Active_Power"
        Me.Label_B252_Active_Power.Size = New Size(190, 20)
        Me.Label169.Location = New Point(8, 116)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New Size(180, 20)
        Me.Label169.Text = "Active Power Load side:"
        Me.Label_B252_Active_Power_Load_side.Location = New Point(192, 116)
        Me.Label_B252_Active_Power_Load_side.Name = "Label_B252_Active_Power_Load_side"
        Me.Label_B252_Active_Power_Load_side.Size = New Size(190, 20)
        Me.Label170.Location = New Point(8, 140)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New Size(180, 20)
        Me.Label170.Text = "Apparent Power:"
        Me.Label_B252_Apparent_Power.Location = New Point(192, 140)
        Me.Label_B252_Apparent_Power.Name = "Label_B252_Apparent_Power"
        Me.Label_B252_Apparent_Power.Size = New Size(190, 20)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label113)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Operating_time)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label119)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Start_counter)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label130)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Supply_voltage)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label142)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Supply_voltage_frequency)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label146)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Powerfactor)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label149)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Overall_failure_condition)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label151)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Overall_failure_condition_counter)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label153)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Supply_undervoltage)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label157)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Supply_undervoltage_counter)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label160)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Supply_overvoltage)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label162)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Supply_overvoltage_counter)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label164)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Output_power_limitation)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label167)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Output_power_limitation_counter)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label172)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Thermal_derating)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label175)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Thermal_derating_counter)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label176)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Thermal_shutdown)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label177)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Thermal_shutdown_counter)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label134)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Temperature)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label139)
        Me.A102A_GroupBox_Diagnostic_Driver.Controls.Add(Me.Label_B253_Output_current_percentage)
        Me.A102A_GroupBox_Diagnostic_Driver.Location = New Point(4, 4)
        Me.A102A_GroupBox_Diagnostic_Driver.Name = "A102A_GroupBox_Diagnostic_Driver"
        Me.A102A_GroupBox_Diagnostic_Driver.Size = New Size(364, 408)
        Me.Label113.Location = New Point(8, 20)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New Size(230, 20)
        Me.Label113.Text = "Operating time:"
        Me.Label_B253_Operating_time.Location = New Point(242, 20)
        Me.Label_B253_Operating_time.Name = "Label_B253_Operating_time"
        Me.Label_B253_Operating_time.Size = New Size(116, 20)
        Me.Label119.Location = New Point(8, 40)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New Size(230, 20)
        Me.Label119.Text = "Start counter:"
        Me.Label_B253_Start_counter.Location = New Point(242, 40)
        Me.Label_B253_Start_counter.Name = "Label_B253_Start_counter"
        Me.Label_B253_Start_counter.Size = New Size(116, 20)
        Me.Label130.Location = New Point(8, 60)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New Size(230, 20)
        Me.Label130.Text = "Supply voltage:"
        Me.Label_B253_Supply_voltage.Location = New Point(242, 60)
        Me.Label_B253_Supply_voltage.Name = "Label_B253_Supply_voltage"
        Me.Label_B253_Supply_voltage.Size = New Size(116, 20)
        Me.Label142.Location = New Point(8, 80)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New Size(230, 20)
        Me.Label142.Text = "Supply voltage frequency:"
        Me.Label_B253_Supply_voltage_frequency.Location = New Point(242, 80)
        Me.Label_B253_Supply_voltage_frequency.Name = "Label_B253_Supply_voltage_frequency"
        Me.Label_B253_Supply_voltage_frequency.Size = New Size(116, 20)
        Me.Label146.Location = New Point(8, 100)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New Size(230, 20)
        Me.Label146.Text = "Powerfactor:"
        Me.Label_B253_Powerfactor.Location = New Point(242, 100)
        Me.Label_B253_Powerfactor.Name = "Label_B253_Powerfactor"
        Me.Label_B253_Powerfactor.Size = New Size(116, 20)
        Me.Label149.Location = New Point(8, 120)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New Size(230, 20)
        Me.Label149.Text = "Overall failure condition:"
        Me.Label_B253_Overall_failure_condition.Location = New Point(242, 120)
        Me.Label_B253_Overall_failure_condition.Name = "Label_B253_Overall_failure_condition"
        Me.Label_B253_Overall_failure_condition.Size = New Size(116, 20)
        Me.Label151.Location = New Point(8, 140)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New Size(230, 20)
        Me.Label151.Text = "Overall failure condition counter:"
        Me.Label_B253_Overall_failure_condition_counter.Location = New Point(242, 140)
        Me.Label_B253_Overall_failure_condition_counter.Name = "Label_B253_Overall_failure_condition_counter"
        Me.Label_B253_Overall_failure_condition_counter.Size = New Size(116, 20)
        Me.Label153.Location = New Point(8, 160)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New Size(230, 20)
        Me.Label153.Text = "Supply undervoltage:"
        Me.Label_B253_Supply_undervoltage.Location = New Point(242, 160)
        Me.Label_B253_Supply_undervoltage.Name = "Label_B253_Supply_undervoltage"
        Me.Label_B253_Supply_undervoltage.Size = New Size(116, 20)
        Me.Label157.Location = New Point(8, 180)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New Size(230, 20)
        Me.Label157.Text = "Supply undervoltage counter:"
        Me.Label_B253_Supply_undervoltage_counter.Location = New Point(242, 180)
        Me.Label_B253_Supply_undervoltage_counter.Name = "Label_B253_Supply_undervoltage_counter"
        Me.Label_B253_Supply_undervoltage_counter.Size = New Size(116, 20)
        Me.Label160.Location = New Point(8, 200)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New Size(230, 20)
        Me.Label160.Text = "Supply overvoltage:"
        Me.Label_B253_Supply_overvoltage.Location = New Point(242, 200)
        Me.Label_B253_Supply_overvoltage.Name = "Label_B253_Supply_overvoltage"
        Me.Label_B253_Supply_overvoltage.Size = New Size(116, 20)
        Me.Label162.Location = New Point(8, 220)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New Size(230, 20)
        Me.Label162.Text = "Supply overvoltage counter:"
        Me.Label_B253_Supply_overvoltage_counter.Location = New Point(242, 220)
        Me.Label_B253_Supply_overvoltage_counter.Name = "Label_B253_Supply_overvoltage_counter"
        Me.Label_B253_Supply_overvoltage_counter.Size = New Size(116, 20)
        Me.Label164.Location = New Point(8, 240)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New Size(230, 20)
        Me.Label164.Text = "Output power limitation:"
        Me.Label_B253_Output_power_limitation.Location = New Point(242, 240)
        Me.Label_B253_Output_power_limitation.Name = "Label_B253_Output_power_limitation"
        Me.Label_B253_Output_power_limitation.Size = New Size(116, 20)
        Me.Label167.Location = New Point(8, 260)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New Size(230, 20)
        Me.Label167.Text = "Output power limitation counter:"
        Me.Label_B253_Output_power_limitation_counter.Location = New Point(242, 260)
        Me.Label_B253_Output_power_limitation_counter.Name = "Label_B253_Output_power_limitation_counter"
        Me.Label_B253_Output_power_limitation_counter.Size = New Size(116, 20)
        Me.Label172.Location = New Point(8, 280)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New Size(230, 20)
        Me.Label172.Text = "Thermal derating:"
        Me.Label_B253_Thermal_derating.Location = New Point(242, 280)
        Me.Label_B253_Thermal_derating.Name = "Label_B253_Thermal_derating"
        Me.Label_B253_Thermal_derating.Size = New Size(116, 20)
        Me.Label175.Location = New Point(8, 300)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New Size(230, 20)
        Me.Label175.Text = "Thermal derating counter:"
        Me.Label_B253_Thermal_derating_counter.Location = New Point(242, 300)
        Me.Label_B253_Thermal_derating_counter.Name = "Label_B253_Thermal_derating_counter"
        Me.Label_B253_Thermal_derating_counter.Size = New Size(116, 20)
        Me.Label176.Location = New Point(8, 320)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New Size(230, 20)
        Me.Label176.Text = "Thermal shutdown:"
        Me.Label_B253_Thermal_shutdown.Location = New Point(242, 320)
        Me.Label_B253_Thermal_shutdown.Name = "Label_B253_Thermal_shutdown"
        Me.Label_B253_Thermal_shutdown.Size = New Size(116, 20)
        Me.Label177.Location = New Point(8, 340)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New Size(230, 20)
        Me.Label177.Text = "Thermal shutdown counter:"
        Me.Label_B253_Thermal_shutdown_counter.Location = New Point(242, 340)
        Me.Label_B253_Thermal_shutdown_counter.Name = "Label_B253_Thermal_shutdown_counter"
        Me.Label_B253_Thermal_shutdown_counter.Size = New Size(116, 20)
        Me.Label134.Location = New Point(8, 360)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New Size(230, 20)
        Me.Label134.Text = "Temperature:"
        Me.Label_B253_Temperature.Location = New Point(242, 360)
        Me.Label_B253_Temperature.Name = "Label_B253_Temperature"
        Me.Label_B253_Temperature.Size = New Size(116, 20)
        Me.Label139.Location = New Point(8, 380)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New Size(230, 20)
        Me.Label139.Text = "Output current percentage:"
        Me.Label_B253_Output_current_percentage.Location = New Point(242, 380)
        Me.Label_B253_Output_current_percentage.Name = "Label_B253_Output_current_percentage"
        Me.Label_B253_Output_current_percentage.Size = New Size(116, 20)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label183)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Start_counter_resettable)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label185)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Start_counter)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label187)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_On_time_resettable)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label189)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_On_time)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label191)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Light_source_voltage)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label195)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Light_source_current)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label197)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Overall_failure_condition)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label199)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Overall_failure_condition_counter)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label201)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Short_circuit)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label203)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Short_circuit_counter)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label205)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Open_circuit)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label207)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Open_circuit_counter)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label209)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Thermal_derating)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label211)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Thermal_derating_counter)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label213)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Thermal_shutdown)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label216)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Thermal_shutdown_counter)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label217)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Controls.Add(Me.Label_B253_Light_Temperature)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Location = New Point(374, 4)
        Me.A102A_GroupBox_Diagnostic_Lightsource.Name = "A102A_GroupBox_Diagnostic_Lightsource"
        Me.A102A_GroupBox_Diagnostic_Lightsource.Size = New Size(364, 368)
        Me.Label183.Location = New Point(8, 20)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New Size(230, 20)
        Me.Label183.Text = "Start counter resettable:"
        Me.Label_B253_Light_Start_counter_resettable.Location = New Point(242, 20)
        Me.Label_B253_Light_Start_counter_resettable.Name = "Label_B253_Light_Start_counter_resettable"
        Me.Label_B253_Light_Start_counter_resettable.Size = New Size(116, 20)
        Me.Label185.Location = New Point(8, 40)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New Size(230, 20)
        Me.Label185.Text = "Start counter:"
        Me.Label_B253_Light_Start_counter.Location = New Point(242, 40)
        Me.Label_B253_Light_Start_counter.Name = "Label_B253_Light_Start_counter"
        Me.Label_B253_Light_Start_counter.Size = New Size(116, 20)
        Me.Label187.Location = New Point(8, 60)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New Size(230, 20)
        Me.Label187.Text = "On time resettable:"
        Me.Label_B253_Light_On_time_resettable.Location = New Point(242, 60)
        Me.Label_B253_Light_On_time_resettable.Name = "Label_B253_Light_On_time_resettable"
        Me.Label_B253_Light_On_time_resettable.Size = New Size(116, 20)
        Me.Label189.Location = New Point(8, 80)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New Size(230, 20)
        Me.Label189.Text = "On time:"
        Me.Label_B253_Light_On_time.Location = New Point(242, 80)
        Me.Label_B253_Light_On_time.Name = "Label_B253_Light_On_time"
        Me.Label_B253_Light_On_time.Size = New Size(116, 20)
        Me.Label191.Location = New Point(8, 100)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New Size(230, 20)
        Me.Label191.Text = "Light source voltage:"
        Me.Label_B253_Light_Light_source_voltage.Location = New Point(242, 100)
        Me.Label_B253_Light_Light_source_voltage.Name = "Label_B253_Light_Light_source_voltage"
        Me.Label_B253_Light_Light_source_voltage.Size = New Size(116, 20)
        Me.Label195.Location = New Point(8, 120)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New Size(230, 20)
        Me.Label195.Text = "Light source current:"
        Me.Label_B253_Light_Light_source_current.Location = New Point(242, 120)
        Me.Label_B253_Light_Light_source_current.Name = "Label_B253_Light_Light_source_current"
        Me.Label_B253_Light_Light_source_current.Size = New Size(116, 20)
        Me.Label197.Location = New Point(8, 140)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New Size(230, 20)
        Me.Label197.Text = "Overall failure condition:"
        Me.Label_B253_Light_Overall_failure_condition.Location = New Point(242, 140)
        Me.Label_B253_Light_Overall_failure_condition.Name = "Label_B253_Light_Overall_failure_condition"
        Me.Label_B253_Light_Overall_failure_condition.Size = New Size(116, 20)
        Me.Label199.Location = New Point(8, 160)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New Size(230, 20)
        Me.Label199.Text = "Overall failure condition counter:"
        Me.Label_B253_Light_Overall_failure_condition_counter.Location = New Point(242, 160)
        Me.Label_B253_Light_Overall_failure_condition_counter.Name = "Label_B253_Light_Overall_failure_condition_counter"
        Me.Label_B253_Light_Overall_failure_condition_counter.Size = New Size(116, 20)
        Me.Label201.Location = New Point(8, 180)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New Size(230, 20)
        Me.Label201.Text = "Short circuit:"
        Me.Label_B253_Light_Short_circuit.Location = New Point(242, 180)
        Me.Label_B253_Light_Short_circuit.Name = "Label_B253_Light_Short_circuit"
        Me.Label_B253_Light_Short_circuit.Size = New Size(116, 20)
        Me.Label203.Location = New Point(8, 200)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New Size(230, 20)
        Me.Label203.Text = "Short circuit counter:"
        Me.Label_B253_Light_Short_circuit_counter.Location = New Point(242, 200)
        Me.Label_B253_Light_Short_circuit_counter.Name = "Label_B253_Light_Short_circuit_counter"
        Me.Label_B253_Light_Short_circuit_counter.Size = New Size(116, 20)
        Me.Label205.Location = New Point(8, 220)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New Size(230, 20)
        Me.Label205.Text = "Open circuit:"
        Me.Label_B253_Light_Open_circuit.Location = New Point(242, 220)
        Me.Label_B253_Light_Open_circuit.Name = "Label_B253_Light_Open_circuit"
        Me.Label_B253_Light_Open_circuit.Size = New Size(116, 20)
        Me.Label207.Location = New Point(8, 240)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New Size(230, 20)
        Me.Label207.Text = "Open circuit counter:"
        Me.Label_B253_Light_Open_circuit_counter.Location = New Point(242, 240)
        Me.Label_B253_Light_Open_circuit_counter.Name = "Label_B253_Light_Open_circuit_counter"
        Me.Label_B253_Light_Open_circuit_counter.Size = New Size(116, 20)
        Me.Label209.Location = New Point(8, 260)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New Size(230, 20)
        Me.Label209.Text = "Thermal derating:"
        Me.Label_B253_Light_Thermal_derating.Location = New Point(242, 260)
        Me.Label_B253_Light_Thermal_derating.Name = "Label_B253_Light_Thermal_derating"
        Me.Label_B253_Light_Thermal_derating.Size = New Size(116, 20)
        Me.Label211.Location = New Point(8, 280)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New Size(230, 20)
        Me.Label211.Text = "Thermal derating counter:"
        Me.Label_B253_Light_Thermal_derating_counter.Location = New Point(242, 280)
        Me.Label_B253_Light_Thermal_derating_counter.Name = "Label_B253_Light_Thermal_derating_counter"
        Me.Label_B253_Light_Thermal_derating_counter.Size = New Size(116, 20)
        Me.Label213.Location = New Point(8, 300)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New Size(230, 20)
        Me.Label213.Text = "Thermal shutdown:"
        Me.Label_B253_Light_Thermal_shutdown.Location = New Point(242, 300)
        Me.Label_B253_Light_Thermal_shutdown.Name = "Label_B253_Light_Thermal_shutdown"
        Me.Label_B253_Light_Thermal_shutdown.Size = New Size(116, 20)
        Me.Label216.Location = New Point(8, 320)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New Size(230, 20)
        Me.Label216.Text = "Thermal shutdown counter:"
        Me.Label_B253_Light_Thermal_shutdown_counter.Location = New Point(242, 320)
        Me.Label_B253_Light_Thermal_shutdown_counter.Name = "Label_B253_Light_Thermal_shutdown_counter"
        Me.Label_B253_Light_Thermal_shutdown_counter.Size = New Size(116, 20)
        Me.Label217.Location = New Point(8, 340)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New Size(230, 20)
        Me.Label217.Text = "Temperature:"
        Me.Label_B253_Light_Temperature.Location = New Point(242, 340)
        Me.Label_B253_Light_Temperature.Name = "Label_B253_Light_Temperature"
        Me.Label_B253_Light_Temperature.Size = New Size(116, 20)
        Me.A102A_GroupBox_Diagnostic_Luminaire.Controls.Add(Me.Label236)
        Me.A102A_GroupBox_Diagnostic_Luminaire.Controls.Add(Me.Label_B253_Controlgear_reference_temp)
        Me.A102A_GroupBox_Diagnostic_Luminaire.Controls.Add(Me.Label247)
        Me.A102A_GroupBox_Diagnostic_Luminaire.Controls.Add(Me.Label_B253_Median_useful_Lightsource_starts)
        Me.A102A_GroupBox_Diagnostic_Luminaire.Controls.Add(Me.Label248)
        Me.A102A_GroupBox_Diagnostic_Luminaire.Controls.Add(Me.Label_B253_Median_useful_Luminaire_life)
        Me.A102A_GroupBox_Diagnostic_Luminaire.Location = New Point(374, 376)
        Me.A102A_GroupBox_Diagnostic_Luminaire.Name = "A102A_GroupBox_Diagnostic_Luminaire"
        Me.A102A_GroupBox_Diagnostic_Luminaire.Size = New Size(364, 86)
        Me.Label236.Location = New Point(8, 20)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New Size(230, 20)
        Me.Label236.Text = "Controlgear reference temp:"
        Me.Label_B253_Controlgear_reference_temp.Location = New Point(242, 20)
        Me.Label_B253_Controlgear_reference_temp.Name = "Label_B253_Controlgear_reference_temp"
        Me.Label_B253_Controlgear_reference_temp.Size = New Size(116, 20)
        Me.Label247.Location = New Point(8, 40)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New Size(230, 20)
        Me.Label247.Text = "Median useful Lightsource starts:"
        Me.Label_B253_Median_useful_Lightsource_starts.Location = New Point(242, 40)
        Me.Label_B253_Median_useful_Lightsource_starts.Name = "Label_B253_Median_useful_Lightsource_starts"
        Me.Label_B253_Median_useful_Lightsource_starts.Size = New Size(116, 20)
        Me.Label248.Location = New Point(8, 60)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New Size(230, 20)
        Me.Label248.Text = "Median useful Luminaire life:"
        Me.Label_B253_Median_useful_Luminaire_life.Location = New Point(242, 60)
        Me.Label_B253_Median_useful_Luminaire_life.Name = "Label_B253_Median_useful_Luminaire_life"
        Me.Label_B253_Median_useful_Luminaire_life.Size = New Size(116, 20)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeT102EmergencyPages()
        Me.A102A_GroupBox_Diagnostic_TestSettings.Controls.Add(Me.T202_Button_Identify)
        Me.A102A_GroupBox_Diagnostic_TestSettings.Controls.Add(Me.A102A_Label_Em_RetainedTime)
        Me.A102A_GroupBox_Diagnostic_TestSettings.Controls.Add(Me.Panel147)
        Me.A102A_GroupBox_Diagnostic_TestSettings.Location = New Point(4, 4)
        Me.A102A_GroupBox_Diagnostic_TestSettings.Name = "A102A_GroupBox_Diagnostic_TestSettings"
        Me.A102A_GroupBox_Diagnostic_TestSettings.Size = New Size(360, 84)
        Me.T202_Button_Identify.Location = New Point(10, 20)
        Me.T202_Button_Identify.Name = "T202_Button_Identify"
        Me.T202_Button_Identify.Size = New Size(100, 23)
        Me.A102A_Label_Em_RetainedTime.Location = New Point(10, 53)
        Me.A102A_Label_Em_RetainedTime.Name = "A102A_Label_Em_RetainedTime"
        Me.Panel147.Controls.Add(Me.T202_TextBox_ProlongTime)
        Me.Panel147.Controls.Add(Me.T202_Label_ProlongTime)
        Me.Panel147.Location = New Point(124, 48)
        Me.Panel147.Name = "Panel147"
        Me.Panel147.Size = New Size(230, 28)
        Me.T202_TextBox_ProlongTime.Location = New Point(0, 2)
        Me.T202_TextBox_ProlongTime.Name = "T202_TextBox_ProlongTime"
        Me.T202_TextBox_ProlongTime.Size = New Size(50, 20)
        Me.T202_Label_ProlongTime.Location = New Point(56, 5)
        Me.T202_Label_ProlongTime.Name = "T202_Label_ProlongTime"
        Me.T202_Label_ProlongTime.Size = New Size(170, 20)
        Me.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.Controls.Add(Me.T202_Button_GotoInhibitMode)
        Me.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.Controls.Add(Me.T202_Button_GotoRestMode)
        Me.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.Controls.Add(Me.T202_Button_TerminateInhibitRestMode)
        Me.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.Location = New Point(4, 92)
        Me.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.Name = "A102A_GroupBox_Diagnostic_AdditionalOperatingMode"
        Me.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.Size = New Size(360, 54)
        Me.T202_Button_GotoInhibitMode.Location = New Point(10, 20)
        Me.T202_Button_GotoInhibitMode.Name = "T202_Button_GotoInhibitMode"
        Me.T202_Button_GotoInhibitMode.Size = New Size(84, 23)
        Me.T202_Button_GotoRestMode.Location = New Point(98, 20)
        Me.T202_Button_GotoRestMode.Name = "T202_Button_GotoRestMode"
        Me.T202_Button_GotoRestMode.Size = New Size(84, 23)
        Me.T202_Button_TerminateInhibitRestMode.Location = New Point(186, 20)
        Me.T202_Button_TerminateInhibitRestMode.Name = "T202_Button_TerminateInhibitRestMode"
        Me.T202_Button_TerminateInhibitRestMode.Size = New Size(84, 23)
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.Controls.Add(Me.A102A_Label_Em_EmMode_Upper)
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.Controls.Add(Me.T202_TextBox_EmergencyMaxLevel)
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.Controls.Add(Me.A102A_Label_Em_EmMode_Lower)
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.Controls.Add(Me.T202_TextBox_EmergencyMinLevel)
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.Controls.Add(Me.A102A_Label_Em_EmMode_Intensity)
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.Controls.Add(Me.T202_TextBox_EmergencyLevel)
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.Location = New Point(4, 150)
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.Name = "A102A_GroupBox_Diagnostic_IntensityInEmMode"
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.Size = New Size(360, 104)
        Me.A102A_GroupBox_Diagnostic_IntensityInEmMode.Text = "Intensity in Em Mode"
        Me.A102A_Label_Em_EmMode_Upper.Location = New Point(10, 23)
        Me.A102A_Label_Em_EmMode_Upper.Name = "A102A_Label_Em_EmMode_Upper"
        Me.A102A_Label_Em_EmMode_Upper.Text = "Upper:"
        Me.T202_TextBox_EmergencyMaxLevel.Location = New Point(124, 20)
        Me.T202_TextBox_EmergencyMaxLevel.Name = "T202_TextBox_EmergencyMaxLevel"
        Me.T202_TextBox_EmergencyMaxLevel.Size = New Size(60, 20)
        Me.A102A_Label_Em_EmMode_Lower.Location = New Point(10, 49)
        Me.A102A_Label_Em_EmMode_Lower.Name = "A102A_Label_Em_EmMode_Lower"
        Me.A102A_Label_Em_EmMode_Lower.Text = "Lower:"
        Me.T202_TextBox_EmergencyMinLevel.Location = New Point(124, 46)
        Me.T202_TextBox_EmergencyMinLevel.Name = "T202_TextBox_EmergencyMinLevel"
        Me.T202_TextBox_EmergencyMinLevel.Size = New Size(60, 20)
        Me.A102A_Label_Em_EmMode_Intensity.Location = New Point(10, 75)
        Me.A102A_Label_Em_EmMode_Intensity.Name = "A102A_Label_Em_EmMode_Intensity"
        Me.A102A_Label_Em_EmMode_Intensity.Text = "Intensity:"
        Me.T202_TextBox_EmergencyLevel.Location = New Point(124, 72)
        Me.T202_TextBox_EmergencyLevel.Name = "T202_TextBox_EmergencyLevel"
        Me.T202_TextBox_EmergencyLevel.Size = New Size(60, 20)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Controls.Add(Me.A102A_Label_Em_Function_IntervalTime)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Controls.Add(Me.T202_TextBox_FunctionInterval)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Controls.Add(Me.A102A_Label_Em_Function_IntervalTimeDays)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Controls.Add(Me.A102A_Label_Em_Function_NextStartTime)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Controls.Add(Me.T202_Label_FunctionNextTestHours)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Controls.Add(Me.A102A_Label_Em_Function_NextStartTimeHours)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Controls.Add(Me.T202_Button_FunctionStart)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Controls.Add(Me.T202_Button_FunctionStop)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Location = New Point(370, 4)
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Name = "A102A_GroupBox_Diagnostic_FunctionTest"
        Me.A102A_GroupBox_Diagnostic_FunctionTest.Size = New Size(366, 110)
        Me.A102A_Label_Em_Function_IntervalTime.Location = New Point(10, 23)
        Me.A102A_Label_Em_Function_IntervalTime.Name = "A102A_Label_Em_Function_IntervalTime"
        Me.T202_TextBox_FunctionInterval.Location = New Point(124, 20)
        Me.T202_TextBox_FunctionInterval.Name = "T202_TextBox_FunctionInterval"
        Me.T202_TextBox_FunctionInterval.Size = New Size(50, 20)
        Me.A102A_Label_Em_Function_IntervalTimeDays.Location = New Point(180, 23)
        Me.A102A_Label_Em_Function_IntervalTimeDays.Name = "A102A_Label_Em_Function_IntervalTimeDays"
        Me.A102A_Label_Em_Function_IntervalTimeDays.Size = New Size(80, 23)
        Me.A102A_Label_Em_Function_NextStartTime.Location = New Point(10, 49)
        Me.A102A_Label_Em_Function_NextStartTime.Name = "A102A_Label_Em_Function_NextStartTime"
        Me.T202_Label_FunctionNextTestHours.Location = New Point(124, 49)
        Me.T202_Label_FunctionNextTestHours.Name = "T202_Label_FunctionNextTestHours"
        Me.T202_Label_FunctionNextTestHours.Size = New Size(50, 23)
        Me.A102A_Label_Em_Function_NextStartTimeHours.Location = New Point(180, 49)
        Me.A102A_Label_Em_Function_NextStartTimeHours.Name = "A102A_Label_Em_Function_NextStartTimeHours"
        Me.A102A_Label_Em_Function_NextStartTimeHours.Size = New Size(80, 23)
        Me.T202_Button_FunctionStart.Location = New Point(10, 76)
        Me.T202_Button_FunctionStart.Name = "T202_Button_FunctionStart"
        Me.T202_Button_FunctionStart.Size = New Size(84, 23)
        Me.T202_Button_FunctionStop.Location = New Point(98, 76)
        Me.T202_Button_FunctionStop.Name = "T202_Button_FunctionStop"
        Me.T202_Button_FunctionStop.Size = New Size(84, 23)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Controls.Add(Me.A102A_Label_Em_Duration_IntervalTime)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Controls.Add(Me.T202_TextBox_DurationInterval)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Controls.Add(Me.A102A_Label_Em_Duration_IntervalTimeWeeks)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Controls.Add(Me.A102A_Label_Em_Duration_NextStartTime)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Controls.Add(Me.T202_Label_DurationNextTestHours)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Controls.Add(Me.A102A_Label_Em_Duration_NextStartTimeHours)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Controls.Add(Me.A102A_Label_Em_Duration_MaxTestDelay)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Controls.Add(Me.Panel10)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Controls.Add(Me.T202_Button_DurationStart)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Controls.Add(Me.T202_Button_DurationStop)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Location = New Point(370, 118)
        Me.A102A_GroupBox_Diagnostic_DurationTest.Name = "A102A_GroupBox_Diagnostic_DurationTest"
        Me.A102A_GroupBox_Diagnostic_DurationTest.Size = New Size(366, 136)
        Me.A102A_Label_Em_Duration_IntervalTime.Location = New Point(10, 23)
        Me.A102A_Label_Em_Duration_IntervalTime.Name = "A102A_Label_Em_Duration_IntervalTime"
        Me.T202_TextBox_DurationInterval.Location = New Point(124, 20)
        Me.T202_TextBox_DurationInterval.Name = "T202_TextBox_DurationInterval"
        Me.T202_TextBox_DurationInterval.Size = New Size(50, 20)
        Me.A102A_Label_Em_Duration_IntervalTimeWeeks.Location = New Point(180, 23)
        Me.A102A_Label_Em_Duration_IntervalTimeWeeks.Name = "A102A_Label_Em_Duration_IntervalTimeWeeks"
        Me.A102A_Label_Em_Duration_IntervalTimeWeeks.Size = New Size(80, 23)
        Me.A102A_Label_Em_Duration_NextStartTime.Location = New Point(10, 49)
        Me.A102A_Label_Em_Duration_NextStartTime.Name = "A102A_Label_Em_Duration_NextStartTime"
        Me.T202_Label_DurationNextTestHours.Location = New Point(124, 49)
        Me.T202_Label_DurationNextTestHours.Name = "T202_Label_DurationNextTestHours"
        Me.T202_Label_DurationNextTestHours.Size = New Size(50, 23)
        Me.A102A_Label_Em_Duration_NextStartTimeHours.Location = New Point(180, 49)
        Me.A102A_Label_Em_Duration_NextStartTimeHours.Name = "A102A_Label_Em_Duration_NextStartTimeHours"
        Me.A102A_Label_Em_Duration_NextStartTimeHours.Size = New Size(80, 23)
        Me.A102A_Label_Em_Duration_MaxTestDelay.Location = New Point(10, 75)
        Me.A102A_Label_Em_Duration_MaxTestDelay.Name = "A102A_Label_Em_Duration_MaxTestDelay"
        Me.Panel10.Controls.Add(Me.T202_TextBox_TestDelayTime)
        Me.Panel10.Controls.Add(Me.T202_Label_TestDelayTime)
        Me.Panel10.Location = New Point(124, 70)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New Size(236, 28)
        Me.T202_TextBox_TestDelayTime.Location = New Point(0, 2)
        Me.T202_TextBox_TestDelayTime.Name = "T202_TextBox_TestDelayTime"
        Me.T202_TextBox_TestDelayTime.Size = New Size(50, 20)
        Me.T202_Label_TestDelayTime.Location = New Point(56, 5)
        Me.T202_Label_TestDelayTime.Name = "T202_Label_TestDelayTime"
        Me.T202_Label_TestDelayTime.Size = New Size(176, 20)
        Me.T202_Button_DurationStart.Location = New Point(10, 104)
        Me.T202_Button_DurationStart.Name = "T202_Button_DurationStart"
        Me.T202_Button_DurationStart.Size = New Size(84, 23)
        Me.T202_Button_DurationStop.Location = New Point(98, 104)
        Me.T202_Button_DurationStop.Name = "T202_Button_DurationStop"
        Me.T202_Button_DurationStop.Size = New Size(84, 23)
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.Controls.Add(Me.T208_CheckBox_DimUpSwitchOn)
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.Controls.Add(Me.T208_Label_Level_1)
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.Controls.Add(Me.T208_TrackBar_Level_1)
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.Controls.Add(Me.T208_CheckBox_DimDownSwitchOff)
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.Controls.Add(Me.T208_Label_Level_2)
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.Controls.Add(Me.T208_TrackBar_Level_2)
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.Location = New Point(4, 4)
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.Name = "A102A_GroupBox_Relais_BrightenSwitchOn"
        Me.A102A_GroupBox_Relais_BrightenSwitchOn.Size = New Size(360, 206)
        Me.T208_CheckBox_DimUpSwitchOn.Location = New Point(10, 20)
        Me.T208_CheckBox_DimUpSwitchOn.Name = "T208_CheckBox_DimUpSwitchOn"
        Me.T208_CheckBox_DimUpSwitchOn.Size = New Size(250, 24)
        Me.T208_Label_Level_1.Enabled = False
        Me.T208_Label_Level_1.Location = New Point(10, 45)
        Me.T208_Label_Level_1.Name = "T208_Label_Level_1"
        Me.T208_TrackBar_Level_1.Enabled = False
        Me.T208_TrackBar_Level_1.Location = New Point(10, 66)
        Me.T208_TrackBar_Level_1.Maximum = 254
        Me.T208_TrackBar_Level_1.Name = "T208_TrackBar_Level_1"
        Me.T208_TrackBar_Level_1.Size = New Size(340, 45)
        Me.T208_TrackBar_Level_1.TickFrequency = 16
        Me.T208_CheckBox_DimDownSwitchOff.Location = New Point(10, 112)
        Me.T208_CheckBox_DimDownSwitchOff.Name = "T208_CheckBox_DimDownSwitchOff"
        Me.T208_CheckBox_DimDownSwitchOff.Size = New Size(250, 24)
        Me.T208_Label_Level_2.Enabled = False
        Me.T208_Label_Level_2.Location = New Point(10, 137)
        Me.T208_Label_Level_2.Name = "T208_Label_Level_2"
        Me.T208_TrackBar_Level_2.Enabled = False
        Me.T208_TrackBar_Level_2.Location = New Point(10, 158)
        Me.T208_TrackBar_Level_2.Maximum = 254
        Me.T208_TrackBar_Level_2.Name = "T208_TrackBar_Level_2"
        Me.T208_TrackBar_Level_2.Size = New Size(340, 45)
        Me.T208_TrackBar_Level_2.TickFrequency = 16
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.Controls.Add(Me.T208_CheckBox_DimUpSwitchOff)
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.Controls.Add(Me.T208_Label_Level_3)
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.Controls.Add(Me.T208_TrackBar_Level_3)
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.Controls.Add(Me.T208_CheckBox_DimDownSwitchOn)
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.Controls.Add(Me.T208_Label_Level_4)
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.Controls.Add(Me.T208_TrackBar_Level_4)
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.Location = New Point(370, 4)
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.Name = "A102A_GroupBox_Relais_BrightenSwitchOff"
        Me.A102A_GroupBox_Relais_BrightenSwitchOff.Size = New Size(364, 206)
        Me.T208_CheckBox_DimUpSwitchOff.Location = New Point(10, 20)
        Me.T208_CheckBox_DimUpSwitchOff.Name = "T208_CheckBox_DimUpSwitchOff"
        Me.T208_CheckBox_DimUpSwitchOff.Size = New Size(250, 24)
        Me.T208_Label_Level_3.Enabled = False
        Me.T208_Label_Level_3.Location = New Point(10, 45)
        Me.T208_Label_Level_3.Name = "T208_Label_Level_3"
        Me.T208_TrackBar_Level_3.Enabled = False
        Me.T208_TrackBar_Level_3.Location = New Point(10, 66)
        Me.T208_TrackBar_Level_3.Maximum = 254
        Me.T208_TrackBar_Level_3.Name = "T208_TrackBar_Level_3"
        Me.T208_TrackBar_Level_3.Size = New Size(340, 45)
        Me.T208_TrackBar_Level_3.TickFrequency = 16
        Me.T208_CheckBox_DimDownSwitchOn.Location = New Point(10, 112)
        Me.T208_CheckBox_DimDownSwitchOn.Name = "T208_CheckBox_DimDownSwitchOn"
        Me.T208_CheckBox_DimDownSwitchOn.Size = New Size(250, 24)
        Me.T208_Label_Level_4.Enabled = False
        Me.T208_Label_Level_4.Location = New Point(10, 137)
        Me.T208_Label_Level_4.Name = "T208_Label_Level_4"
        Me.T208_TrackBar_Level_4.Enabled = False
        Me.T208_TrackBar_Level_4.Location = New Point(10, 158)
        Me.T208_TrackBar_Level_4.Maximum = 254
        Me.T208_TrackBar_Level_4.Name = "T208_TrackBar_Level_4"
        Me.T208_TrackBar_Level_4.Size = New Size(340, 45)
        Me.T208_TrackBar_Level_4.TickFrequency = 16
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeAddr103Page()
        Me.TabControlT103.Controls.Add(Me.TabControlT103_T3x)
        Me.TabControlT103.Controls.Add(Me.TabControlT103_Switch)
        Me.TabControlT103.Controls.Add(Me.TabControlT103_SwitchB)
        Me.TabControlT103.Controls.Add(Me.TabControlT103_Rot)
        Me.TabControlT103.Controls.Add(Me.TabControlT103_RotSwitch)
        Me.TabControlT103.Controls.Add(Me.TabControlT103_Pir)
        Me.TabControlT103.Dock = DockStyle.Fill
        Me.TabControlT103.Name = "TabControlT103"
        Me.PanelT103.Controls.Add(Me.A103_GroupBox_Info)
        Me.PanelT103.Controls.Add(Me.A103_GroupBox_Groups)
        Me.PanelT103.Controls.Add(Me.T103_PictureBox)
        Me.PanelT103.Dock = DockStyle.Top
        Me.PanelT103.Name = "PanelT103"
        Me.PanelT103.Size = New Size(766, 130)
        Me.A103_GroupBox_Info.Controls.Add(Me.A103_Label_Info_Product)
        Me.A103_GroupBox_Info.Controls.Add(Me.T103_Label_Product)
        Me.A103_GroupBox_Info.Controls.Add(Me.A103_Label_Info_Manufacturer)
        Me.A103_GroupBox_Info.Controls.Add(Me.T103_Label_Manufacturer)
        Me.A103_GroupBox_Info.Controls.Add(Me.A103_Label_Info_ArticleNumber)
        Me.A103_GroupBox_Info.Controls.Add(Me.T103_Label_ArticleNumber)
        Me.A103_GroupBox_Info.Controls.Add(Me.A103_Label_Info_DeviceType)
        Me.A103_GroupBox_Info.Controls.Add(Me.T103_Label_DeviceType)
        Me.A103_GroupBox_Info.Controls.Add(Me.A103_Label_Info_DaliVersion)
        Me.A103_GroupBox_Info.Controls.Add(Me.T103_Label_DaliVersion)
        Me.A103_GroupBox_Info.Controls.Add(Me.A103_Label_Info_Gtin)
        Me.A103_GroupBox_Info.Controls.Add(Me.T103_Label_Gtin)
        Me.A103_GroupBox_Info.Controls.Add(Me.A103_Label_Info_ShortAddress)
        Me.A103_GroupBox_Info.Controls.Add(Me.T103_ComboBox_ShortAddr)
        Me.A103_GroupBox_Info.Controls.Add(Me.T103_Button_SetShortAddr)
        Me.A103_GroupBox_Info.Controls.Add(Me.T103_Button_DelShortAddr)
        Me.A103_GroupBox_Info.Location = New Point(4, 2)
        Me.A103_GroupBox_Info.Name = "A103_GroupBox_Info"
        Me.A103_GroupBox_Info.Size = New Size(426, 124)
        Me.A103_Label_Info_Product.Location = New Point(8, 20)
        Me.A103_Label_Info_Product.Name = "A103_Label_Info_Product"
        Me.A103_Label_Info_Product.Size = New Size(88, 23)
        Me.T103_Label_Product.Location = New Point(100, 20)
        Me.T103_Label_Product.Name = "T103_Label_Product"
        Me.T103_Label_Product.Size = New Size(116, 23)
        Me.A103_Label_Info_Manufacturer.Location = New Point(8, 42)
        Me.A103_Label_Info_Manufacturer.Name = "A103_Label_Info_Manufacturer"
        Me.A103_Label_Info_Manufacturer.Size = New Size(88, 23)
        Me.T103_Label_Manufacturer.Location = New Point(100, 42)
        Me.T103_Label_Manufacturer.Name = "T103_Label_Manufacturer"
        Me.T103_Label_Manufacturer.Size = New Size(116, 23)
        Me.A103_Label_Info_ArticleNumber.Location = New Point(8, 64)
        Me.A103_Label_Info_ArticleNumber.Name = "A103_Label_Info_ArticleNumber"
        Me.A103_Label_Info_ArticleNumber.Size = New Size(88, 23)
        Me.T103_Label_ArticleNumber.Location = New Point(100, 64)
        Me.T103_Label_ArticleNumber.Name = "T103_Label_ArticleNumber"
        Me.T103_Label_ArticleNumber.Size = New Size(116, 23)
        Me.A103_Label_Info_DeviceType.Location = New Point(216, 20)
        Me.A103_Label_Info_DeviceType.Name = "A103_Label_Info_DeviceType"
        Me.A103_Label_Info_DeviceType.Size = New Size(88, 23)
        Me.T103_Label_DeviceType.Location = New Point(308, 20)
        Me.T103_Label_DeviceType.Name = "T103_Label_DeviceType"
        Me.T103_Label_DeviceType.Size = New Size(116, 23)
        Me.A103_Label_Info_DaliVersion.Location = New Point(216, 42)
        Me.A103_Label_Info_DaliVersion.Name = "A103_Label_Info_DaliVersion"
        Me.A103_Label_Info_DaliVersion.Size = New Size(88, 23)
        Me.T103_Label_DaliVersion.Location = New Point(308, 42)
        Me.T103_Label_DaliVersion.Name = "T103_Label_DaliVersion"
        Me.T103_Label_DaliVersion.Size = New Size(116, 23)
        Me.A103_Label_Info_Gtin.Location = New Point(216, 64)
        Me.A103_Label_Info_Gtin.Name = "A103_Label_Info_Gtin"
        Me.A103_Label_Info_Gtin.Size = New Size(88, 23)
        Me.T103_Label_Gtin.Location = New Point(308, 64)
        Me.T103_Label_Gtin.Name = "T103_Label_Gtin"
        Me.T103_Label_Gtin.Size = New Size(116, 23)
        Me.A103_Label_Info_ShortAddress.Location = New Point(8, 91)
        Me.A103_Label_Info_ShortAddress.Name = "A103_Label_Info_ShortAddress"
        Me.A103_Label_Info_ShortAddress.Size = New Size(88, 23)
        Me.T103_ComboBox_ShortAddr.Location = New Point(100, 88)
        Me.T103_ComboBox_ShortAddr.Name = "T103_ComboBox_ShortAddr"
        Me.T103_ComboBox_ShortAddr.Size = New Size(60, 21)
        Me.T103_Button_SetShortAddr.Location = New Point(166, 87)
        Me.T103_Button_SetShortAddr.Name = "T103_Button_SetShortAddr"
        Me.T103_Button_SetShortAddr.Size = New Size(90, 23)
        Me.T103_Button_DelShortAddr.Location = New Point(260, 87)
        Me.T103_Button_DelShortAddr.Name = "T103_Button_DelShortAddr"
        Me.T103_Button_DelShortAddr.Size = New Size(90, 23)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group0)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group1)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group2)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group3)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group4)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group5)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group6)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group7)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group8)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group9)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group10)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group11)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group12)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group13)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group14)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group15)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group16)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group17)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group18)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group19)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group20)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group21)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group22)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group23)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group24)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group25)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group26)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group27)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group28)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group29)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group30)
        Me.A103_GroupBox_Groups.Controls.Add(Me.T103_Button_Group31)
        Me.A103_GroupBox_Groups.Location = New Point(436, 2)
        Me.A103_GroupBox_Groups.Name = "A103_GroupBox_Groups"
        Me.A103_GroupBox_Groups.Size = New Size(270, 124)
        Me.T103_Button_Group0.BackColor = Color.Gainsboro
        Me.T103_Button_Group0.Location = New Point(8, 16)
        Me.T103_Button_Group0.Name = "T103_Button_Group0"
        Me.T103_Button_Group0.Size = New Size(30, 24)
        Me.T103_Button_Group0.Text = "0"
        Me.T103_Button_Group1.BackColor = Color.Gainsboro
        Me.T103_Button_Group1.Location = New Point(40, 16)
        Me.T103_Button_Group1.Name = "T103_Button_Group1"
        Me.T103_Button_Group1.Size = New Size(30, 24)
        Me.T103_Button_Group1.Text = "1"
        Me.T103_Button_Group2.BackColor = Color.Gainsboro
        Me.T103_Button_Group2.Location = New Point(72, 16)
        Me.T103_Button_Group2.Name = "T103_Button_Group2"
        Me.T103_Button_Group2.Size = New Size(30, 24)
        Me.T103_Button_Group2.Text = "2"
        Me.T103_Button_Group3.BackColor = Color.Gainsboro
        Me.T103_Button_Group3.Location = New Point(104, 16)
        Me.T103_Button_Group3.Name = "T103_Button_Group3"
        Me.T103_Button_Group3.Size = New Size(30, 24)
        Me.T103_Button_Group3.Text = "3"
        Me.T103_Button_Group4.BackColor = Color.Gainsboro
        Me.T103_Button_Group4.Location = New Point(136, 16)
        Me.T103_Button_Group4.Name = "T103_Button_Group4"
        Me.T103_Button_Group4.Size = New Size(30, 24)
        Me.T103_Button_Group4.Text = "4"
        Me.T103_Button_Group5.BackColor = Color.Gainsboro
        Me.T103_Button_Group5.Location = New Point(168, 16)
        Me.T103_Button_Group5.Name = "T103_Button_Group5"
        Me.T103_Button_Group5.Size = New Size(30, 24)
        Me.T103_Button_Group5.Text = "5"
        Me.T103_Button_Group6.BackColor = Color.Gainsboro
        Me.T103_Button_Group6.Location = New Point(200, 16)
        Me.T103_Button_Group6.Name = "T103_Button_Group6"
        Me.T103_Button_Group6.Size = New Size(30, 24)
        Me.T103_Button_Group6.Text = "6"
        Me.T103_Button_Group7.BackColor = Color.Gainsboro
        Me.T103_Button_Group7.Location = New Point(232, 16)
        Me.T103_Button_Group7.Name = "T103_Button_Group7"
        Me.T103_Button_Group7.Size = New Size(30, 24)
        Me.T103_Button_Group7.Text = "7"
        Me.T103_Button_Group8.BackColor = Color.Gainsboro
        Me.T103_Button_Group8.Location = New Point(8, 42)
        Me.T103_Button_Group8.Name = "T103_Button_Group8"
        Me.T103_Button_Group8.Size = New Size(30, 24)
        Me.T103_Button_Group8.Text = "8"
        Me.T103_Button_Group9.BackColor = Color.Gainsboro
        Me.T103_Button_Group9.Location = New Point(40, 42)
        Me.T103_Button_Group9.Name = "T103_Button_Group9"
        Me.T103_Button_Group9.Size = New Size(30, 24)
        Me.T103_Button_Group9.Text = "9"
        Me.T103_Button_Group10.BackColor = Color.Gainsboro
        Me.T103_Button_Group10.Location = New Point(72, 42)
        Me.T103_Button_Group10.Name = "T103_Button_Group10"
        Me.T103_Button_Group10.Size = New Size(30, 24)
        Me.T103_Button_Group10.Text = "10"
        Me.T103_Button_Group11.BackColor = Color.Gainsboro
        Me.T103_Button_Group11.Location = New Point(104, 42)
        Me.T103_Button_Group11.Name = "T103_Button_Group11"
        Me.T103_Button_Group11.Size = New Size(30, 24)
        Me.T103_Button_Group11.Text = "11"
        Me.T103_Button_Group12.BackColor = Color.Gainsboro
        Me.T103_Button_Group12.Location = New Point(136, 42)
        Me.T103_Button_Group12.Name = "T103_Button_Group12"
        Me.T103_Button_Group12.Size = New Size(30, 24)
        Me.T103_Button_Group12.Text = "12"
        Me.T103_Button_Group13.BackColor = Color.Gainsboro
        Me.T103_Button_Group13.Location = New Point(168, 42)
        Me.T103_Button_Group13.Name = "T103_Button_Group13"
        Me.T103_Button_Group13.Size = New Size(30, 24)
        Me.T103_Button_Group13.Text = "13"
        Me.T103_Button_Group14.BackColor = Color.Gainsboro
        Me.T103_Button_Group14.Location = New Point(200, 42)
        Me.T103_Button_Group14.Name = "T103_Button_Group14"
        Me.T103_Button_Group14.Size = New Size(30, 24)
        Me.T103_Button_Group14.Text = "14"
        Me.T103_Button_Group15.BackColor = Color.Gainsboro
        Me.T103_Button_Group15.Location = New Point(232, 42)
        Me.T103_Button_Group15.Name = "T103_Button_Group15"
        Me.T103_Button_Group15.Size = New Size(30, 24)
        Me.T103_Button_Group15.Text = "15"
        Me.T103_Button_Group16.BackColor = Color.Gainsboro
        Me.T103_Button_Group16.Location = New Point(8, 68)
        Me.T103_Button_Group16.Name = "T103_Button_Group16"
        Me.T103_Button_Group16.Size = New Size(30, 24)
        Me.T103_Button_Group16.Text = "16"
        Me.T103_Button_Group17.BackColor = Color.Gainsboro
        Me.T103_Button_Group17.Location = New Point(40, 68)
        Me.T103_Button_Group17.Name = "T103_Button_Group17"
        Me.T103_Button_Group17.Size = New Size(30, 24)
        Me.T103_Button_Group17.Text = "17"
        Me.T103_Button_Group18.BackColor = Color.Gainsboro
        Me.T103_Button_Group18.Location = New Point(72, 68)
        Me.T103_Button_Group18.Name = "T103_Button_Group18"
        Me.T103_Button_Group18.Size = New Size(30, 24)
        Me.T103_Button_Group18.Text = "18"
        Me.T103_Button_Group19.BackColor = Color.Gainsboro
        Me.T103_Button_Group19.Location = New Point(104, 68)
        Me.T103_Button_Group19.Name = "T103_Button_Group19"
        Me.T103_Button_Group19.Size = New Size(30, 24)
        Me.T103_Button_Group19.Text = "19"
        Me.T103_Button_Group20.BackColor = Color.Gainsboro
        Me.T103_Button_Group20.Location = New Point(136, 68)
        Me.T103_Button_Group20.Name = "T103_Button_Group20"
        Me.T103_Button_Group20.Size = New Size(30, 24)
        Me.T103_Button_Group20.Text = "20"
        Me.T103_Button_Group21.BackColor = Color.Gainsboro
        Me.T103_Button_Group21.Location = New Point(168, 68)
        Me.T103_Button_Group21.Name = "T103_Button_Group21"
        Me.T103_Button_Group21.Size = New Size(30, 24)
        Me.T103_Button_Group21.Text = "21"
        Me.T103_Button_Group22.BackColor = Color.Gainsboro
        Me.T103_Button_Group22.Location = New Point(200, 68)
        Me.T103_Button_Group22.Name = "T103_Button_Group22"
        Me.T103_Button_Group22.Size = New Size(30, 24)
        Me.T103_Button_Group22.Text = "22"
        Me.T103_Button_Group23.BackColor = Color.Gainsboro
        Me.T103_Button_Group23.Location = New Point(232, 68)
        Me.T103_Button_Group23.Name = "T103_Button_Group23"
        Me.T103_Button_Group23.Size = New Size(30, 24)
        Me.T103_Button_Group23.Text = "23"
        Me.T103_Button_Group24.BackColor = Color.Gainsboro
        Me.T103_Button_Group24.Location = New Point(8, 94)
        Me.T103_Button_Group24.Name = "T103_Button_Group24"
        Me.T103_Button_Group24.Size = New Size(30, 24)
        Me.T103_Button_Group24.Text = "24"
        Me.T103_Button_Group25.BackColor = Color.Gainsboro
        Me.T103_Button_Group25.Location = New Point(40, 94)
        Me.T103_Button_Group25.Name = "T103_Button_Group25"
        Me.T103_Button_Group25.Size = New Size(30, 24)
        Me.T103_Button_Group25.Text = "25"
        Me.T103_Button_Group26.BackColor = Color.Gainsboro
        Me.T103_Button_Group26.Location = New Point(72, 94)
        Me.T103_Button_Group26.Name = "T103_Button_Group26"
        Me.T103_Button_Group26.Size = New Size(30, 24)
        Me.T103_Button_Group26.Text = "26"
        Me.T103_Button_Group27.BackColor = Color.Gainsboro
        Me.T103_Button_Group27.Location = New Point(104, 94)
        Me.T103_Button_Group27.Name = "T103_Button_Group27"
        Me.T103_Button_Group27.Size = New Size(30, 24)
        Me.T103_Button_Group27.Text = "27"
        Me.T103_Button_Group28.BackColor = Color.Gainsboro
        Me.T103_Button_Group28.Location = New Point(136, 94)
        Me.T103_Button_Group28.Name = "T103_Button_Group28"
        Me.T103_Button_Group28.Size = New Size(30, 24)
        Me.T103_Button_Group28.Text = "28"
        Me.T103_Button_Group29.BackColor = Color.Gainsboro
        Me.T103_Button_Group29.Location = New Point(168, 94)
        Me.T103_Button_Group29.Name = "T103_Button_Group29"
        Me.T103_Button_Group29.Size = New Size(30, 24)
        Me.T103_Button_Group29.Text = "29"
        Me.T103_Button_Group30.BackColor = Color.Gainsboro
        Me.T103_Button_Group30.Location = New Point(200, 94)
        Me.T103_Button_Group30.Name = "T103_Button_Group30"
        Me.T103_Button_Group30.Size = New Size(30, 24)
        Me.T103_Button_Group30.Text = "30"
        Me.T103_Button_Group31.BackColor = Color.Gainsboro
        Me.T103_Button_Group31.Location = New Point(232, 94)
        Me.T103_Button_Group31.Name = "T103_Button_Group31"
        Me.T103_Button_Group31.Size = New Size(30, 24)
        Me.T103_Button_Group31.Text = "31"
        Me.T103_PictureBox.Location = New Point(710, 8)
        Me.T103_PictureBox.Name = "T103_PictureBox"
        Me.T103_PictureBox.Size = New Size(54, 118)
        Me.TabControlT103_T3x.Controls.Add(Me.T3xTabControl)
        Me.TabControlT103_T3x.Name = "TabControlT103_T3x"
        Me.TabControlT103_T3x.Text = "T3x"
        Me.TabControlT103_Switch.Controls.Add(Me.TabControlT103Switch)
        Me.TabControlT103_Switch.Name = "TabControlT103_Switch"
        Me.TabControlT103_Switch.Text = "Switch"
        Me.TabControlT103_SwitchB.Controls.Add(Me.TabControlT103SwitchB)
        Me.TabControlT103_SwitchB.Name = "TabControlT103_SwitchB"
        Me.TabControlT103_SwitchB.Text = "SwitchB"
        Me.TabControlT103_Rot.Controls.Add(Me.TabControlT103Rot)
        Me.TabControlT103_Rot.Name = "TabControlT103_Rot"
        Me.TabControlT103_Rot.Text = "Rot"
        Me.TabControlT103_RotSwitch.Controls.Add(Me.TabControlT103RotSwitch)
        Me.TabControlT103_RotSwitch.Name = "TabControlT103_RotSwitch"
        Me.TabControlT103_RotSwitch.Text = "RotSwitch"
        Me.TabControlT103_Pir.Controls.Add(Me.tabControlT103Pir)
        Me.TabControlT103_Pir.Name = "TabControlT103_Pir"
        Me.TabControlT103_Pir.Text = "PIR"
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeT103SwitchPages()
        Me.T3xTabControl.Controls.Add(Me.TabControlT103T3x_General)
        Me.T3xTabControl.Dock = DockStyle.Fill
        Me.T3xTabControl.Name = "T3xTabControl"
        Me.TabControlT103T3x_General.Controls.Add(Me.T3x_CheckBox_PowerCycEnable)
        Me.TabControlT103T3x_General.Controls.Add(Me.T3x_CheckBox_AppCtrlEnable)
        Me.TabControlT103T3x_General.Name = "TabControlT103T3x_General"
        Me.T3x_CheckBox_PowerCycEnable.Location = New Point(10, 10)
        Me.T3x_CheckBox_PowerCycEnable.Name = "T3x_CheckBox_PowerCycEnable"
        Me.T3x_CheckBox_PowerCycEnable.Size = New Size(300, 24)
        Me.T3x_CheckBox_AppCtrlEnable.Location = New Point(10, 36)
        Me.T3x_CheckBox_AppCtrlEnable.Name = "T3x_CheckBox_AppCtrlEnable"
        Me.T3x_CheckBox_AppCtrlEnable.Size = New Size(300, 24)
        Me.TabControlT103Switch.Controls.Add(Me.TabControlT103Switch_General)
        Me.TabControlT103Switch.Controls.Add(Me.TabControlT103Switch_Application)
        Me.TabControlT103Switch.Dock = DockStyle.Fill
        Me.TabControlT103Switch.Name = "TabControlT103Switch"
        Me.TabControlT103Switch_General.Controls.Add(Me.Switch_CheckBox_PowerCycEnable)
        Me.TabControlT103Switch_General.Controls.Add(Me.Switch_CheckBox_AppCtrlEnable)
        Me.TabControlT103Switch_General.Name = "TabControlT103Switch_General"
        Me.Switch_CheckBox_PowerCycEnable.Location = New Point(10, 10)
        Me.Switch_CheckBox_PowerCycEnable.Name = "Switch_CheckBox_PowerCycEnable"
        Me.Switch_CheckBox_PowerCycEnable.Size = New Size(300, 24)
        Me.Switch_CheckBox_AppCtrlEnable.Location = New Point(10, 36)
        Me.Switch_CheckBox_AppCtrlEnable.Name = "Switch_CheckBox_AppCtrlEnable"
        Me.Switch_CheckBox_AppCtrlEnable.Size = New Size(300, 24)
        Me.TabControlT103Switch_Application.Controls.Add(Me.TabControlT103SwitchApp)
        Me.TabControlT103Switch_Application.Controls.Add(Me.Panel2)
        Me.TabControlT103Switch_Application.Name = "TabControlT103Switch_Application"
        Me.TabControlT103SwitchApp.Controls.Add(Me.TabControlT103SwitchApp_Button1)
        Me.TabControlT103SwitchApp.Controls.Add(Me.TabControlT103SwitchApp_Button2)
        Me.TabControlT103SwitchApp.Controls.Add(Me.TabControlT103SwitchApp_Button3)
        Me.TabControlT103SwitchApp.Controls.Add(Me.TabControlT103SwitchApp_Button4)
        Me.TabControlT103SwitchApp.Location = New Point(4, 4)
        Me.TabControlT103SwitchApp.Name = "TabControlT103SwitchApp"
        Me.TabControlT103SwitchApp.Size = New Size(726, 26)
        Me.TabControlT103SwitchApp_Button1.Name = "TabControlT103SwitchApp_Button1"
        Me.TabControlT103SwitchApp_Button1.Text = "Button 1"
        Me.TabControlT103SwitchApp_Button2.Name = "TabControlT103SwitchApp_Button2"
        Me.TabControlT103SwitchApp_Button2.Text = "Button 2"
        Me.TabControlT103SwitchApp_Button3.Name = "TabControlT103SwitchApp_Button3"
        Me.TabControlT103SwitchApp_Button3.Text = "Button 3"
        Me.TabControlT103SwitchApp_Button4.Name = "TabControlT103SwitchApp_Button4"
        Me.TabControlT103SwitchApp_Button4.Text = "Button 4"
        Me.Panel2.Controls.Add(Me.A103_GroupBox_Switch_App_Command)
        Me.Panel2.Controls.Add(Me.A103_GroupBox_Switch_App_DestAddress)
        Me.Panel2.Location = New Point(4, 34)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New Size(730, 134)
        Me.A103_GroupBox_Switch_App_Command.Controls.Add(Me.A103_Label_Switch_App_ShortPress)
        Me.A103_GroupBox_Switch_App_Command.Controls.Add(Me.Switch_ComboBox_CommShort1)
        Me.A103_GroupBox_Switch_App_Command.Controls.Add(Me.Switch_ComboBox_CommShort2)
        Me.A103_GroupBox_Switch_App_Command.Controls.Add(Me.A103_Label_Switch_App_LongPress)
        Me.A103_GroupBox_Switch_App_Command.Controls.Add(Me.Switch_ComboBox_CommLong1)
        Me.A103_GroupBox_Switch_App_Command.Controls.Add(Me.Switch_ComboBox_CommLong2)
        Me.A103_GroupBox_Switch_App_Command.Location = New Point(0, 0)
        Me.A103_GroupBox_Switch_App_Command.Name = "A103_GroupBox_Switch_App_Command"
        Me.A103_GroupBox_Switch_App_Command.Size = New Size(420, 88)
        Me.A103_Label_Switch_App_ShortPress.Location = New Point(10, 25)
        Me.A103_Label_Switch_App_ShortPress.Name = "A103_Label_Switch_App_ShortPress"
        Me.A103_Label_Switch_App_ShortPress.Size = New Size(130, 23)
        Me.Switch_ComboBox_CommShort1.Location = New Point(144, 22)
        Me.Switch_ComboBox_CommShort1.Name = "Switch_ComboBox_CommShort1"
        Me.Switch_ComboBox_CommShort1.Size = New Size(130, 21)
        Me.Switch_ComboBox_CommShort2.Location = New Point(280, 22)
        Me.Switch_ComboBox_CommShort2.Name = "Switch_ComboBox_CommShort2"
        Me.Switch_ComboBox_CommShort2.Size = New Size(130, 21)
        Me.A103_Label_Switch_App_LongPress.Location = New Point(10, 55)
        Me.A103_Label_Switch_App_LongPress.Name = "A103_Label_Switch_App_LongPress"
        Me.A103_Label_Switch_App_LongPress.Size = New Size(130, 23)
        Me.Switch_ComboBox_CommLong1.Location = New Point(144, 52)
        Me.Switch_ComboBox_CommLong1.Name = "Switch_ComboBox_CommLong1"
        Me.Switch_ComboBox_CommLong1.Size = New Size(130, 21)
        Me.Switch_ComboBox_CommLong2.Location = New Point(280, 52)
        Me.Switch_ComboBox_CommLong2.Name = "Switch_ComboBox_CommLong2"
        Me.Switch_ComboBox_CommLong2.Size = New Size(130, 21)
        Me.A103_GroupBox_Switch_App_DestAddress.Controls.Add(Me.Label41)
        Me.A103_GroupBox_Switch_App_DestAddress.Controls.Add(Me.Switch_ComboBox_DesAddr1)
        Me.A103_GroupBox_Switch_App_DestAddress.Controls.Add(Me.Label43)
        Me.A103_GroupBox_Switch_App_DestAddress.Controls.Add(Me.Switch_ComboBox_DesAddr2)
        Me.A103_GroupBox_Switch_App_DestAddress.Controls.Add(Me.Label48)
        Me.A103_GroupBox_Switch_App_DestAddress.Controls.Add(Me.Switch_ComboBox_DesAddr3)
        Me.A103_GroupBox_Switch_App_DestAddress.Controls.Add(Me.Label49)
        Me.A103_GroupBox_Switch_App_DestAddress.Controls.Add(Me.Switch_ComboBox_DesAddr4)
        Me.A103_GroupBox_Switch_App_DestAddress.Location = New Point(426, 0)
        Me.A103_GroupBox_Switch_App_DestAddress.Name = "A103_GroupBox_Switch_App_DestAddress"
        Me.A103_GroupBox_Switch_App_DestAddress.Size = New Size(300, 128)
        Me.Label41.Location = New Point(10, 23)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New Size(24, 20)
        Me.Label41.Text = "1:"
        Me.Switch_ComboBox_DesAddr1.Location = New Point(36, 20)
        Me.Switch_ComboBox_DesAddr1.Name = "Switch_ComboBox_DesAddr1"
        Me.Switch_ComboBox_DesAddr1.Size = New Size(254, 21)
        Me.Label43.Location = New Point(10, 49)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New Size(24, 20)
        Me.Label43.Text = "2:"
        Me.Switch_ComboBox_DesAddr2.Location = New Point(36, 46)
        Me.Switch_ComboBox_DesAddr2.Name = "Switch_ComboBox_DesAddr2"
        Me.Switch_ComboBox_DesAddr2.Size = New Size(254, 21)
        Me.Label48.Location = New Point(10, 75)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New Size(24, 20)
        Me.Label48.Text = "3:"
        Me.Switch_ComboBox_DesAddr3.Location = New Point(36, 72)
        Me.Switch_ComboBox_DesAddr3.Name = "Switch_ComboBox_DesAddr3"
        Me.Switch_ComboBox_DesAddr3.Size = New Size(254, 21)
        Me.Label49.Location = New Point(10, 101)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New Size(24, 20)
        Me.Label49.Text = "4:"
        Me.Switch_ComboBox_DesAddr4.Location = New Point(36, 98)
        Me.Switch_ComboBox_DesAddr4.Name = "Switch_ComboBox_DesAddr4"
        Me.Switch_ComboBox_DesAddr4.Size = New Size(254, 21)
        Me.TabControlT103SwitchB.Controls.Add(Me.TabControlT103SwitchB_General)
        Me.TabControlT103SwitchB.Controls.Add(Me.TabControlT103SwitchB_Application)
        Me.TabControlT103SwitchB.Dock = DockStyle.Fill
        Me.TabControlT103SwitchB.Name = "TabControlT103SwitchB"
        Me.TabControlT103SwitchB_General.Controls.Add(Me.Switch_B_CheckBox_PowerCycEnable)
        Me.TabControlT103SwitchB_General.Controls.Add(Me.Switch_B_CheckBox_AppCtrlEnable)
        Me.TabControlT103SwitchB_General.Name = "TabControlT103SwitchB_General"
        Me.Switch_B_CheckBox_PowerCycEnable.Location = New Point(10, 10)
        Me.Switch_B_CheckBox_PowerCycEnable.Name = "Switch_B_CheckBox_PowerCycEnable"
        Me.Switch_B_CheckBox_PowerCycEnable.Size = New Size(300, 24)
        Me.Switch_B_CheckBox_AppCtrlEnable.Location = New Point(10, 36)
        Me.Switch_B_CheckBox_AppCtrlEnable.Name = "Switch_B_CheckBox_AppCtrlEnable"
        Me.Switch_B_CheckBox_AppCtrlEnable.Size = New Size(300, 24)
        Me.TabControlT103SwitchB_Application.Controls.Add(Me.TabControlT103SwitchBApp)
        Me.TabControlT103SwitchB_Application.Controls.Add(Me.Panel5)
        Me.TabControlT103SwitchB_Application.Name = "TabControlT103SwitchB_Application"
        Me.TabControlT103SwitchBApp.Location = New Point(4, 4)
        Me.TabControlT103SwitchBApp.Name = "TabControlT103SwitchBApp"
        Me.TabControlT103SwitchBApp.Size = New Size(726, 26)
        Me.TabControlT103SwitchBApp_Button1.Name = "TabControlT103SwitchBApp_Button1"
        Me.TabControlT103SwitchBApp_Button2.Name = "TabControlT103SwitchBApp_Button2"
        Me.TabControlT103SwitchBApp_Button3.Name = "TabControlT103SwitchBApp_Button3"
        Me.TabControlT103SwitchBApp_Button4.Name = "TabControlT103SwitchBApp_Button4"
        Me.TabControlT103SwitchBApp_Button5.Name = "TabControlT103SwitchBApp_Button5"
        Me.TabControlT103SwitchBApp_Button6.Name = "TabControlT103SwitchBApp_Button6"
        Me.TabControlT103SwitchBApp_Button7.Name = "TabControlT103SwitchBApp_Button7"
        Me.TabControlT103SwitchBApp_Button8.Name = "TabControlT103SwitchBApp_Button8"
        Me.Panel5.Controls.Add(Me.A103_GroupBox_SwitchB_App_Command)
        Me.Panel5.Controls.Add(Me.GroupBox28)
        Me.Panel5.Controls.Add(Me.A103_GroupBox_SwitchB_App_DestAddress)
        Me.Panel5.Location = New Point(4, 34)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New Size(730, 216)
        Me.A103_GroupBox_SwitchB_App_Command.Controls.Add(Me.Switch_B_Label_CommShort_A)
        Me.A103_GroupBox_SwitchB_App_Command.Controls.Add(Me.A103_Label_SwitchB_App_ShortPress)
        Me.A103_GroupBox_SwitchB_App_Command.Controls.Add(Me.Switch_B_ComboBox_CommShort1)
        Me.A103_GroupBox_SwitchB_App_Command.Controls.Add(Me.Switch_B_ComboBox_CommShort2)
        Me.A103_GroupBox_SwitchB_App_Command.Controls.Add(Me.Switch_B_Label_CommLong_C)
        Me.A103_GroupBox_SwitchB_App_Command.Controls.Add(Me.A103_Label_SwitchB_App_LongPress)
        Me.A103_GroupBox_SwitchB_App_Command.Controls.Add(Me.Switch_B_ComboBox_CommLong1)
        Me.A103_GroupBox_SwitchB_App_Command.Controls.Add(Me.Switch_B_ComboBox_CommLong2)
        Me.A103_GroupBox_SwitchB_App_Command.Controls.Add(Me.Switch_B_Panel_ToggleAB)
        Me.A103_GroupBox_SwitchB_App_Command.Controls.Add(Me.Switch_B_Panel_ToggleCD)
        Me.A103_GroupBox_SwitchB_App_Command.Location = New Point(0, 0)
        Me.A103_GroupBox_SwitchB_App_Command.Name = "A103_GroupBox_SwitchB_App_Command"
        Me.A103_GroupBox_SwitchB_App_Command.Size = New Size(420, 114)
        Me.Switch_B_Label_CommShort_A.Location = New Point(10, 25)
        Me.Switch_B_Label_CommShort_A.Name = "Switch_B_Label_CommShort_A"
        Me.Switch_B_Label_CommShort_A.Size = New Size(16, 23)
        Me.Switch_B_Label_CommShort_A.Text = "A"
        Me.A103_Label_SwitchB_App_ShortPress.Location = New Point(28, 25)
        Me.A103_Label_SwitchB_App_ShortPress.Name = "A103_Label_SwitchB_App_ShortPress"
        Me.A103_Label_SwitchB_App_ShortPress.Size = New Size(114, 23)
        Me.Switch_B_ComboBox_CommShort1.Location = New Point(144, 22)
        Me.Switch_B_ComboBox_CommShort1.Name = "Switch_B_ComboBox_CommShort1"
        Me.Switch_B_ComboBox_CommShort1.Size = New Size(130, 21)
        Me.Switch_B_ComboBox_CommShort2.Location = New Point(280, 22)
        Me.Switch_B_ComboBox_CommShort2.Name = "Switch_B_ComboBox_CommShort2"
        Me.Switch_B_ComboBox_CommShort2.Size = New Size(130, 21)
        Me.Switch_B_Label_CommLong_C.Location = New Point(10, 55)
        Me.Switch_B_Label_CommLong_C.Name = "Switch_B_Label_CommLong_C"
        Me.Switch_B_Label_CommLong_C.Size = New Size(16, 23)
        Me.Switch_B_Label_CommLong_C.Text = "C"
        Me.A103_Label_SwitchB_App_LongPress.Location = New Point(28, 55)
        Me.A103_Label_SwitchB_App_LongPress.Name = "A103_Label_SwitchB_App_LongPress"
        Me.A103_Label_SwitchB_App_LongPress.Size = New Size(114, 23)
        Me.Switch_B_ComboBox_CommLong1.Location = New Point(144, 52)
        Me.Switch_B_ComboBox_CommLong1.Name = "Switch_B_ComboBox_CommLong1"
        Me.Switch_B_ComboBox_CommLong1.Size = New Size(130, 21)
        Me.Switch_B_ComboBox_CommLong2.Location = New Point(280, 52)
        Me.Switch_B_ComboBox_CommLong2.Name = "Switch_B_ComboBox_CommLong2"
        Me.Switch_B_ComboBox_CommLong2.Size = New Size(130, 21)
        Me.Switch_B_Panel_ToggleAB.Controls.Add(Me.Switch_B_CheckBox_ToggleAB)
        Me.Switch_B_Panel_ToggleAB.Location = New Point(10, 80)
        Me.Switch_B_Panel_ToggleAB.Name = "Switch_B_Panel_ToggleAB"
        Me.Switch_B_Panel_ToggleAB.Size = New Size(196, 28)
        Me.Switch_B_CheckBox_ToggleAB.Location = New Point(0, 2)
        Me.Switch_B_CheckBox_ToggleAB.Name = "Switch_B_CheckBox_ToggleAB"
        Me.Switch_B_CheckBox_ToggleAB.Size = New Size(190, 24)
        Me.Switch_B_CheckBox_ToggleAB.Text = "Toggle A/B"
        Me.Switch_B_Panel_ToggleCD.Controls.Add(Me.Switch_B_CheckBox_ToggleCD)
        Me.Switch_B_Panel_ToggleCD.Location = New Point(214, 80)
        Me.Switch_B_Panel_ToggleCD.Name = "Switch_B_Panel_ToggleCD"
        Me.Switch_B_Panel_ToggleCD.Size = New Size(196, 28)
        Me.Switch_B_CheckBox_ToggleCD.Location = New Point(0, 2)
        Me.Switch_B_CheckBox_ToggleCD.Name = "Switch_B_CheckBox_ToggleCD"
        Me.Switch_B_CheckBox_ToggleCD.Size = New Size(190, 24)
        Me.Switch_B_CheckBox_ToggleCD.Text = "Toggle C/D"
        Me.GroupBox28.Controls.Add(Me.Switch_B_Panel_CommandB)
        Me.GroupBox28.Controls.Add(Me.Switch_B_Panel_CommandD)
        Me.GroupBox28.Location = New Point(0, 120)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New Size(420, 90)
        Me.Switch_B_Panel_CommandB.Controls.Add(Me.Switch_B_Label_CommShort_B)
        Me.Switch_B_Panel_CommandB.Controls.Add(Me.Switch_B_ComboBox_CommShort3)
        Me.Switch_B_Panel_CommandB.Controls.Add(Me.Switch_B_ComboBox_CommShort4)
        Me.Switch_B_Panel_CommandB.Location = New Point(6, 16)
        Me.Switch_B_Panel_CommandB.Name = "Switch_B_Panel_CommandB"
        Me.Switch_B_Panel_CommandB.Size = New Size(408, 30)
        Me.Switch_B_Label_CommShort_B.Location = New Point(4, 7)
        Me.Switch_B_Label_CommShort_B.Name = "Switch_B_Label_CommShort_B"
        Me.Switch_B_Label_CommShort_B.Size = New Size(16, 23)
        Me.Switch_B_Label_CommShort_B.Text = "B"
        Me.Switch_B_ComboBox_CommShort3.Location = New Point(138, 4)
        Me.Switch_B_ComboBox_CommShort3.Name = "Switch_B_ComboBox_CommShort3"
        Me.Switch_B_ComboBox_CommShort3.Size = New Size(130, 21)
        Me.Switch_B_ComboBox_CommShort4.Location = New Point(274, 4)
        Me.Switch_B_ComboBox_CommShort4.Name = "Switch_B_ComboBox_CommShort4"
        Me.Switch_B_ComboBox_CommShort4.Size = New Size(130, 21)
        Me.Switch_B_Panel_CommandD.Controls.Add(Me.Switch_B_Label_CommLong_D)
        Me.Switch_B_Panel_CommandD.Controls.Add(Me.Switch_B_ComboBox_CommLong3)
        Me.Switch_B_Panel_CommandD.Controls.Add(Me.Switch_B_ComboBox_CommLong4)
        Me.Switch_B_Panel_CommandD.Location = New Point(6, 52)
        Me.Switch_B_Panel_CommandD.Name = "Switch_B_Panel_CommandD"
        Me.Switch_B_Panel_CommandD.Size = New Size(408, 30)
        Me.Switch_B_Label_CommLong_D.Location = New Point(4, 7)
        Me.Switch_B_Label_CommLong_D.Name = "Switch_B_Label_CommLong_D"
        Me.Switch_B_Label_CommLong_D.Size = New Size(16, 23)
        Me.Switch_B_Label_CommLong_D.Text = "D"
        Me.Switch_B_ComboBox_CommLong3.Location = New Point(138, 4)
        Me.Switch_B_ComboBox_CommLong3.Name = "Switch_B_ComboBox_CommLong3"
        Me.Switch_B_ComboBox_CommLong3.Size = New Size(130, 21)
        Me.Switch_B_ComboBox_CommLong4.Location = New Point(274, 4)
        Me.Switch_B_ComboBox_CommLong4.Name = "Switch_B_ComboBox_CommLong4"
        Me.Switch_B_ComboBox_CommLong4.Size = New Size(130, 21)
        Me.A103_GroupBox_SwitchB_App_DestAddress.Controls.Add(Me.Label94)
        Me.A103_GroupBox_SwitchB_App_DestAddress.Controls.Add(Me.Switch_B_ComboBox_DesAddr1)
        Me.A103_GroupBox_SwitchB_App_DestAddress.Controls.Add(Me.Label93)
        Me.A103_GroupBox_SwitchB_App_DestAddress.Controls.Add(Me.Switch_B_ComboBox_DesAddr2)
        Me.A103_GroupBox_SwitchB_App_DestAddress.Controls.Add(Me.Label92)
        Me.A103_GroupBox_SwitchB_App_DestAddress.Controls.Add(Me.Switch_B_ComboBox_DesAddr3)
        Me.A103_GroupBox_SwitchB_App_DestAddress.Controls.Add(Me.Label91)
        Me.A103_GroupBox_SwitchB_App_DestAddress.Controls.Add(Me.Switch_B_ComboBox_DesAddr4)
        Me.A103_GroupBox_SwitchB_App_DestAddress.Location = New Point(426, 0)
        Me.A103_GroupBox_SwitchB_App_DestAddress.Name = "A103_GroupBox_SwitchB_App_DestAddress"
        Me.A103_GroupBox_SwitchB_App_DestAddress.Size = New Size(300, 128)
        Me.Label94.Location = New Point(10, 23)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New Size(24, 20)
        Me.Label94.Text = "1:"
        Me.Switch_B_ComboBox_DesAddr1.Location = New Point(36, 20)
        Me.Switch_B_ComboBox_DesAddr1.Name = "Switch_B_ComboBox_DesAddr1"
        Me.Switch_B_ComboBox_DesAddr1.Size = New Size(254, 21)
        Me.Label93.Location = New Point(10, 49)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New Size(24, 20)
        Me.Label93.Text = "2:"
        Me.Switch_B_ComboBox_DesAddr2.Location = New Point(36, 46)
        Me.Switch_B_ComboBox_DesAddr2.Name = "Switch_B_ComboBox_DesAddr2"
        Me.Switch_B_ComboBox_DesAddr2.Size = New Size(254, 21)
        Me.Label92.Location = New Point(10, 75)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New Size(24, 20)
        Me.Label92.Text = "3:"
        Me.Switch_B_ComboBox_DesAddr3.Location = New Point(36, 72)
        Me.Switch_B_ComboBox_DesAddr3.Name = "Switch_B_ComboBox_DesAddr3"
        Me.Switch_B_ComboBox_DesAddr3.Size = New Size(254, 21)
        Me.Label91.Location = New Point(10, 101)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New Size(24, 20)
        Me.Label91.Text = "4:"
        Me.Switch_B_ComboBox_DesAddr4.Location = New Point(36, 98)
        Me.Switch_B_ComboBox_DesAddr4.Name = "Switch_B_ComboBox_DesAddr4"
        Me.Switch_B_ComboBox_DesAddr4.Size = New Size(254, 21)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeT103RotPages()
        Me.TabControlT103Rot.Controls.Add(Me.TabControlT103Rot_Genenal)
        Me.TabControlT103Rot.Controls.Add(Me.TabControlT103Rot_Application)
        Me.TabControlT103Rot.Dock = DockStyle.Fill
        Me.TabControlT103Rot.Name = "TabControlT103Rot"
        Me.TabControlT103Rot_Genenal.Controls.Add(Me.Rot_CheckBox_PowerCycEnable)
        Me.TabControlT103Rot_Genenal.Controls.Add(Me.Rot_CheckBox_AppCtrlEnable)
        Me.TabControlT103Rot_Genenal.Name = "TabControlT103Rot_Genenal"
        Me.Rot_CheckBox_PowerCycEnable.Location = New Point(10, 10)
        Me.Rot_CheckBox_PowerCycEnable.Name = "Rot_CheckBox_PowerCycEnable"
        Me.Rot_CheckBox_PowerCycEnable.Size = New Size(300, 24)
        Me.Rot_CheckBox_AppCtrlEnable.Location = New Point(10, 36)
        Me.Rot_CheckBox_AppCtrlEnable.Name = "Rot_CheckBox_AppCtrlEnable"
        Me.Rot_CheckBox_AppCtrlEnable.Size = New Size(300, 24)
        Me.TabControlT103Rot_Application.Controls.Add(Me.TabControl7)
        Me.TabControlT103Rot_Application.Controls.Add(Me.panel3)
        Me.TabControlT103Rot_Application.Name = "TabControlT103Rot_Application"
        Me.TabControl7.Controls.Add(Me.Rot_TabPage_Press)
        Me.TabControl7.Controls.Add(Me.Rot_TabPage_Rotate)
        Me.TabControl7.Controls.Add(Me.Rot_TabPage_PowerON)
        Me.TabControl7.Location = New Point(4, 4)
        Me.TabControl7.Name = "TabControl7"
        Me.TabControl7.Size = New Size(420, 200)
        Me.Rot_TabPage_Press.Controls.Add(Me.Rot_Radio_PressOnOff)
        Me.Rot_TabPage_Press.Controls.Add(Me.Rot_Radio_PressLuxTc)
        Me.Rot_TabPage_Press.Name = "Rot_TabPage_Press"
        Me.Rot_Radio_PressOnOff.Location = New Point(10, 10)
        Me.Rot_Radio_PressOnOff.Name = "Rot_Radio_PressOnOff"
        Me.Rot_Radio_PressOnOff.Size = New Size(200, 24)
        Me.Rot_Radio_PressLuxTc.Location = New Point(10, 36)
        Me.Rot_Radio_PressLuxTc.Name = "Rot_Radio_PressLuxTc"
        Me.Rot_Radio_PressLuxTc.Size = New Size(200, 24)
        Me.Rot_TabPage_Rotate.Controls.Add(Me.A103_Label_Rot_App_LevelStep)
        Me.Rot_TabPage_Rotate.Controls.Add(Me.Rot_ComboBox_LevelStep)
        Me.Rot_TabPage_Rotate.Controls.Add(Me.A103_Label_Rot_App_MinLevel)
        Me.Rot_TabPage_Rotate.Controls.Add(Me.Rot_ComboBox_MinLevel)
        Me.Rot_TabPage_Rotate.Controls.Add(Me.A103_Label_Rot_App_TcStep)
        Me.Rot_TabPage_Rotate.Controls.Add(Me.Rot_ComboBox_TcStep)
        Me.Rot_TabPage_Rotate.Controls.Add(Me.A103_Label_Rot_App_Coolest)
        Me.Rot_TabPage_Rotate.Controls.Add(Me.Rot_ComboBox_Coolest)
        Me.Rot_TabPage_Rotate.Controls.Add(Me.A103_Label_Rot_App_Warmest)
        Me.Rot_TabPage_Rotate.Controls.Add(Me.Rot_ComboBox_Warmest)
        Me.Rot_TabPage_Rotate.Name = "Rot_TabPage_Rotate"
        Me.A103_Label_Rot_App_LevelStep.Location = New Point(10, 13)
        Me.A103_Label_Rot_App_LevelStep.Name = "A103_Label_Rot_App_LevelStep"
        Me.Rot_ComboBox_LevelStep.Location = New Point(134, 10)
        Me.Rot_ComboBox_LevelStep.Name = "Rot_ComboBox_LevelStep"
        Me.Rot_ComboBox_LevelStep.Size = New Size(140, 21)
        Me.A103_Label_Rot_App_MinLevel.Location = New Point(10, 39)
        Me.A103_Label_Rot_App_MinLevel.Name = "A103_Label_Rot_App_MinLevel"
        Me.Rot_ComboBox_MinLevel.Location = New Point(134, 36)
        Me.Rot_ComboBox_MinLevel.Name = "Rot_ComboBox_MinLevel"
        Me.Rot_ComboBox_MinLevel.Size = New Size(140, 21)
        Me.A103_Label_Rot_App_TcStep.Location = New Point(10, 65)
        Me.A103_Label_Rot_App_TcStep.Name = "A103_Label_Rot_App_TcStep"
        Me.Rot_ComboBox_TcStep.Location = New Point(134, 62)
        Me.Rot_ComboBox_TcStep.Name = "Rot_ComboBox_TcStep"
        Me.Rot_ComboBox_TcStep.Size = New Size(140, 21)
        Me.A103_Label_Rot_App_Coolest.Location = New Point(10, 91)
        Me.A103_Label_Rot_App_Coolest.Name = "A103_Label_Rot_App_Coolest"
        Me.Rot_ComboBox_Coolest.Location = New Point(134, 88)
        Me.Rot_ComboBox_Coolest.Name = "Rot_ComboBox_Coolest"
        Me.Rot_ComboBox_Coolest.Size = New Size(140, 21)
        Me.A103_Label_Rot_App_Warmest.Location = New Point(10, 117)
        Me.A103_Label_Rot_App_Warmest.Name = "A103_Label_Rot_App_Warmest"
        Me.Rot_ComboBox_Warmest.Location = New Point(134, 114)
        Me.Rot_ComboBox_Warmest.Name = "Rot_ComboBox_Warmest"
        Me.Rot_ComboBox_Warmest.Size = New Size(140, 21)
        Me.Rot_TabPage_PowerON.Controls.Add(Me.A103_Label_Rot_App_SyncLevel)
        Me.Rot_TabPage_PowerON.Controls.Add(Me.Rot_ComboBox_SyncLevel)
        Me.Rot_TabPage_PowerON.Controls.Add(Me.A103_Label_Rot_App_SyncTc)
        Me.Rot_TabPage_PowerON.Controls.Add(Me.Rot_ComboBox_SyncTc)
        Me.Rot_TabPage_PowerON.Controls.Add(Me.A103_Label_Rot_App_SyncFadetime)
        Me.Rot_TabPage_PowerON.Controls.Add(Me.Rot_ComboBox_SyncFadetime)
        Me.Rot_TabPage_PowerON.Controls.Add(Me.Rot_CheckBox_SyncLevelTc)
        Me.Rot_TabPage_PowerON.Controls.Add(Me.Rot_CheckBox_SyncDimSpeed)
        Me.Rot_TabPage_PowerON.Name = "Rot_TabPage_PowerON"
        Me.A103_Label_Rot_App_SyncLevel.Location = New Point(10, 13)
        Me.A103_Label_Rot_App_SyncLevel.Name = "A103_Label_Rot_App_SyncLevel"
        Me.Rot_ComboBox_SyncLevel.Location = New Point(134, 10)
        Me.Rot_ComboBox_SyncLevel.Name = "Rot_ComboBox_SyncLevel"
        Me.Rot_ComboBox_SyncLevel.Size = New Size(140, 21)
        Me.A103_Label_Rot_App_SyncTc.Location = New Point(10, 39)
        Me.A103_Label_Rot_App_SyncTc.Name = "A103_Label_Rot_App_SyncTc"
        Me.Rot_ComboBox_SyncTc.Location = New Point(134, 36)
        Me.Rot_ComboBox_SyncTc.Name = "Rot_ComboBox_SyncTc"
        Me.Rot_ComboBox_SyncTc.Size = New Size(140, 21)
        Me.A103_Label_Rot_App_SyncFadetime.Location = New Point(10, 65)
        Me.A103_Label_Rot_App_SyncFadetime.Name = "A103_Label_Rot_App_SyncFadetime"
        Me.Rot_ComboBox_SyncFadetime.Location = New Point(134, 62)
        Me.Rot_ComboBox_SyncFadetime.Name = "Rot_ComboBox_SyncFadetime"
        Me.Rot_ComboBox_SyncFadetime.Size = New Size(140, 21)
        Me.Rot_CheckBox_SyncLevelTc.Location = New Point(10, 92)
        Me.Rot_CheckBox_SyncLevelTc.Name = "Rot_CheckBox_SyncLevelTc"
        Me.Rot_CheckBox_SyncLevelTc.Size = New Size(200, 24)
        Me.Rot_CheckBox_SyncDimSpeed.Location = New Point(10, 118)
        Me.Rot_CheckBox_SyncDimSpeed.Name = "Rot_CheckBox_SyncDimSpeed"
        Me.Rot_CheckBox_SyncDimSpeed.Size = New Size(200, 24)
        Me.panel3.Controls.Add(Me.A103_GroupBox_Rot_App_DestAddress)
        Me.panel3.Location = New Point(430, 4)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New Size(304, 132)
        Me.A103_GroupBox_Rot_App_DestAddress.Controls.Add(Me.label56)
        Me.A103_GroupBox_Rot_App_DestAddress.Controls.Add(Me.Rot_ComboBox_DesAddr1)
        Me.A103_GroupBox_Rot_App_DestAddress.Controls.Add(Me.label55)
        Me.A103_GroupBox_Rot_App_DestAddress.Controls.Add(Me.Rot_ComboBox_DesAddr2)
        Me.A103_GroupBox_Rot_App_DestAddress.Controls.Add(Me.label54)
        Me.A103_GroupBox_Rot_App_DestAddress.Controls.Add(Me.Rot_ComboBox_DesAddr3)
        Me.A103_GroupBox_Rot_App_DestAddress.Controls.Add(Me.label53)
        Me.A103_GroupBox_Rot_App_DestAddress.Controls.Add(Me.Rot_ComboBox_DesAddr4)
        Me.A103_GroupBox_Rot_App_DestAddress.Location = New Point(0, 0)
        Me.A103_GroupBox_Rot_App_DestAddress.Name = "A103_GroupBox_Rot_App_DestAddress"
        Me.A103_GroupBox_Rot_App_DestAddress.Size = New Size(300, 128)
        Me.label56.Location = New Point(10, 23)
        Me.label56.Name = "label56"
        Me.label56.Size = New Size(24, 20)
        Me.label56.Text = "1:"
        Me.Rot_ComboBox_DesAddr1.Location = New Point(36, 20)
        Me.Rot_ComboBox_DesAddr1.Name = "Rot_ComboBox_DesAddr1"
        Me.Rot_ComboBox_DesAddr1.Size = New Size(254, 21)
        Me.label55.Location = New Point(10, 49)
        Me.label55.Name = "label55"
        Me.label55.Size = New Size(24, 20)
        Me.label55.Text = "2:"
        Me.Rot_ComboBox_DesAddr2.Location = New Point(36, 46)
        Me.Rot_ComboBox_DesAddr2.Name = "Rot_ComboBox_DesAddr2"
        Me.Rot_ComboBox_DesAddr2.Size = New Size(254, 21)
        Me.label54.Location = New Point(10, 75)
        Me.label54.Name = "label54"
        Me.label54.Size = New Size(24, 20)
        Me.label54.Text = "3:"
        Me.Rot_ComboBox_DesAddr3.Location = New Point(36, 72)
        Me.Rot_ComboBox_DesAddr3.Name = "Rot_ComboBox_DesAddr3"
        Me.Rot_ComboBox_DesAddr3.Size = New Size(254, 21)
        Me.label53.Location = New Point(10, 101)
        Me.label53.Name = "label53"
        Me.label53.Size = New Size(24, 20)
        Me.label53.Text = "4:"
        Me.Rot_ComboBox_DesAddr4.Location = New Point(36, 98)
        Me.Rot_ComboBox_DesAddr4.Name = "Rot_ComboBox_DesAddr4"
        Me.Rot_ComboBox_DesAddr4.Size = New Size(254, 21)
        Me.TabControlT103RotSwitch.Controls.Add(Me.TabControlT103RotSwitch_General)
        Me.TabControlT103RotSwitch.Controls.Add(Me.TabControlT103RotSwitch_Application)
        Me.TabControlT103RotSwitch.Dock = DockStyle.Fill
        Me.TabControlT103RotSwitch.Name = "TabControlT103RotSwitch"
        Me.TabControlT103RotSwitch_General.Controls.Add(Me.RotSwitch_CheckBox_PowerCycEnable)
        Me.TabControlT103RotSwitch_General.Controls.Add(Me.RotSwitch_CheckBox_AppCtrlEnable)
        Me.TabControlT103RotSwitch_General.Name = "TabControlT103RotSwitch_General"
        Me.TabControlT103RotSwitch_General.Text = "General"
        Me.RotSwitch_CheckBox_PowerCycEnable.Location = New Point(10, 10)
        Me.RotSwitch_CheckBox_PowerCycEnable.Name = "RotSwitch_CheckBox_PowerCycEnable"
        Me.RotSwitch_CheckBox_PowerCycEnable.Size = New Size(300, 24)
        Me.RotSwitch_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
        Me.RotSwitch_CheckBox_AppCtrlEnable.Location = New Point(10, 36)
        Me.RotSwitch_CheckBox_AppCtrlEnable.Name = "RotSwitch_CheckBox_AppCtrlEnable"
        Me.RotSwitch_CheckBox_AppCtrlEnable.Size = New Size(300, 24)
        Me.RotSwitch_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
        Me.TabControlT103RotSwitch_Application.Controls.Add(Me.TabControl11)
        Me.TabControlT103RotSwitch_Application.Controls.Add(Me.Panel7)
        Me.TabControlT103RotSwitch_Application.Controls.Add(Me.GroupBoxRotSwitchApp2)
        Me.TabControlT103RotSwitch_Application.Name = "TabControlT103RotSwitch_Application"
        Me.TabControlT103RotSwitch_Application.Text = "Application"
        Me.TabControl11.Controls.Add(Me.TabPage19)
        Me.TabControl11.Controls.Add(Me.TabPage20)
        Me.TabControl11.Controls.Add(Me.TabPage21)
        Me.TabControl11.Location = New Point(4, 4)
        Me.TabControl11.Name = "TabControl11"
        Me.TabControl11.Size = New Size(420, 200)
        Me.TabPage19.Controls.Add(Me.RotSwitch_Radio_PressOnOff)
        Me.TabPage19.Controls.Add(Me.RotSwitch_Radio_PressLuxTc)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Text = "OnOff/On-Press"
        Me.RotSwitch_Radio_PressOnOff.Location = New Point(10, 10)
        Me.RotSwitch_Radio_PressOnOff.Name = "RotSwitch_Radio_PressOnOff"
        Me.RotSwitch_Radio_PressOnOff.Size = New Size(200, 24)
        Me.RotSwitch_Radio_PressOnOff.Text = "On/Off"
        Me.RotSwitch_Radio_PressLuxTc.Location = New Point(10, 36)
        Me.RotSwitch_Radio_PressLuxTc.Name = "RotSwitch_Radio_PressLuxTc"
        Me.RotSwitch_Radio_PressLuxTc.Size = New Size(200, 24)
        Me.RotSwitch_Radio_PressLuxTc.Text = "Lux/Tc"
        Me.TabPage20.Controls.Add(Me.Label105)
        Me.TabPage20.Controls.Add(Me.RotSwitch_ComboBox_LevelStep)
        Me.TabPage20.Controls.Add(Me.Label104)
        Me.TabPage20.Controls.Add(Me.RotSwitch_ComboBox_MinLevel)
        Me.TabPage20.Controls.Add(Me.Label108)
        Me.TabPage20.Controls.Add(Me.RotSwitch_ComboBox_TcStep)
        Me.TabPage20.Controls.Add(Me.Label107)
        Me.TabPage20.Controls.Add(Me.RotSwitch_ComboBox_Coolest)
        Me.TabPage20.Controls.Add(Me.Label106)
        Me.TabPage20.Controls.Add(Me.RotSwitch_ComboBox_Warmest)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Text = "Dim"
        Me.Label105.Location = New Point(10, 13)
        Me.Label105.Name = "Label105"
        Me.Label105.Text = "LevelStep"
        Me.RotSwitch_ComboBox_LevelStep.Location = New Point(134, 10)
        Me.RotSwitch_ComboBox_LevelStep.Name = "RotSwitch_ComboBox_LevelStep"
        Me.RotSwitch_ComboBox_LevelStep.Size = New Size(140, 21)
        Me.Label104.Location = New Point(10, 39)
        Me.Label104.Name = "Label104"
        Me.Label104.Text = "MinLevel"
        Me.RotSwitch_ComboBox_MinLevel.Location = New Point(134, 36)
        Me.RotSwitch_ComboBox_MinLevel.Name = "RotSwitch_ComboBox_MinLevel"
        Me.RotSwitch_ComboBox_MinLevel.Size = New Size(140, 21)
        Me.Label108.Location = New Point(10, 65)
        Me.Label108.Name = "Label108"
        Me.Label108.Text = "TcStep"
        Me.RotSwitch_ComboBox_TcStep.Location = New Point(134, 62)
        Me.RotSwitch_ComboBox_TcStep.Name = "RotSwitch_ComboBox_TcStep"
        Me.RotSwitch_ComboBox_TcStep.Size = New Size(140, 21)
        Me.Label107.Location = New Point(10, 91)
        Me.Label107.Name = "Label107"
        Me.Label107.Text = "Coolest"
        Me.RotSwitch_ComboBox_Coolest.Location = New Point(134, 88)
        Me.RotSwitch_ComboBox_Coolest.Name = "RotSwitch_ComboBox_Coolest"
        Me.RotSwitch_ComboBox_Coolest.Size = New Size(140, 21)
        Me.Label106.Location = New Point(10, 117)
        Me.Label106.Name = "Label106"
        Me.Label106.Text = "Warmest"
        Me.RotSwitch_ComboBox_Warmest.Location = New Point(134, 114)
        Me.RotSwitch_ComboBox_Warmest.Name = "RotSwitch_ComboBox_Warmest"
        Me.RotSwitch_ComboBox_Warmest.Size = New Size(140, 21)
        Me.TabPage21.Controls.Add(Me.Label109)
        Me.TabPage21.Controls.Add(Me.RotSwitch_ComboBox_SyncLevel)
        Me.TabPage21.Controls.Add(Me.Label110)
        Me.TabPage21.Controls.Add(Me.RotSwitch_ComboBox_SyncTc)
        Me.TabPage21.Controls.Add(Me.Label111)
        Me.TabPage21.Controls.Add(Me.RotSwitch_ComboBox_SyncFadetime)
        Me.TabPage21.Controls.Add(Me.RotSwitch_CheckBox_SyncLevelTc)
        Me.TabPage21.Controls.Add(Me.RotSwitch_CheckBox_SyncDimSpeed)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Text = "PowerOn"
        Me.Label109.Location = New Point(10, 13)
        Me.Label109.Name = "Label109"
        Me.Label109.Text = "Actual Value"
        Me.RotSwitch_ComboBox_SyncLevel.Location = New Point(134, 10)
        Me.RotSwitch_ComboBox_SyncLevel.Name = "RotSwitch_ComboBox_SyncLevel"
        Me.RotSwitch_ComboBox_SyncLevel.Size = New Size(140, 21)
        Me.Label110.Location = New Point(10, 39)
        Me.Label110.Name = "Label110"
        Me.Label110.Text = "Tc"
        Me.RotSwitch_ComboBox_SyncTc.Location = New Point(134, 36)
        Me.RotSwitch_ComboBox_SyncTc.Name = "RotSwitch_ComboBox_SyncTc"
        Me.RotSwitch_ComboBox_SyncTc.Size = New Size(140, 21)
        Me.Label111.Location = New Point(10, 65)
        Me.Label111.Name = "Label111"
        Me.Label111.Text = "Fadetime"
        Me.RotSwitch_ComboBox_SyncFadetime.Location = New Point(134, 62)
        Me.RotSwitch_ComboBox_SyncFadetime.Name = "RotSwitch_ComboBox_SyncFadetime"
        Me.RotSwitch_ComboBox_SyncFadetime.Size = New Size(140, 21)
        Me.RotSwitch_CheckBox_SyncLevelTc.Location = New Point(10, 92)
        Me.RotSwitch_CheckBox_SyncLevelTc.Name = "RotSwitch_CheckBox_SyncLevelTc"
        Me.RotSwitch_CheckBox_SyncLevelTc.Size = New Size(200, 24)
        Me.RotSwitch_CheckBox_SyncLevelTc.Text = "SyncLevelTc"
        Me.RotSwitch_CheckBox_SyncDimSpeed.Location = New Point(10, 118)
        Me.RotSwitch_CheckBox_SyncDimSpeed.Name = "RotSwitch_CheckBox_SyncDimSpeed"
        Me.RotSwitch_CheckBox_SyncDimSpeed.Size = New Size(200, 24)
        Me.RotSwitch_CheckBox_SyncDimSpeed.Text = "SyncDimSpeed"
        Me.Panel7.Controls.Add(Me.GroupBox26)
        Me.Panel7.Location = New Point(430, 4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New Size(304, 132)
        Me.GroupBox26.Controls.Add(Me.Label103)
        Me.GroupBox26.Controls.Add(Me.RotSwitch_ComboBox_DesAddr1)
        Me.GroupBox26.Controls.Add(Me.Label102)
        Me.GroupBox26.Controls.Add(Me.RotSwitch_ComboBox_DesAddr2)
        Me.GroupBox26.Controls.Add(Me.Label101)
        Me.GroupBox26.Controls.Add(Me.RotSwitch_ComboBox_DesAddr3)
        Me.GroupBox26.Controls.Add(Me.Label100)
        Me.GroupBox26.Controls.Add(Me.RotSwitch_ComboBox_DesAddr4)
        Me.GroupBox26.Location = New Point(0, 0)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New Size(300, 128)
        Me.GroupBox26.Text = "DestAddress"
        Me.Label103.Location = New Point(10, 23)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New Size(24, 20)
        Me.Label103.Text = "1:"
        Me.RotSwitch_ComboBox_DesAddr1.Location = New Point(36, 20)
        Me.RotSwitch_ComboBox_DesAddr1.Name = "RotSwitch_ComboBox_DesAddr1"
        Me.RotSwitch_ComboBox_DesAddr1.Size = New Size(254, 21)
        Me.Label102.Location = New Point(10, 49)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New Size(24, 20)
        Me.Label102.Text = "2:"
        Me.RotSwitch_ComboBox_DesAddr2.Location = New Point(36, 46)
        Me.RotSwitch_ComboBox_DesAddr2.Name = "RotSwitch_ComboBox_DesAddr2"
        Me.RotSwitch_ComboBox_DesAddr2.Size = New Size(254, 21)
        Me.Label101.Location = New Point(10, 75)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New Size(24, 20)
        Me.Label101.Text = "3:"
        Me.RotSwitch_ComboBox_DesAddr3.Location = New Point(36, 72)
        Me.RotSwitch_ComboBox_DesAddr3.Name = "RotSwitch_ComboBox_DesAddr3"
        Me.RotSwitch_ComboBox_DesAddr3.Size = New Size(254, 21)
        Me.Label100.Location = New Point(10, 101)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New Size(24, 20)
        Me.Label100.Text = "4:"
        Me.RotSwitch_ComboBox_DesAddr4.Location = New Point(36, 98)
        Me.RotSwitch_ComboBox_DesAddr4.Name = "RotSwitch_ComboBox_DesAddr4"
        Me.RotSwitch_ComboBox_DesAddr4.Size = New Size(254, 21)
        Me.GroupBoxRotSwitchApp2.Controls.Add(Me.TabControlT103RotSwitchApp)
        Me.GroupBoxRotSwitchApp2.Controls.Add(Me.Panel6)
        Me.GroupBoxRotSwitchApp2.Location = New Point(4, 208)
        Me.GroupBoxRotSwitchApp2.Name = "GroupBoxRotSwitchApp2"
        Me.GroupBoxRotSwitchApp2.Size = New Size(734, 218)
        Me.TabControlT103RotSwitchApp.Location = New Point(6, 16)
        Me.TabControlT103RotSwitchApp.Name = "TabControlT103RotSwitchApp"
        Me.TabControlT103RotSwitchApp.Size = New Size(722, 26)
        Me.TabControlT103RotSwitchApp_Button1.Name = "TabControlT103RotSwitchApp_Button1"
        Me.TabControlT103RotSwitchApp_Button2.Name = "TabControlT103RotSwitchApp_Button2"
        Me.TabControlT103RotSwitchApp_Button3.Name = "TabControlT103RotSwitchApp_Button3"
        Me.TabControlT103RotSwitchApp_Button4.Name = "TabControlT103RotSwitchApp_Button4"
        Me.TabControlT103RotSwitchApp_Button5.Name = "TabControlT103RotSwitchApp_Button5"
        Me.TabControlT103RotSwitchApp_Button6.Name = "TabControlT103RotSwitchApp_Button6"
        Me.TabControlT103RotSwitchApp_Button7.Name = "TabControlT103RotSwitchApp_Button7"
        Me.TabControlT103RotSwitchApp_Button8.Name = "TabControlT103RotSwitchApp_Button8"
        Me.Panel6.Controls.Add(Me.GroupBox19)
        Me.Panel6.Controls.Add(Me.GroupBox25)
        Me.Panel6.Location = New Point(6, 46)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New Size(722, 134)
        Me.GroupBox19.Controls.Add(Me.Label95)
        Me.GroupBox19.Controls.Add(Me.RotSwitch_ComboBox_CommShort1)
        Me.GroupBox19.Controls.Add(Me.RotSwitch_ComboBox_CommShort2)
        Me.GroupBox19.Controls.Add(Me.Label68)
        Me.GroupBox19.Controls.Add(Me.RotSwitch_ComboBox_CommLong1)
        Me.GroupBox19.Controls.Add(Me.RotSwitch_ComboBox_CommLong2)
        Me.GroupBox19.Location = New Point(0, 0)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New Size(420, 88)
        Me.GroupBox19.Text = "Commands"
        Me.Label95.Location = New Point(10, 25)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New Size(130, 23)
        Me.Label95.Text = "ShortPressRelease"
        Me.RotSwitch_ComboBox_CommShort1.Location = New Point(144, 22)
        Me.RotSwitch_ComboBox_CommShort1.Name = "RotSwitch_ComboBox_CommShort1"
        Me.RotSwitch_ComboBox_CommShort1.Size = New Size(130, 21)
        Me.RotSwitch_ComboBox_CommShort2.Location = New Point(280, 22)
        Me.RotSwitch_ComboBox_CommShort2.Name = "RotSwitch_ComboBox_CommShort2"
        Me.RotSwitch_ComboBox_CommShort2.Size = New Size(130, 21)
        Me.Label68.Location = New Point(10, 55)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New Size(130, 23)
        Me.Label68.Text = "LongPressRelease"
        Me.RotSwitch_ComboBox_CommLong1.Location = New Point(144, 52)
        Me.RotSwitch_ComboBox_CommLong1.Name = "RotSwitch_ComboBox_CommLong1"
        Me.RotSwitch_ComboBox_CommLong1.Size = New Size(130, 21)
        Me.RotSwitch_ComboBox_CommLong2.Location = New Point(280, 52)
        Me.RotSwitch_ComboBox_CommLong2.Name = "RotSwitch_ComboBox_CommLong2"
        Me.RotSwitch_ComboBox_CommLong2.Size = New Size(130, 21)
        Me.GroupBox25.Controls.Add(Me.Label99)
        Me.GroupBox25.Controls.Add(Me.RotSwitch_ComboBox_DesAddr5)
        Me.GroupBox25.Controls.Add(Me.Label98)
        Me.GroupBox25.Controls.Add(Me.RotSwitch_ComboBox_DesAddr6)
        Me.GroupBox25.Controls.Add(Me.Label97)
        Me.GroupBox25.Controls.Add(Me.RotSwitch_ComboBox_DesAddr7)
        Me.GroupBox25.Controls.Add(Me.Label96)
        Me.GroupBox25.Controls.Add(Me.RotSwitch_ComboBox_DesAddr8)
        Me.GroupBox25.Location = New Point(422, 0)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New Size(300, 128)
        Me.GroupBox25.Text = "DestAddress"
        Me.Label99.Location = New Point(10, 23)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New Size(24, 20)
        Me.Label99.Text = "5:"
        Me.RotSwitch_ComboBox_DesAddr5.Location = New Point(36, 20)
        Me.RotSwitch_ComboBox_DesAddr5.Name = "RotSwitch_ComboBox_DesAddr5"
        Me.RotSwitch_ComboBox_DesAddr5.Size = New Size(254, 21)
        Me.Label98.Location = New Point(10, 49)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New Size(24, 20)
        Me.Label98.Text = "6:"
        Me.RotSwitch_ComboBox_DesAddr6.Location = New Point(36, 46)
        Me.RotSwitch_ComboBox_DesAddr6.Name = "RotSwitch_ComboBox_DesAddr6"
        Me.RotSwitch_ComboBox_DesAddr6.Size = New Size(254, 21)
        Me.Label97.Location = New Point(10, 75)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New Size(24, 20)
        Me.Label97.Text = "7:"
        Me.RotSwitch_ComboBox_DesAddr7.Location = New Point(36, 72)
        Me.RotSwitch_ComboBox_DesAddr7.Name = "RotSwitch_ComboBox_DesAddr7"
        Me.RotSwitch_ComboBox_DesAddr7.Size = New Size(254, 21)
        Me.Label96.Location = New Point(10, 101)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New Size(24, 20)
        Me.Label96.Text = "8:"
        Me.RotSwitch_ComboBox_DesAddr8.Location = New Point(36, 98)
        Me.RotSwitch_ComboBox_DesAddr8.Name = "RotSwitch_ComboBox_DesAddr8"
        Me.RotSwitch_ComboBox_DesAddr8.Size = New Size(254, 21)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeT103PirPage()
        Me.tabControlT103Pir.Controls.Add(Me.TabControlT103Pir_General)
        Me.tabControlT103Pir.Controls.Add(Me.TabControlT103Pir_Application)
        Me.tabControlT103Pir.Dock = DockStyle.Fill
        Me.tabControlT103Pir.Name = "tabControlT103Pir"
        Me.TabControlT103Pir_General.Controls.Add(Me.Pir_CheckBox_PowerCycEnable)
        Me.TabControlT103Pir_General.Controls.Add(Me.Pir_CheckBox_AppCtrlEnable)
        Me.TabControlT103Pir_General.Name = "TabControlT103Pir_General"
        Me.Pir_CheckBox_PowerCycEnable.Location = New Point(10, 10)
        Me.Pir_CheckBox_PowerCycEnable.Name = "Pir_CheckBox_PowerCycEnable"
        Me.Pir_CheckBox_PowerCycEnable.Size = New Size(300, 24)
        Me.Pir_CheckBox_AppCtrlEnable.Location = New Point(10, 36)
        Me.Pir_CheckBox_AppCtrlEnable.Name = "Pir_CheckBox_AppCtrlEnable"
        Me.Pir_CheckBox_AppCtrlEnable.Size = New Size(300, 24)
        Me.TabControlT103Pir_Application.Controls.Add(Me.A103_GroupBox_Pir_App_Motion)
        Me.TabControlT103Pir_Application.Controls.Add(Me.A103_GroupBox_Pir_App_Light)
        Me.TabControlT103Pir_Application.Controls.Add(Me.Pir_CheckBox_PowerUpSync)
        Me.TabControlT103Pir_Application.Controls.Add(Me.Pir_CheckBox_StatusLed)
        Me.TabControlT103Pir_Application.Controls.Add(Me.panel4)
        Me.TabControlT103Pir_Application.Name = "TabControlT103Pir_Application"
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.A103_Label_Pir_App_RunOnTime)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Pir_ComboBox_RunOnTime_Min)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Label3)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Pir_ComboBox_RunOnTime_Sec)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Label8)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.A103_Label_Pir_App_Fadetime)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Pir_ComboBox_Fadetime)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.A103_Label_Pir_App_DelayOffTime)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Pir_ComboBox_DelayOffTime_Min)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Label74)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Pir_ComboBox_DelayOffTime_Sec)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Label80)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.A103_Label_Pir_App_PresenceLevel)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Pir_ComboBox_PresenceLevel)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.A103_Label_Pir_App_AbsenceLevel)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Pir_ComboBox_AbsenceLevel)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.A103_Label_Pir_App_Sensitivity)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Pir_ComboBox_Sensitivity)
        Me.A103_GroupBox_Pir_App_Motion.Controls.Add(Me.Pir_CheckBox_NeverOff)
        Me.A103_GroupBox_Pir_App_Motion.Location = New Point(4, 4)
        Me.A103_GroupBox_Pir_App_Motion.Name = "A103_GroupBox_Pir_App_Motion"
        Me.A103_GroupBox_Pir_App_Motion.Size = New Size(340, 206)
        Me.A103_Label_Pir_App_RunOnTime.Location = New Point(10, 23)
        Me.A103_Label_Pir_App_RunOnTime.Name = "A103_Label_Pir_App_RunOnTime"
        Me.Pir_ComboBox_RunOnTime_Min.Location = New Point(124, 20)
        Me.Pir_ComboBox_RunOnTime_Min.Name = "Pir_ComboBox_RunOnTime_Min"
        Me.Pir_ComboBox_RunOnTime_Min.Size = New Size(70, 21)
        Me.Label3.Location = New Point(196, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(32, 20)
        Me.Label3.Text = "min"
        Me.Pir_ComboBox_RunOnTime_Sec.Location = New Point(230, 20)
        Me.Pir_ComboBox_RunOnTime_Sec.Name = "Pir_ComboBox_RunOnTime_Sec"
        Me.Pir_ComboBox_RunOnTime_Sec.Size = New Size(70, 21)
        Me.Label8.Location = New Point(302, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New Size(32, 20)
        Me.Label8.Text = "s"
        Me.A103_Label_Pir_App_Fadetime.Location = New Point(10, 49)
        Me.A103_Label_Pir_App_Fadetime.Name = "A103_Label_Pir_App_Fadetime"
        Me.Pir_ComboBox_Fadetime.Location = New Point(124, 46)
        Me.Pir_ComboBox_Fadetime.Name = "Pir_ComboBox_Fadetime"
        Me.Pir_ComboBox_Fadetime.Size = New Size(176, 21)
        Me.A103_Label_Pir_App_DelayOffTime.Location = New Point(10, 75)
        Me.A103_Label_Pir_App_DelayOffTime.Name = "A103_Label_Pir_App_DelayOffTime"
        Me.Pir_ComboBox_DelayOffTime_Min.Location = New Point(124, 72)
        Me.Pir_ComboBox_DelayOffTime_Min.Name = "Pir_ComboBox_DelayOffTime_Min"
        Me.Pir_ComboBox_DelayOffTime_Min.Size = New Size(70, 21)
        Me.Label74.Location = New Point(196, 75)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New Size(32, 20)
        Me.Label74.Text = "min"
        Me.Pir_ComboBox_DelayOffTime_Sec.Location = New Point(230, 72)
        Me.Pir_ComboBox_DelayOffTime_Sec.Name = "Pir_ComboBox_DelayOffTime_Sec"
        Me.Pir_ComboBox_DelayOffTime_Sec.Size = New Size(70, 21)
        Me.Label80.Location = New Point(302, 75)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New Size(32, 20)
        Me.Label80.Text = "s"
        Me.A103_Label_Pir_App_PresenceLevel.Location = New Point(10, 101)
        Me.A103_Label_Pir_App_PresenceLevel.Name = "A103_Label_Pir_App_PresenceLevel"
        Me.Pir_ComboBox_PresenceLevel.Location = New Point(124, 98)
        Me.Pir_ComboBox_PresenceLevel.Name = "Pir_ComboBox_PresenceLevel"
        Me.Pir_ComboBox_PresenceLevel.Size = New Size(176, 21)
        Me.A103_Label_Pir_App_AbsenceLevel.Location = New Point(10, 127)
        Me.A103_Label_Pir_App_AbsenceLevel.Name = "A103_Label_Pir_App_AbsenceLevel"
        Me.Pir_ComboBox_AbsenceLevel.Location = New Point(124, 124)
        Me.Pir_ComboBox_AbsenceLevel.Name = "Pir_ComboBox_AbsenceLevel"
        Me.Pir_ComboBox_AbsenceLevel.Size = New Size(176, 21)
        Me.A103_Label_Pir_App_Sensitivity.Location = New Point(10, 153)
        Me.A103_Label_Pir_App_Sensitivity.Name = "A103_Label_Pir_App_Sensitivity"
        Me.Pir_ComboBox_Sensitivity.Location = New Point(124, 150)
        Me.Pir_ComboBox_Sensitivity.Name = "Pir_ComboBox_Sensitivity"
        Me.Pir_ComboBox_Sensitivity.Size = New Size(176, 21)
        Me.Pir_CheckBox_NeverOff.Location = New Point(10, 176)
        Me.Pir_CheckBox_NeverOff.Name = "Pir_CheckBox_NeverOff"
        Me.Pir_CheckBox_NeverOff.Size = New Size(200, 24)
        Me.A103_GroupBox_Pir_App_Light.Controls.Add(Me.Pir_CheckBox_EnableSensor)
        Me.A103_GroupBox_Pir_App_Light.Controls.Add(Me.Pir_ComboBox_LihtControl)
        Me.A103_GroupBox_Pir_App_Light.Controls.Add(Me.Pir_TextBox_LihtControl)
        Me.A103_GroupBox_Pir_App_Light.Controls.Add(Me.Pir_Label_LightLevel)
        Me.A103_GroupBox_Pir_App_Light.Controls.Add(Me.Pir_Button_RefreshLightLevel)
        Me.A103_GroupBox_Pir_App_Light.Location = New Point(350, 4)
        Me.A103_GroupBox_Pir_App_Light.Name = "A103_GroupBox_Pir_App_Light"
        Me.A103_GroupBox_Pir_App_Light.Size = New Size(384, 108)
        Me.Pir_CheckBox_EnableSensor.Location = New Point(10, 18)
        Me.Pir_CheckBox_EnableSensor.Name = "Pir_CheckBox_EnableSensor"
        Me.Pir_CheckBox_EnableSensor.Size = New Size(200, 24)
        Me.Pir_ComboBox_LihtControl.Location = New Point(10, 46)
        Me.Pir_ComboBox_LihtControl.Name = "Pir_ComboBox_LihtControl"
        Me.Pir_ComboBox_LihtControl.Size = New Size(120, 21)
        Me.Pir_TextBox_LihtControl.Location = New Point(136, 46)
        Me.Pir_TextBox_LihtControl.Name = "Pir_TextBox_LihtControl"
        Me.Pir_TextBox_LihtControl.Size = New Size(60, 20)
        Me.Pir_Label_LightLevel.Location = New Point(10, 78)
        Me.Pir_Label_LightLevel.Name = "Pir_Label_LightLevel"
        Me.Pir_Label_LightLevel.Size = New Size(200, 23)
        Me.Pir_Button_RefreshLightLevel.Location = New Point(216, 74)
        Me.Pir_Button_RefreshLightLevel.Name = "Pir_Button_RefreshLightLevel"
        Me.Pir_Button_RefreshLightLevel.Size = New Size(90, 23)
        Me.Pir_CheckBox_PowerUpSync.Location = New Point(354, 116)
        Me.Pir_CheckBox_PowerUpSync.Name = "Pir_CheckBox_PowerUpSync"
        Me.Pir_CheckBox_PowerUpSync.Size = New Size(300, 24)
        Me.Pir_CheckBox_PowerUpSync.Text = "PowerUpSync"
        Me.Pir_CheckBox_StatusLed.Location = New Point(354, 142)
        Me.Pir_CheckBox_StatusLed.Name = "Pir_CheckBox_StatusLed"
        Me.Pir_CheckBox_StatusLed.Size = New Size(300, 24)
        Me.Pir_CheckBox_StatusLed.Text = "StatusLed"
        Me.panel4.Controls.Add(Me.A103_GroupBox_Pir_App_DestAddress)
        Me.panel4.Location = New Point(350, 172)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New Size(304, 132)
        Me.A103_GroupBox_Pir_App_DestAddress.Controls.Add(Me.label66)
        Me.A103_GroupBox_Pir_App_DestAddress.Controls.Add(Me.Pir_ComboBox_DesAddr1)
        Me.A103_GroupBox_Pir_App_DestAddress.Controls.Add(Me.label65)
        Me.A103_GroupBox_Pir_App_DestAddress.Controls.Add(Me.Pir_ComboBox_DesAddr2)
        Me.A103_GroupBox_Pir_App_DestAddress.Controls.Add(Me.label64)
        Me.A103_GroupBox_Pir_App_DestAddress.Controls.Add(Me.Pir_ComboBox_DesAddr3)
        Me.A103_GroupBox_Pir_App_DestAddress.Controls.Add(Me.label63)
        Me.A103_GroupBox_Pir_App_DestAddress.Controls.Add(Me.Pir_ComboBox_DesAddr4)
        Me.A103_GroupBox_Pir_App_DestAddress.Location = New Point(0, 0)
        Me.A103_GroupBox_Pir_App_DestAddress.Name = "A103_GroupBox_Pir_App_DestAddress"
        Me.A103_GroupBox_Pir_App_DestAddress.Size = New Size(300, 128)
        Me.label66.Location = New Point(10, 23)
        Me.label66.Name = "label66"
        Me.label66.Size = New Size(24, 20)
        Me.label66.Text = "1:"
        Me.Pir_ComboBox_DesAddr1.Location = New Point(36, 20)
        Me.Pir_ComboBox_DesAddr1.Name = "Pir_ComboBox_DesAddr1"
        Me.Pir_ComboBox_DesAddr1.Size = New Size(254, 21)
        Me.label65.Location = New Point(10, 49)
        Me.label65.Name = "label65"
        Me.label65.Size = New Size(24, 20)
        Me.label65.Text = "2:"
        Me.Pir_ComboBox_DesAddr2.Location = New Point(36, 46)
        Me.Pir_ComboBox_DesAddr2.Name = "Pir_ComboBox_DesAddr2"
        Me.Pir_ComboBox_DesAddr2.Size = New Size(254, 21)
        Me.label64.Location = New Point(10, 75)
        Me.label64.Name = "label64"
        Me.label64.Size = New Size(24, 20)
        Me.label64.Text = "3:"
        Me.Pir_ComboBox_DesAddr3.Location = New Point(36, 72)
        Me.Pir_ComboBox_DesAddr3.Name = "Pir_ComboBox_DesAddr3"
        Me.Pir_ComboBox_DesAddr3.Size = New Size(254, 21)
        Me.label63.Location = New Point(10, 101)
        Me.label63.Name = "label63"
        Me.label63.Size = New Size(24, 20)
        Me.label63.Text = "4:"
        Me.Pir_ComboBox_DesAddr4.Location = New Point(36, 98)
        Me.Pir_ComboBox_DesAddr4.Name = "Pir_ComboBox_DesAddr4"
        Me.Pir_ComboBox_DesAddr4.Size = New Size(254, 21)
        Me.TabControlT103Pir_Inputs.Controls.Add(Me.Pir_CheckBox_EnableOverrideInput)
        Me.TabControlT103Pir_Inputs.Controls.Add(Me.Pir_CheckBox_InvertedInput)
        Me.TabControlT103Pir_Inputs.Controls.Add(Me.Pir_CheckBox_IgnoreSensorInput)
        Me.TabControlT103Pir_Inputs.Controls.Add(Me.Pir_CheckBox_SendCommand)
        Me.TabControlT103Pir_Inputs.Controls.Add(Me.Pir_RadioButton_Movement)
        Me.TabControlT103Pir_Inputs.Controls.Add(Me.Pir_RadioButton_NoMovement)
        Me.TabControlT103Pir_Inputs.Controls.Add(Me.Pir_RadioButton_KeepCurrentState)
        Me.TabControlT103Pir_Inputs.Controls.Add(Me.Pir_TextBox_ActivationTime1)
        Me.TabControlT103Pir_Inputs.Controls.Add(Me.Pir_TextBox_ActivationTime0)
        Me.TabControlT103Pir_Inputs.Name = "TabControlT103Pir_Inputs"
        Me.TabControlT103Pir_Inputs.Text = "Inputs"
        Me.Pir_CheckBox_EnableOverrideInput.Location = New Point(10, 10)
        Me.Pir_CheckBox_EnableOverrideInput.Name = "Pir_CheckBox_EnableOverrideInput"
        Me.Pir_CheckBox_EnableOverrideInput.Size = New Size(250, 24)
        Me.Pir_CheckBox_EnableOverrideInput.Text = "Enable override input"
        Me.Pir_CheckBox_InvertedInput.Location = New Point(10, 36)
        Me.Pir_CheckBox_InvertedInput.Name = "Pir_CheckBox_InvertedInput"
        Me.Pir_CheckBox_InvertedInput.Size = New Size(250, 24)
        Me.Pir_CheckBox_InvertedInput.Text = "Inverted input"
        Me.Pir_CheckBox_IgnoreSensorInput.Location = New Point(10, 62)
        Me.Pir_CheckBox_IgnoreSensorInput.Name = "Pir_CheckBox_IgnoreSensorInput"
        Me.Pir_CheckBox_IgnoreSensorInput.Size = New Size(250, 24)
        Me.Pir_CheckBox_IgnoreSensorInput.Text = "Ignore sensor input"
        Me.Pir_CheckBox_SendCommand.Location = New Point(10, 88)
        Me.Pir_CheckBox_SendCommand.Name = "Pir_CheckBox_SendCommand"
        Me.Pir_CheckBox_SendCommand.Size = New Size(250, 24)
        Me.Pir_CheckBox_SendCommand.Text = "Send command"
        Me.Pir_RadioButton_Movement.Location = New Point(30, 114)
        Me.Pir_RadioButton_Movement.Name = "Pir_RadioButton_Movement"
        Me.Pir_RadioButton_Movement.Size = New Size(250, 24)
        Me.Pir_RadioButton_Movement.Text = "Movement"
        Me.Pir_RadioButton_NoMovement.Location = New Point(30, 140)
        Me.Pir_RadioButton_NoMovement.Name = "Pir_RadioButton_NoMovement"
        Me.Pir_RadioButton_NoMovement.Size = New Size(250, 24)
        Me.Pir_RadioButton_NoMovement.Text = "No movement"
        Me.Pir_RadioButton_KeepCurrentState.Location = New Point(30, 166)
        Me.Pir_RadioButton_KeepCurrentState.Name = "Pir_RadioButton_KeepCurrentState"
        Me.Pir_RadioButton_KeepCurrentState.Size = New Size(250, 24)
        Me.Pir_RadioButton_KeepCurrentState.Text = "Keep current state"
        Me.Pir_TextBox_ActivationTime1.Location = New Point(10, 196)
        Me.Pir_TextBox_ActivationTime1.Name = "Pir_TextBox_ActivationTime1"
        Me.Pir_TextBox_ActivationTime1.Size = New Size(60, 20)
        Me.Pir_TextBox_ActivationTime0.Location = New Point(76, 196)
        Me.Pir_TextBox_ActivationTime0.Name = "Pir_TextBox_ActivationTime0"
        Me.Pir_TextBox_ActivationTime0.Size = New Size(60, 20)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeLocalizeAndDemoPages()
        Me.Localize_Label_PhysicalSelectionList.Location = New Point(10, 10)
        Me.Localize_Label_PhysicalSelectionList.Name = "Localize_Label_PhysicalSelectionList"
        Me.Localize_Label_PhysicalSelectionList.Size = New Size(300, 23)
        Me.Localize_ListBox.Location = New Point(10, 36)
        Me.Localize_ListBox.Name = "Localize_ListBox"
        Me.Localize_ListBox.Size = New Size(400, 420)
        Me.Localize_Button_Goto.Location = New Point(420, 36)
        Me.Localize_Button_Goto.Name = "Localize_Button_Goto"
        Me.Localize_Button_Goto.Size = New Size(100, 23)
        Me.Localize_Button_Clear.Location = New Point(420, 66)
        Me.Localize_Button_Clear.Name = "Localize_Button_Clear"
        Me.Localize_Button_Clear.Size = New Size(100, 23)
        Me.RichTextBoxDebug.Location = New Point(10, 10)
        Me.RichTextBoxDebug.Name = "RichTextBoxDebug"
        Me.RichTextBoxDebug.Size = New Size(600, 500)
        Me.Button1.Location = New Point(620, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New Size(140, 23)
        Me.ButtonDebug1.Location = New Point(620, 40)
        Me.ButtonDebug1.Name = "ButtonDebug1"
        Me.ButtonDebug1.Size = New Size(140, 23)
        Me.ButtonDebug1.Text = "All Off"
        Me.ButtonDebug2.Location = New Point(620, 70)
        Me.ButtonDebug2.Name = "ButtonDebug2"
        Me.ButtonDebug2.Size = New Size(140, 23)
        Me.ButtonDebug2.Text = "Debug"
    End Sub
End Class
End Namespace
