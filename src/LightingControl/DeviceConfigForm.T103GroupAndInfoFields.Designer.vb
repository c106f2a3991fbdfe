Namespace LightingControl
Partial Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents T209_ComboBox_Scene9 As System.Windows.Forms.ComboBox
    Friend WithEvents T209_ComboBox_Scene8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents T209_Label_Tc As System.Windows.Forms.Label
    Friend WithEvents A102A_T8_GroupBox_Level_Tc As System.Windows.Forms.Label
    Friend WithEvents T209_TrackBar_Tc As System.Windows.Forms.TrackBar
    Friend WithEvents T103_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PanelT103 As System.Windows.Forms.Panel
    Friend WithEvents A103_GroupBox_Groups As System.Windows.Forms.GroupBox
    Friend WithEvents T103_Button_Group15 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group14 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group13 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group12 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group11 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group10 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group9 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group8 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group7 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group6 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group5 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group4 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group3 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group2 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group1 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group0 As System.Windows.Forms.Button
    Friend WithEvents A103_GroupBox_Info As System.Windows.Forms.GroupBox
    Friend WithEvents T103_Label_Gtin As System.Windows.Forms.Label
    Friend WithEvents T103_Label_DaliVersion As System.Windows.Forms.Label
    Friend WithEvents T103_Label_DeviceType As System.Windows.Forms.Label
    Friend WithEvents T103_ComboBox_ShortAddr As System.Windows.Forms.ComboBox
    Friend WithEvents T103_Button_DelShortAddr As System.Windows.Forms.Button
    Friend WithEvents T103_Button_SetShortAddr As System.Windows.Forms.Button
    Friend WithEvents A103_Label_Info_ShortAddress As System.Windows.Forms.Label
    Friend WithEvents A103_Label_Info_DaliVersion As System.Windows.Forms.Label
    Friend WithEvents A103_Label_Info_Gtin As System.Windows.Forms.Label
    Friend WithEvents A103_Label_Info_DeviceType As System.Windows.Forms.Label
    Friend WithEvents TabControlT103 As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT103_T3x As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103_Switch As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103Switch As System.Windows.Forms.TabControl
    Friend WithEvents TabControlT103Switch_General As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103_Other As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103_Rot As System.Windows.Forms.TabPage
    Friend WithEvents T103_Label_ArticleNumber As System.Windows.Forms.Label
    Friend WithEvents T103_Label_Manufacturer As System.Windows.Forms.Label
    Friend WithEvents T103_Label_Product As System.Windows.Forms.Label
    Friend WithEvents A103_Label_Info_Manufacturer As System.Windows.Forms.Label
    Friend WithEvents A103_Label_Info_ArticleNumber As System.Windows.Forms.Label
    Friend WithEvents A103_Label_Info_Product As System.Windows.Forms.Label
    Friend WithEvents T103_Button_Group31 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group30 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group29 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group28 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group27 As System.Windows.Forms.Button
    Friend WithEvents T103_Button_Group26 As System.Windows.Forms.Button
End Class
End Namespace
