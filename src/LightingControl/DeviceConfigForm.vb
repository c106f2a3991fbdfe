' Declares the controls of a Windows Forms configuration form as one part of a partial class: a
' SerialPort, plus combo boxes, labels, check boxes, tab pages, group boxes, track bars and
' picture boxes grouped by name prefixes such as Rot_, Pir_ and T208_. Every control field is
' Friend WithEvents, so Handles clauses can bind event handlers to it, and code anywhere in the
' same assembly can reach it. A private retry counter and three Win32 declarations from gdi32 and
' user32 sit beside the controls; together those declarations can create an elliptic region, apply
' it to a window and free a GDI object.
Namespace LightingControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DeviceConfigForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The only field here typed as an interface rather than a concrete control, and the only
    ''' non-counter field not declared WithEvents, so no Handles clause can bind to it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' SerialPort raises DataReceived and ErrorReceived on a thread-pool thread rather than the UI
    ''' thread, so any handler bound to this field must marshal through Invoke or BeginInvoke before
    ''' it touches the form's controls.
    ''' </summary>
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    ''' <summary>
    ''' Each Rot_ combo box is followed by an A103_Label whose name ends with the same suffix, for
    ''' example Rot_ComboBox_Warmest with A103_Label_Rot_App_Warmest; keep the pairs together when
    ''' adding settings.
    ''' </summary>
    Friend WithEvents Rot_ComboBox_Warmest As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Rot_App_Warmest As System.Windows.Forms.Label
    Friend WithEvents Rot_ComboBox_Coolest As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Rot_App_Coolest As System.Windows.Forms.Label
    Friend WithEvents Rot_ComboBox_MinLevel As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Rot_App_MinLevel As System.Windows.Forms.Label
    Friend WithEvents Rot_ComboBox_LevelStep As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Rot_App_LevelStep As System.Windows.Forms.Label
    Friend WithEvents Rot_TabPage_PowerON As System.Windows.Forms.TabPage
    Friend WithEvents Rot_ComboBox_SyncLevel As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Rot_App_SyncLevel As System.Windows.Forms.Label
    Friend WithEvents Rot_ComboBox_SyncTc As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Rot_App_SyncTc As System.Windows.Forms.Label
    Friend WithEvents Rot_ComboBox_SyncFadetime As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Rot_App_SyncFadetime As System.Windows.Forms.Label
    Friend WithEvents Rot_CheckBox_SyncLevelTc As System.Windows.Forms.CheckBox
    Friend WithEvents Rot_CheckBox_SyncDimSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents A103_GroupBox_Rot_App_DestAddress As System.Windows.Forms.GroupBox
    Friend WithEvents Rot_ComboBox_DesAddr4 As System.Windows.Forms.ComboBox
    Friend WithEvents Rot_ComboBox_DesAddr3 As System.Windows.Forms.ComboBox
    Friend WithEvents Rot_ComboBox_DesAddr2 As System.Windows.Forms.ComboBox
    Friend WithEvents Rot_ComboBox_DesAddr1 As System.Windows.Forms.ComboBox
    Friend WithEvents TabControlT103_Pir As System.Windows.Forms.TabPage
    Friend WithEvents TabControlT103Pir_General As System.Windows.Forms.TabPage
    Friend WithEvents Pir_CheckBox_PowerCycEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Pir_CheckBox_AppCtrlEnable As System.Windows.Forms.CheckBox
    Friend WithEvents TabControlT103Pir_Application As System.Windows.Forms.TabPage
    Friend WithEvents A103_GroupBox_Pir_App_DestAddress As System.Windows.Forms.GroupBox
    Friend WithEvents Pir_ComboBox_DesAddr4 As System.Windows.Forms.ComboBox
    Friend WithEvents Pir_ComboBox_DesAddr3 As System.Windows.Forms.ComboBox
    Friend WithEvents Pir_ComboBox_DesAddr2 As System.Windows.Forms.ComboBox
    Friend WithEvents Pir_ComboBox_DesAddr1 As System.Windows.Forms.ComboBox
    Friend WithEvents A103_GroupBox_Pir_App_Motion As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Two durations, RunOnTime and DelayOffTime, each use a _Min and a _Sec combo box, unlike the
    ''' single Fadetime combo box.
    ''' </summary>
    Friend WithEvents Pir_ComboBox_RunOnTime_Sec As System.Windows.Forms.ComboBox
    Friend WithEvents Pir_ComboBox_RunOnTime_Min As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Pir_App_RunOnTime As System.Windows.Forms.Label
    Friend WithEvents Pir_ComboBox_Fadetime As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Pir_App_Fadetime As System.Windows.Forms.Label
    Friend WithEvents Pir_ComboBox_DelayOffTime_Sec As System.Windows.Forms.ComboBox
    Friend WithEvents Pir_ComboBox_DelayOffTime_Min As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Pir_App_DelayOffTime As System.Windows.Forms.Label
    Friend WithEvents Pir_ComboBox_AbsenceLevel As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Pir_App_AbsenceLevel As System.Windows.Forms.Label
    Friend WithEvents Pir_ComboBox_PresenceLevel As System.Windows.Forms.ComboBox
    Friend WithEvents A103_Label_Pir_App_PresenceLevel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T202_Label_ProlongTimeMin As System.Windows.Forms.Label
    Friend WithEvents T202_Label_TestDelayTimeDays As System.Windows.Forms.Label
    Friend WithEvents TabControlT102AStatus_T7 As System.Windows.Forms.TabPage
    Friend WithEvents A102A_GroupBox_Status_T7_Relais As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Status208_SwitchStatus_b2_3 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TabControlT102A_Relais As System.Windows.Forms.TabPage
    Friend WithEvents A102A_GroupBox_Relais_BrightenSwitchOn As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents T208_CheckBox_DimUpSwitchOn As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents T208_Label_Level_2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TrackBar's Value is an Integer clamped to its Minimum to Maximum range, and each
    ''' T208_TrackBar_Level_n has a T208_Label_Level_n with the same number.
    ''' </summary>
    Friend WithEvents T208_TrackBar_Level_2 As System.Windows.Forms.TrackBar
    Friend WithEvents T208_CheckBox_DimDownSwitchOff As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents T208_Label_Level_1 As System.Windows.Forms.Label
    Friend WithEvents T208_TrackBar_Level_1 As System.Windows.Forms.TrackBar
    Friend WithEvents A102A_GroupBox_Relais_BrightenSwitchOff As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents T208_Label_Level_4 As System.Windows.Forms.Label
    Friend WithEvents T208_TrackBar_Level_4 As System.Windows.Forms.TrackBar
    Friend WithEvents T208_CheckBox_DimDownSwitchOn As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents T208_Label_Level_3 As System.Windows.Forms.Label
    Friend WithEvents T208_TrackBar_Level_3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents T208_CheckBox_DimUpSwitchOff As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents T209_ComboBox_SystemFailureTc As System.Windows.Forms.ComboBox
    Friend WithEvents A102A_T8_Label_Parameter_SystemFailureTc As System.Windows.Forms.Label

    ''' <summary>
    ''' As a VB field it starts at 0 each time a form instance is constructed and is not shared
    ''' between instances.
    ''' </summary>
    Private _retryCount As Integer

    ''' <summary>
    ''' Returns nonzero on success. A region that SetWindowRgn has accepted belongs to the system
    ''' and must not be passed here, while a region it rejected still needs deleting.
    ''' </summary>
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) As Integer

    ''' <summary>
    ''' Builds an ellipse inscribed in the given bounding box in device units; for example, 0, 0,
    ''' 200, 100 gives an ellipse about 200 wide and 100 high centred near 100, 50. A return of 0
    ''' means failure, so check it before passing the handle on.
    ''' </summary>
    Private Declare Function CreateEllipticRgn Lib "gdi32" (ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer) As Integer

    ''' <summary>
    ''' Region coordinates are relative to the window's top-left corner, including its border and
    ''' title bar, not the client area. Passing redraw as True repaints the window at once, and a
    ''' zero return means the region was not applied.
    ''' </summary>
    Private Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Integer, ByVal hRgn As Integer, ByVal redraw As Boolean) As Integer

End Class
End Namespace
