Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonDebug3 As System.Windows.Forms.Button
    Friend WithEvents Localize_Button_Goto As System.Windows.Forms.Button
    Friend WithEvents Localize_Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Localize_ListBox As System.Windows.Forms.ListBox
    Friend WithEvents PanelWaitCircle As System.Windows.Forms.Panel
    Friend WithEvents ImageListType As System.Windows.Forms.ImageList
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBoxT102 As System.Windows.Forms.PictureBox
    Friend WithEvents A102A_GroupBox_Parameter As System.Windows.Forms.GroupBox
    Friend WithEvents A102A_Label_Parameter_SystemFailureLevel As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Parameter_FadeRate As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Parameter_FadeTime As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Parameter_MinLevel As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Parameter_PowerOnLevel As System.Windows.Forms.Label
    Friend WithEvents A102A_Label_Parameter_MaxLevel As System.Windows.Forms.Label
    Friend WithEvents T207_ComboBox_Maxlevel As System.Windows.Forms.ComboBox
    Friend WithEvents T207_ComboBox_FadeRate As System.Windows.Forms.ComboBox
    Friend WithEvents T207_ComboBox_SystemFailureLevel As System.Windows.Forms.ComboBox
    Friend WithEvents T207_ComboBox_MinLevel As System.Windows.Forms.ComboBox
    Friend WithEvents T207_ComboBox_FadeTime As System.Windows.Forms.ComboBox
    Friend WithEvents T207_ComboBox_PowerOnLevel As System.Windows.Forms.ComboBox
    Friend WithEvents A102A_GroupBox_Scenes As System.Windows.Forms.GroupBox
    Friend WithEvents T207_Button_Scene3 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene3 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene2 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene2 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene1 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene1 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene0 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene0 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene15 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene15 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene14 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene14 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene13 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene13 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene12 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene12 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene11 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene11 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene10 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene10 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene9 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene9 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene8 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene8 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene7 As System.Windows.Forms.Button
    Friend WithEvents T207_ComboBox_Scene7 As System.Windows.Forms.ComboBox
    Friend WithEvents T207_Button_Scene6 As System.Windows.Forms.Button
End Class
End Namespace
