Namespace App.Localization
''' <summary>
''' Sets every caption of the main window in Japanese or English and translates a few fixed terms.
''' Both methods read the same "language" entry of ConfigStore, so they agree on the current
''' language.
''' </summary>
Module UiTextLocalizer

    ''' <summary>
    ''' Saves languageName as the language setting when it is "日本語" or "English" and differs from
    ''' the stored value. It then sets every caption from the stored setting.
    ''' </summary>
    Public Sub ApplyLanguageToUi(ByVal languageName As String)
        Dim boldUnicodeFont As System.Drawing.Font = New System.Drawing.Font("Arial Unicode MS", 9, System.Drawing.FontStyle.Bold)
        Dim regularUnicodeFont As System.Drawing.Font = New System.Drawing.Font("Arial Unicode MS", 9, System.Drawing.FontStyle.Regular)
        Dim boldSansFont As System.Drawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Bold)
        Dim regularSansFont As System.Drawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Regular)

        ' An empty argument leaves the setting untouched. Nothing takes this branch too, since
        ' Visual Basic compares Nothing equal to "". Any name other than the two below is ignored
        ' the same way, so this method writes only "日本語" or "English".
        If languageName = "" Then
        ElseIf languageName = "日本語" Then
            ' The setting is written only when it differs from the stored value, so applying the
            ' current language again makes no write.
            If Configuration.ConfigStore.GetPrimaryValue("language") <> languageName Then
                Configuration.ConfigStore.UpdatePrimaryValue("language", languageName)
            End If
        ElseIf languageName = "English" Then
            If Configuration.ConfigStore.GetPrimaryValue("language") <> languageName Then
                Configuration.ConfigStore.UpdatePrimaryValue("language", languageName)
            End If
        End If
        ' The stored setting selects the captions, not the argument. An empty or unrecognised
        ' argument therefore redisplays the language already saved.
        If Configuration.ConfigStore.GetPrimaryValue("language") = "日本語" Then
            ' Each control set in this block needs a matching assignment in the English block, and
            ' the reverse. A control set in only one block keeps the previous language's caption
            ' after a switch. The order of the assignments has no effect. As with any Windows
            ' Forms control, these must be set on the thread that created the form.
            AppModel.ApplicationHost.Forms.MainForm.APP_Button_Language.Text = "日本語"
            AppModel.ApplicationHost.Forms.MainForm.App_CheckBox_TitleLocalize.Text = "自動現地化"
            ' Some captions are identical in both blocks: "Scan", "Version Info", the Ue000001/60_
            ' captions, ApplicationContollerEnable and PowerCyclingNotification. Changing one of
            ' them means changing it in both blocks.
            AppModel.ApplicationHost.Forms.MainForm.App_Button_TitleScan.Text = "Scan"
            AppModel.ApplicationHost.Forms.MainForm.App_Button_TitleReset.Text = "リセット"
            AppModel.ApplicationHost.Forms.MainForm.App_Button_TitleRead.Text = "読み取り"
            AppModel.ApplicationHost.Forms.MainForm.App_Button_TitleSave.Text = "保存"
            AppModel.ApplicationHost.Forms.MainForm.ToolStripMenuItem_Collapse.Text = "すべて折り畳む"
            AppModel.ApplicationHost.Forms.MainForm.ToolStripMenuItem_Expand.Text = "すべて開く"
            AppModel.ApplicationHost.Forms.MainForm.ToolStripMenuItem_About.Text = "Version Info"
            AppModel.ApplicationHost.Forms.MainForm.WaitCircle_Button_Cancel.Text = "中止"

            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Info.Text = "デバイス情報"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_Product.Text = "製品名:"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_FirmwareVersion.Text = "ファームウェアバージョン:"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_InternalPower.Text = "DALI電源状態:"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_Manufacturer.Text = "メーカー:"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_ArticleNumber.Text = "製品番号:"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_DaliBus.Text = "DALI物理アドレス:"

            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Address.Text = "アドレス設定"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_RadioButton_AddressNew.Text = "新しいデバイス"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_RadioButton_AddressAll.Text = "すべてのデバイス"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_AddressT102.Text = "ゲート"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_AddressT103.Text = "アプリ"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_Address.Text = "Scan"

            AppModel.ApplicationHost.Forms.MainForm.Ctrl_TabPage_Gear.Text = "ゲート"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_TabPage_Device.Text = "アプリ"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Gears_DestAddress.Text = "デスティネーションアドレス："
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Gears_FactorySetting.Text = "工場出荷設定"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_ResetNvmT102.Text = "リセットNvm（パラメータもリセット）"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_DelectAddrT102.Text = "短アドレスの削除"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102FactorySetting.Text = "工場出荷設定"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Parameter.Text = "パラメータ"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_MaxLevel.Text = "最大レベル"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_MinLevel.Text = "最小レベル"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_PowerOnLevel.Text = "パワーオンレベル"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_SystemFailureLevel.Text = "システムエラーレベル"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_FadeTime.Text = "フェードタイム"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_FadeRate.Text = "フェードレート"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Save.Text = "工場出荷設定"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Level.Text = "照度"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Up.Text = "Ue000001/60_Up"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Down.Text = "Ue000001/60_Down"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102StepUp.Text = "Ue000001/60_StepUp"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102StepDown.Text = "Ue000001/60_StepDown"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102OnAndStepUp.Text = "Ue000001/60_OnAndStepUp"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102StepDownAndOff.Text = "Ue000001/60_StepDownAndSwitchOff"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Max.Text = "Ue000001/60_Max"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Min.Text = "Ue000001/60_Min"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Off.Text = "Ue000001/60_Off"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Send.Text = "送信"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Recall.Text = "Ue000001/60_RecallMaxLevel"

            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Devices_DestAddress.Text = "デスティネーションアドレス："
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Devices_FactorySetting.Text = "工場出荷設定"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_ResetNvmT103.Text = "リセットNvm（パラメータもリセット）"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_DelectAddrT103.Text = "短アドレスの削除"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T103FactorySetting.Text = "工場出荷設定"
            AppModel.ApplicationHost.Forms.MainForm.G102_GroupBox_Parameter.Text = "パラメータ"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_MaxLevel.Text = "最大レベル"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_MinLevel.Text = "最小レベル"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_PowerOnLevel.Text = "パワーオンレベル"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_SystemFailureLevel.Text = "システムエラーレベル"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_FadeTime.Text = "フェードタイム"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_FadeRate.Text = "フェードレート"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Save.Text = "工場出荷設定"
            AppModel.ApplicationHost.Forms.MainForm.G102_GroupBox_Level.Text = "照度"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Up.Text = "Ue000001/60_Up"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Down.Text = "Ue000001/60_Down"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102StepUp.Text = "Ue000001/60_StepUp"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102StepDown.Text = "Ue000001/60_StepDown"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102OnAndStepUp.Text = "Ue000001/60_OnAndStepUp"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102StepDownAndOff.Text = "Ue000001/60_StepDownAndSwitchOff"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Max.Text = "Ue000001/60_Max"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Min.Text = "Ue000001/60_Min"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Off.Text = "Ue000001/60_Off"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Send.Text = "送信"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Recall.Text = "Ue000001/60_RecallMaxLevel"

            AppModel.ApplicationHost.Forms.MainForm.A102_GroupBox_Info.Text = "デバイス情報"
            AppModel.ApplicationHost.Forms.MainForm.A102_Label_Info_DaliVersion.Text = "DALIバージョン:"
            AppModel.ApplicationHost.Forms.MainForm.A102_Label_Info_Gtin.Text = "GTIN:"
            AppModel.ApplicationHost.Forms.MainForm.A102_Label_Info_DeviceType.Text = "デバイスタイプ:"
            AppModel.ApplicationHost.Forms.MainForm.A102_Label_Info_ShortAddress.Text = "短アドレス:"
            AppModel.ApplicationHost.Forms.MainForm.T102_Button_SetShortAddr.Text = "短アドレス設定"
            AppModel.ApplicationHost.Forms.MainForm.T102_Button_DelShortAddr.Text = "短アドレス削除"
            AppModel.ApplicationHost.Forms.MainForm.A102_GroupBox_Groups.Text = "所属先グループ"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_General.Text = "一般機能"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_Status.Text = "状態"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_B250.Text = "DALI電源"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_B251.Text = "ランプ"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_B252.Text = "ランプユニット"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_B253.Text = "コントロールユニット"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_EM.Text = "緊急機能"

            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Parameter.Text = "パラメータ"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_MaxLevel.Text = "最大レベル"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_MinLevel.Text = "最小レベル"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_PowerOnLevel.Text = "パワーオンレベル"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_SystemFailureLevel.Text = "システムエラーレベル"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_FadeTime.Text = "フェードタイム"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_FadeRate.Text = "フェードレート"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Scenes.Text = "Scene"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Level.Text = "照度"
            AppModel.ApplicationHost.Forms.MainForm.T207_Button_Max.Text = "Ue000001/60_Max"
            AppModel.ApplicationHost.Forms.MainForm.T207_Button_Min.Text = "Ue000001/60_Min"
            AppModel.ApplicationHost.Forms.MainForm.T207_Button_Off.Text = "Ue000001/60_Off"
            AppModel.ApplicationHost.Forms.MainForm.T207_Button_Send.Text = "送信"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Level_Level.Text = "現在値"
            AppModel.ApplicationHost.Forms.MainForm.T207_RadioButton_Log.Text = "円グラフ"
            AppModel.ApplicationHost.Forms.MainForm.T207_RadioButton_Linear.Text = "リニア"

            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_GroupBox_Parameter.Text = "パラメータ"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_MaxLevel.Text = "最大レベル"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_MinLevel.Text = "最小レベル"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_PowerOnLevel.Text = "パワーオンレベル"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_SystemFailureLevel.Text = "システムエラーレベル"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_FadeTime.Text = "フェードタイム"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_FadeRate.Text = "フェードレート"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_Coolest.Text = "最低色温度"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_Warmest.Text = "最高色温度"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_CoolLED.Text = "冷白色LED"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_warmLED.Text = "暖白色LED"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_PowerOnTc.Text = "PowerOn色温度"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_SystemFailureTc.Text = "SF色温度"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_GroupBox_Scenes.Text = "Scene"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_GroupBox_Level.Text = "照度"
            AppModel.ApplicationHost.Forms.MainForm.T209_Button_Max.Text = "Ue000001/60_Max"
            AppModel.ApplicationHost.Forms.MainForm.T209_Button_Min.Text = "Ue000001/60_Min"
            AppModel.ApplicationHost.Forms.MainForm.T209_Button_Off.Text = "Ue000001/60_Off"
            AppModel.ApplicationHost.Forms.MainForm.T209_Button_Send.Text = "送信"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_GroupBox_Level_Level.Text = "現在値"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_GroupBox_Level_Tc.Text = "色温度"

            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_Status.Text = "状態"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_T1_OperationMode.Text = "動作モード"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_T1_EmLightStatus.Text = "非常灯点灯モード"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_T1_AdditionalInfo.Text = "ランプ点灯時間"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_ResetLampBurningHours.Text = "リセット"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_T1_Faults.Text = "エラー表示"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_T7_Relais.Text = "リレー"

            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_DaliPS_Info.Text = "DALI電源制御"
            AppModel.ApplicationHost.Forms.MainForm.CheckBox_B250_EnablePS.Text = "DALI電源制御を許可する"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_DaliPS_GuaranteedCurrent.Text = "保証使用電流"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_DaliPS_MaxCurrent.Text = "最大電流"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_DaliPS_Note.Text = "（0は未対応）"

            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Luminatire_Info.Text = "器具情報"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Energy_Info.Text = "省エネ情報"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_Driver.Text = "回路エラー"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_Lightsource.Text = "光源エラー"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_Luminaire.Text = "器具エラー"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_Identify.Text = "識別"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_RetainedTime.Text = "保持期間"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_TestSettings.Text = "非常灯テスト設定"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_FunctionTest.Text = "機能テスト"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Function_NextStartTime.Text = "開始時間"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Function_NextStartTimeHours.Text = "時間"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Function_IntervalTime.Text = "テスト間隔"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Function_IntervalTimeDays.Text = "日"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_FunctionStart.Text = "開始"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_FunctionStop.Text = "停止"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_DurationTest.Text = "動作継続テスト"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Duration_NextStartTime.Text = "開始時間"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Duration_NextStartTimeHours.Text = "時間"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Duration_IntervalTime.Text = "テスト間隔"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Duration_IntervalTimeWeeks.Text = "週"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_DurationStart.Text = "開始"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_DurationStop.Text = "停止"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Duration_MaxTestDelay.Text = "持続時間"

            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.Text = "非常灯モード"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_GotoInhibitMode.Text = "抑制"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_GotoRestMode.Text = "休憩"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_TerminateInhibitRestMode.Text = "終了"

            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_Relais.Text = "リレー"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Relais_BrightenSwitchOn.Text = "ドアスイッチ - On"
            AppModel.ApplicationHost.Forms.MainForm.T208_CheckBox_DimUpSwitchOn.Text = "輝度帰還"
            AppModel.ApplicationHost.Forms.MainForm.T208_CheckBox_DimDownSwitchOff.Text = "消灯の場合にDimDownしない"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Relais_BrightenSwitchOff.Text = "ドアスイッチ - Off"
            AppModel.ApplicationHost.Forms.MainForm.T208_CheckBox_DimUpSwitchOff.Text = "消灯の場合にのみDimUp"
            AppModel.ApplicationHost.Forms.MainForm.T208_CheckBox_DimDownSwitchOn.Text = "点灯状態でのみDimDown"


            AppModel.ApplicationHost.Forms.MainForm.TabControlT103T3x_General.Text = "一般機能"
            AppModel.ApplicationHost.Forms.MainForm.T3x_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            AppModel.ApplicationHost.Forms.MainForm.T3x_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"

            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Info.Text = "デバイス情報"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_Product.Text = "製品名:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_Gtin.Text = "GTIN:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_DaliVersion.Text = "DALIバージョン:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_ArticleNumber.Text = "製品番号:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_Manufacturer.Text = "メーカー:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_DeviceType.Text = "デバイスタイプ:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_ShortAddress.Text = "短アドレス:"
            AppModel.ApplicationHost.Forms.MainForm.T103_Button_SetShortAddr.Text = "短アドレス設定"
            AppModel.ApplicationHost.Forms.MainForm.T103_Button_DelShortAddr.Text = "短アドレス削除"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Groups.Text = "所属先グループ"

            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Rot_Genenal.Text = "一般機能"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Rot_Application.Text = "資料"
            AppModel.ApplicationHost.Forms.MainForm.Rot_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            AppModel.ApplicationHost.Forms.MainForm.Rot_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Rot_App_DestAddress.Text = "ディスカション"
            AppModel.ApplicationHost.Forms.MainForm.Rot_TabPage_Press.Text = "短押し/長押し"
            AppModel.ApplicationHost.Forms.MainForm.Rot_TabPage_Rotate.Text = "回転"
            AppModel.ApplicationHost.Forms.MainForm.Rot_TabPage_PowerON.Text = "電源オン"
            AppModel.ApplicationHost.Forms.MainForm.Rot_Radio_PressOnOff.Text = "オンオフト"
            AppModel.ApplicationHost.Forms.MainForm.Rot_Radio_PressLuxTc.Text = "照度/音域"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_LevelStep.Text = "レベルステップ"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_MinLevel.Text = "最小レベル"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_TcStep.Text = "温度ステップ"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_Coolest.Text = "最低色温度"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_Warmest.Text = "最高色温度"
            AppModel.ApplicationHost.Forms.MainForm.Rot_CheckBox_SyncDimSpeed.Text = "同期する"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_SyncFadetime.Text = "フェードタイム"
            AppModel.ApplicationHost.Forms.MainForm.Rot_CheckBox_SyncLevelTc.Text = "同期"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_SyncLevel.Text = "現在値"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_SyncTc.Text = "色温度"

            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Pir_General.Text = "一般機能"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Pir_Application.Text = "資料"
            AppModel.ApplicationHost.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            AppModel.ApplicationHost.Forms.MainForm.Pir_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Pir_App_DestAddress.Text = "ディスカション"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Pir_App_Motion.Text = "運動センサー"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_Fadetime.Text = "フェードタイム"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_RunOnTime.Text = "運転時間"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_DelayOffTime.Text = "遅延時間"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_PresenceLevel.Text = "存在レベル"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_AbsenceLevel.Text = "欠勤レベル"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_Sensitivity.Text = "感度"
            AppModel.ApplicationHost.Forms.MainForm.Pir_CheckBox_NeverOff.Text = "決して消さない"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Pir_App_Light.Text = "センサー機能"
            AppModel.ApplicationHost.Forms.MainForm.Pir_Button_RefreshLightLevel.Text = "Refresh"
            AppModel.ApplicationHost.Forms.MainForm.Pir_CheckBox_EnableSensor.Text = "有効にする"

            AppModel.ApplicationHost.Forms.MainForm.TabControlT103SwitchB_General.Text = "一般機能"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT103SwitchB_Application.Text = "資料"
            AppModel.ApplicationHost.Forms.MainForm.Switch_B_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            AppModel.ApplicationHost.Forms.MainForm.Switch_B_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_SwitchB_App_DestAddress.Text = "ディスカション"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_SwitchB_App_Command.Text = "コマンド"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_SwitchB_App_ShortPress.Text = "短押し離す"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_SwitchB_App_LongPress.Text = "長押し離す"

            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Switch_General.Text = "一般機能"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Switch_Application.Text = "資料"
            AppModel.ApplicationHost.Forms.MainForm.Switch_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            AppModel.ApplicationHost.Forms.MainForm.Switch_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Switch_App_DestAddress.Text = "ディスカション"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Switch_App_Command.Text = "コマンド"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Switch_App_ShortPress.Text = "短押し離す"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Switch_App_LongPress.Text = "長押し離す"

            AppModel.ApplicationHost.Forms.MainForm.Localize_Label_PhysicalSelectionList.Text = "物理選択リスト・リスト"
            AppModel.ApplicationHost.Forms.MainForm.Localize_Button_Clear.Text = "清掃"
            AppModel.ApplicationHost.Forms.MainForm.Localize_Button_Goto.Text = "実行する"

        Else

            ' Reached for "English" and for every stored value other than exactly "日本語", including
            ' an empty or unknown setting. These English captions are the fallback set.
            AppModel.ApplicationHost.Forms.MainForm.APP_Button_Language.Text = "English"
            AppModel.ApplicationHost.Forms.MainForm.App_CheckBox_TitleLocalize.Text = "Localize"
            AppModel.ApplicationHost.Forms.MainForm.App_Button_TitleScan.Text = "Scan"
            AppModel.ApplicationHost.Forms.MainForm.App_Button_TitleReset.Text = "Reset"
            AppModel.ApplicationHost.Forms.MainForm.App_Button_TitleRead.Text = "Read"
            AppModel.ApplicationHost.Forms.MainForm.App_Button_TitleSave.Text = "Save"
            AppModel.ApplicationHost.Forms.MainForm.ToolStripMenuItem_Collapse.Text = "Collapse All"
            AppModel.ApplicationHost.Forms.MainForm.ToolStripMenuItem_Expand.Text = "Expand All"
            AppModel.ApplicationHost.Forms.MainForm.ToolStripMenuItem_About.Text = "Version Info"
            AppModel.ApplicationHost.Forms.MainForm.WaitCircle_Button_Cancel.Text = "Cancel"

            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Info.Text = "Device Info"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_Product.Text = "Product:"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_FirmwareVersion.Text = "Version:"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_InternalPower.Text = "DaliPS State:"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_Manufacturer.Text = "Manufacturer:"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_ArticleNumber.Text = "ArtNum:"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Info_DaliBus.Text = "DALI-Index:"

            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Address.Text = "Address"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_RadioButton_AddressNew.Text = "New Device"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_RadioButton_AddressAll.Text = "All Devices"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_AddressT102.Text = "Gears"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_AddressT103.Text = "Device"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_Address.Text = "Scan"

            AppModel.ApplicationHost.Forms.MainForm.Ctrl_TabPage_Gear.Text = "Gears"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_TabPage_Device.Text = "Devices"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Gears_DestAddress.Text = "Dest Addr："
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Gears_FactorySetting.Text = "Factory Settings"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_ResetNvmT102.Text = "ResetNvm"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_DelectAddrT102.Text = "Delect ShortAddr"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102FactorySetting.Text = "Factory Setting"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Parameter.Text = "Parameter"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_MaxLevel.Text = "MaxLevel"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_MinLevel.Text = "MinLevel"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_PowerOnLevel.Text = "PowerOnLevel"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_SystemFailureLevel.Text = "SystemFailureLevel"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_FadeTime.Text = "FadeTime"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Parameter_FadeRate.Text = "FadeRate"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Save.Text = "Factory Setting"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Level.Text = "Level"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Up.Text = "Ue000001/60_Up"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Down.Text = "Ue000001/60_Down"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102StepUp.Text = "Ue000001/60_StepUp"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102StepDown.Text = "Ue000001/60_StepDown"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102OnAndStepUp.Text = "Ue000001/60_OnAndStepUp"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102StepDownAndOff.Text = "Ue000001/60_StepDownAndSwitchOff"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Max.Text = "Ue000001/60_Max"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Min.Text = "Ue000001/60_Min"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Off.Text = "Ue000001/60_Off"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Send.Text = "Send"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T102Recall.Text = "Ue000001/60_RecallMaxLevel"

            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Label_Devices_DestAddress.Text = "Dest Addr："
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_GroupBox_Devices_FactorySetting.Text = "Factory Settings"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_ResetNvmT103.Text = "ResetNvm"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_CheckBox_DelectAddrT103.Text = "Delect ShortAddr"
            AppModel.ApplicationHost.Forms.MainForm.Ctrl_Button_T103FactorySetting.Text = "Factory Setting"
            AppModel.ApplicationHost.Forms.MainForm.G102_GroupBox_Parameter.Text = "Parameter"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_MaxLevel.Text = "MaxLevel"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_MinLevel.Text = "MinLevel"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_PowerOnLevel.Text = "PowerOnLevel"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_SystemFailureLevel.Text = "SystemFailureLevel"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_FadeTime.Text = "FadeTime"
            AppModel.ApplicationHost.Forms.MainForm.G102_Label_Parameter_FadeRate.Text = "FadeRate"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Save.Text = "Factory Setting"
            AppModel.ApplicationHost.Forms.MainForm.G102_GroupBox_Level.Text = "Level"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Up.Text = "Ue000001/60_Up"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Down.Text = "Ue000001/60_Down"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102StepUp.Text = "Ue000001/60_StepUp"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102StepDown.Text = "Ue000001/60_StepDown"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102OnAndStepUp.Text = "Ue000001/60_OnAndStepUp"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102StepDownAndOff.Text = "Ue000001/60_StepDownAndSwitchOff"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Max.Text = "Ue000001/60_Max"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Min.Text = "Ue000001/60_Min"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Off.Text = "Ue000001/60_Off"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Send.Text = "Send"
            AppModel.ApplicationHost.Forms.MainForm.G102_Button_T102Recall.Text = "Ue000001/60_RecallMaxLevel"

            AppModel.ApplicationHost.Forms.MainForm.A102_GroupBox_Info.Text = "Device Info"
            AppModel.ApplicationHost.Forms.MainForm.A102_Label_Info_DaliVersion.Text = "DALI-Version:"
            AppModel.ApplicationHost.Forms.MainForm.A102_Label_Info_Gtin.Text = "GTIN:"
            AppModel.ApplicationHost.Forms.MainForm.A102_Label_Info_DeviceType.Text = "DaliDevType:"
            AppModel.ApplicationHost.Forms.MainForm.A102_Label_Info_ShortAddress.Text = "ShortAddress:"
            AppModel.ApplicationHost.Forms.MainForm.T102_Button_SetShortAddr.Text = "SetShortAddr"
            AppModel.ApplicationHost.Forms.MainForm.T102_Button_DelShortAddr.Text = "DelShortAddr"
            AppModel.ApplicationHost.Forms.MainForm.A102_GroupBox_Groups.Text = "Group"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_General.Text = "General"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_Status.Text = "Status"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_B250.Text = "DALI PS (B250)"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_B251.Text = "Lamp (B251)"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_B252.Text = "Lampumit (B252)"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_B253.Text = "Ctrl (B253)"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_EM.Text = "Emergency"

            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Parameter.Text = "Parameter"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_MaxLevel.Text = "MaxLevel"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_MinLevel.Text = "MinLevel"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_PowerOnLevel.Text = "PowerOnLevel"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_SystemFailureLevel.Text = "SystemFailureLevel"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_FadeTime.Text = "FadeTime"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Parameter_FadeRate.Text = "FadeRate"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Scenes.Text = "Scene"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Level.Text = "Level"
            AppModel.ApplicationHost.Forms.MainForm.T207_Button_Max.Text = "Ue000001/60_Max"
            AppModel.ApplicationHost.Forms.MainForm.T207_Button_Min.Text = "Ue000001/60_Min"
            AppModel.ApplicationHost.Forms.MainForm.T207_Button_Off.Text = "Ue000001/60_Off"
            AppModel.ApplicationHost.Forms.MainForm.T207_Button_Send.Text = "Send"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Level_Level.Text = "Actual Value"
            AppModel.ApplicationHost.Forms.MainForm.T207_RadioButton_Log.Text = "Circle"
            AppModel.ApplicationHost.Forms.MainForm.T207_RadioButton_Linear.Text = "Linear"

            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_GroupBox_Parameter.Text = "Parameter"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_MaxLevel.Text = "MaxLevel"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_MinLevel.Text = "MinLevel"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_PowerOnLevel.Text = "PowerOnLevel"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_SystemFailureLevel.Text = "SystemFailureLevel"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_FadeTime.Text = "FadeTime"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_FadeRate.Text = "FadeRate"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_Coolest.Text = "Coolest"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_Warmest.Text = "Warmest"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_CoolLED.Text = "CoolLED"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_warmLED.Text = "WarmLED"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_PowerOnTc.Text = "PowerOnTc"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_Label_Parameter_SystemFailureTc.Text = "SystemFailureTc"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_GroupBox_Scenes.Text = "Scene"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_GroupBox_Level.Text = "Level"
            AppModel.ApplicationHost.Forms.MainForm.T209_Button_Max.Text = "Ue000001/60_Max"
            AppModel.ApplicationHost.Forms.MainForm.T209_Button_Min.Text = "Ue000001/60_Min"
            AppModel.ApplicationHost.Forms.MainForm.T209_Button_Off.Text = "Ue000001/60_Off"
            AppModel.ApplicationHost.Forms.MainForm.T209_Button_Send.Text = "Send"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_GroupBox_Level_Level.Text = "Actual Value"
            AppModel.ApplicationHost.Forms.MainForm.A102A_T8_GroupBox_Level_Tc.Text = "Temperature"

            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_Status.Text = "Status"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_T1_OperationMode.Text = "Operation Mode"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_T1_EmLightStatus.Text = "Em.Light Status"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_T1_AdditionalInfo.Text = "Additional Info"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_ResetLampBurningHours.Text = "Reset"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_T1_Faults.Text = "Faults"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Status_T7_Relais.Text = "Relais"

            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_DaliPS_Info.Text = "Dali Power Supply"
            AppModel.ApplicationHost.Forms.MainForm.CheckBox_B250_EnablePS.Text = "Enable PowerSupply."
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_DaliPS_GuaranteedCurrent.Text = "Guaranteed Current:"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_DaliPS_MaxCurrent.Text = "Max Current:"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_DaliPS_Note.Text = "(None 0)"

            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Luminatire_Info.Text = "Luminatire Info"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Energy_Info.Text = "Energy Info"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_Driver.Text = "Driver"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_Lightsource.Text = "Lightsource"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_Luminaire.Text = "Luminaire"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_Identify.Text = "Identify"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_RetainedTime.Text = "Retained Time:"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_TestSettings.Text = "Test Settings"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_FunctionTest.Text = "Function Test"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Function_NextStartTime.Text = "Next Start Time:"
            ' The English captions carry a range with the unit (0-23h, 0-255d, 0-255w), while the
            ' Japanese captions for the same labels show the unit alone.
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Function_NextStartTimeHours.Text = "0-23h"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Function_IntervalTime.Text = "Interval Time:"
            ' TranslateText's Japanese table has this exact caption, "0-255d", as a key and maps
            ' it to "日". That is the caption the Japanese block gives this label. Changing the
            ' text here breaks that mapping unless the key is changed too.
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Function_IntervalTimeDays.Text = "0-255d"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_FunctionStart.Text = "Start"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_FunctionStop.Text = "Stop"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_DurationTest.Text = "Duration Test"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Duration_NextStartTime.Text = "Next Start Time:"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Duration_NextStartTimeHours.Text = "0-23h"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Duration_IntervalTime.Text = "Interval Time:"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Duration_IntervalTimeWeeks.Text = "0-255w"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_DurationStart.Text = "Start"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_DurationStop.Text = "Stop"
            AppModel.ApplicationHost.Forms.MainForm.A102A_Label_Em_Duration_MaxTestDelay.Text = "Delay:"

            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.Text = "Add-Operating"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_GotoInhibitMode.Text = "Inhibit"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_GotoRestMode.Text = "Rest"
            AppModel.ApplicationHost.Forms.MainForm.T202_Button_TerminateInhibitRestMode.Text = "Terminate"

            AppModel.ApplicationHost.Forms.MainForm.TabControlT102A_Relais.Text = "Relais"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Relais_BrightenSwitchOn.Text = "Brighten Switch On"
            AppModel.ApplicationHost.Forms.MainForm.T208_CheckBox_DimUpSwitchOn.Text = "Dim Up Switch On"
            AppModel.ApplicationHost.Forms.MainForm.T208_CheckBox_DimDownSwitchOff.Text = "Dim Down Switch Off"
            AppModel.ApplicationHost.Forms.MainForm.A102A_GroupBox_Relais_BrightenSwitchOff.Text = "Brighten Switch Off"
            AppModel.ApplicationHost.Forms.MainForm.T208_CheckBox_DimUpSwitchOff.Text = "Dim Up Switch Off"
            AppModel.ApplicationHost.Forms.MainForm.T208_CheckBox_DimDownSwitchOn.Text = "Dim Down Switch On"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT103T3x_General.Text = "General"
            AppModel.ApplicationHost.Forms.MainForm.T3x_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            AppModel.ApplicationHost.Forms.MainForm.T3x_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"

            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Info.Text = "Device Info"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_Product.Text = "Product:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_Gtin.Text = "GTIN:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_DaliVersion.Text = "DALI-Version:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_ArticleNumber.Text = "ArtNum:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_Manufacturer.Text = "Manufacturer:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_DeviceType.Text = "DaliDevType:"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Info_ShortAddress.Text = "ShortAddress:"
            AppModel.ApplicationHost.Forms.MainForm.T103_Button_SetShortAddr.Text = "SetShortAddr"
            AppModel.ApplicationHost.Forms.MainForm.T103_Button_DelShortAddr.Text = "DelShortAddr"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Groups.Text = "Group"

            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Rot_Genenal.Text = "General"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Rot_Application.Text = "Application"
            AppModel.ApplicationHost.Forms.MainForm.Rot_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            AppModel.ApplicationHost.Forms.MainForm.Rot_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Rot_App_DestAddress.Text = "DestAddress"
            AppModel.ApplicationHost.Forms.MainForm.Rot_TabPage_Press.Text = "OnOff/On-Press"
            AppModel.ApplicationHost.Forms.MainForm.Rot_TabPage_Rotate.Text = "Dim"
            AppModel.ApplicationHost.Forms.MainForm.Rot_TabPage_PowerON.Text = "PowerOn"
            AppModel.ApplicationHost.Forms.MainForm.Rot_Radio_PressOnOff.Text = "On/Off"
            AppModel.ApplicationHost.Forms.MainForm.Rot_Radio_PressLuxTc.Text = "Lux/Tc"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_LevelStep.Text = "LevelStep"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_MinLevel.Text = "MinLevel"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_TcStep.Text = "TcStep"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_Coolest.Text = "Coolest"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_Warmest.Text = "Warmest"
            AppModel.ApplicationHost.Forms.MainForm.Rot_CheckBox_SyncDimSpeed.Text = "SyncDimSpeed"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_SyncFadetime.Text = "Fadetime"
            AppModel.ApplicationHost.Forms.MainForm.Rot_CheckBox_SyncLevelTc.Text = "SyncLevelTc"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_SyncLevel.Text = "Actual Value"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Rot_App_SyncTc.Text = "Tc"

            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Pir_General.Text = "General"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Pir_Application.Text = "Application"
            AppModel.ApplicationHost.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            AppModel.ApplicationHost.Forms.MainForm.Pir_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Pir_App_DestAddress.Text = "DestAddress"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Pir_App_Motion.Text = "PIR"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_Fadetime.Text = "Fadetime"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_RunOnTime.Text = "RunOnTime"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_DelayOffTime.Text = "DelayOffTime"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_PresenceLevel.Text = "PresenceLevel"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_AbsenceLevel.Text = "AbsenceLevel"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Pir_App_Sensitivity.Text = "Sensitivity"
            AppModel.ApplicationHost.Forms.MainForm.Pir_CheckBox_NeverOff.Text = "NeverOff"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Pir_App_Light.Text = "Sensor"
            AppModel.ApplicationHost.Forms.MainForm.Pir_Button_RefreshLightLevel.Text = "Refresh"
            AppModel.ApplicationHost.Forms.MainForm.Pir_CheckBox_EnableSensor.Text = "EnableSensor"

            AppModel.ApplicationHost.Forms.MainForm.TabControlT103SwitchB_General.Text = "General"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT103SwitchB_Application.Text = "Application"
            AppModel.ApplicationHost.Forms.MainForm.Switch_B_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            AppModel.ApplicationHost.Forms.MainForm.Switch_B_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_SwitchB_App_DestAddress.Text = "DestAddress"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_SwitchB_App_Command.Text = "Commands"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_SwitchB_App_ShortPress.Text = "ShortPressRelease"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_SwitchB_App_LongPress.Text = "LongPressRelease"

            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Switch_General.Text = "General"
            AppModel.ApplicationHost.Forms.MainForm.TabControlT103Switch_Application.Text = "Application"
            AppModel.ApplicationHost.Forms.MainForm.Switch_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            AppModel.ApplicationHost.Forms.MainForm.Switch_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Switch_App_DestAddress.Text = "DestAddress"
            AppModel.ApplicationHost.Forms.MainForm.A103_GroupBox_Switch_App_Command.Text = "Commands"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Switch_App_ShortPress.Text = "ShortPressRelease"
            AppModel.ApplicationHost.Forms.MainForm.A103_Label_Switch_App_LongPress.Text = "LongPressRelease"

            ' Only the English block assigns Button1, so after a switch to Japanese this button
            ' keeps whatever caption it last had.
            AppModel.ApplicationHost.Forms.MainForm.Button1.Text = "Northwind Controls"
            AppModel.ApplicationHost.Forms.MainForm.Button1.Text = "Northwind Controls"
            AppModel.ApplicationHost.Forms.MainForm.Button1.Text = "Northwind Controls"
            AppModel.ApplicationHost.Forms.MainForm.Button1.Text = "Northwind Controls"
            AppModel.ApplicationHost.Forms.MainForm.Button1.Text = "Northwind Controls"
            AppModel.ApplicationHost.Forms.MainForm.Button1.Text = "Northwind Controls"
            AppModel.ApplicationHost.Forms.MainForm.Button1.Text = "Northwind Controls"
            AppModel.ApplicationHost.Forms.MainForm.Button1.Text = "Northwind Controls"
            AppModel.ApplicationHost.Forms.MainForm.Button1.Text = "Northwind Controls"

            AppModel.ApplicationHost.Forms.MainForm.Localize_Label_PhysicalSelectionList.Text = "Physical Selection List"
            AppModel.ApplicationHost.Forms.MainForm.Localize_Button_Clear.Text = "Clear"
            AppModel.ApplicationHost.Forms.MainForm.Localize_Button_Goto.Text = "Goto"

        End If
        boldUnicodeFont.Dispose()
        regularUnicodeFont.Dispose()
        boldSansFont.Dispose()
        regularSansFont.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the current language's form of one of a fixed set of terms, or the text itself when
    ''' no entry exists. The language is read on every call, but text translated earlier is not
    ''' refreshed when the language changes later. With "日本語" stored, a text of Nothing reaches
    ''' Dictionary.ContainsKey and throws ArgumentNullException. With any other language, Nothing is
    ''' returned as it is.
    ''' </summary>
    Public Function TranslateText(ByVal text As String) As String
        ' Current language, defaulting to English, uppercased
        Dim currentLanguage As String = Configuration.ConfigStore.GetPrimaryValue("language")
        ' A missing or empty setting counts as English. This agrees with ApplyLanguageToUi, which
        ' also shows English captions in that case.
        If String.IsNullOrEmpty(currentLanguage) Then
            currentLanguage = "English"
        End If
        ' Uppercasing changes only letters that have case. "English" becomes "ENGLISH", while
        ' "日本語" stays as it is.
        currentLanguage = currentLanguage.ToUpper()

        ' Static keeps the tables across calls, so they are built on the first call and reused
        ' afterwards. Only the language is looked up again each time, so switching it through
        ' ApplyLanguageToUi needs no rebuild.
        Static translations As Dictionary(Of String, Dictionary(Of String, String)) = Nothing

        ' Both inner tables use OrdinalIgnoreCase, so two keys that differ only in case count as
        ' duplicates. Adding such a pair makes the collection initializer throw ArgumentException
        ' on the first call, and no translation is available.
        If translations Is Nothing Then
            ' Build the language datasets; two languages are supported
            Dim languageSets As New Dictionary(Of String, Dictionary(Of String, String))

            ' Japanese
            languageSets.Add(
                    "日本語",
                    New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From
                        {
                            {"BLOCK", "BLOCK"},
                            {"SET", "SET"},
                            {"SWITCH ON", "BLINK"},
                            {"Baud Rate", "Baud Rate"},
                            {"Timeout | ms", "Timeout | ms"},
                            {"Data Bits", "Data Bits"},
                            {"Stop Bits", "Stop Bits"},
                            {"Flow Control", "Flow Control"},
                            {"None", "None"},
                            {"Hardware", "Hardware"},
                            {"Software", "Software"},
                            {"Device", "Device"},
                            {"Manual", "Manual"},
                            {"Auto Discovery", "Auto Discovery"},
                            {"Address Range", "Address Range"},
                            {"Firmware", "短押し/長押し"},
                            {"MODBUS", "MODBUS"},
                            {"0-255d", "日"}
                        })

            ' English
            languageSets.Add(
                    "English",
                    New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From
                        {
                            {"BLOCK", "BLOCK"},
                            {"SET", "SET"},
                            {"SWITCH ON", "BLINK"}
                        })

            ' Install dataset
            translations = languageSets
        End If

        ' Perform translation
        If currentLanguage <> "English" AndAlso translations.ContainsKey(currentLanguage) AndAlso translations(currentLanguage).ContainsKey(text) Then
            ' Reached only when the stored language, after ToUpper, is a key of the outer table
            ' and the text is a key of that language's table. The outer table compares keys
            ' exactly. ToUpper leaves "日本語" unchanged, so it still matches its key. "English"
            ' becomes "ENGLISH" and matches no key. In that case, and for any other language, the
            ' text comes back unchanged. The inner tables ignore case, so "switch on" finds the
            ' "SWITCH ON" entry.
            Return translations(currentLanguage)(text)
        End If

        ' Translation not found, return original string.
        Return text
    End Function
End Module
End Namespace
