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
        ' The four fonts exist only for the duration of this call, and the Dispose calls after the
        ' caption blocks release them. If a named family is not installed, the Font constructor
        ' substitutes a default family rather than throwing. Lacking either face on a machine
        ' therefore does not stop the captions from being set.
        Dim boldUnicodeFont As System.Drawing.Font = New System.Drawing.Font("Arial Unicode MS", 9, System.Drawing.FontStyle.Bold)
        Dim regularUnicodeFont As System.Drawing.Font = New System.Drawing.Font("Arial Unicode MS", 9, System.Drawing.FontStyle.Regular)
        ' Size 9 is measured in points, the default unit of this Font constructor, so the pixel
        ' height depends on the DPI of the device that draws it rather than being fixed.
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
                ' The caption choice below reads the setting back through GetPrimaryValue instead
                ' of using languageName. The displayed language therefore follows this write only
                ' when the store returns the value just written. Trace: with "English" stored and
                ' "日本語" passed, this line writes "日本語", the check below reads "日本語", and the
                ' Japanese block runs.
                Configuration.ConfigStore.UpdatePrimaryValue("language", languageName)
            End If
        ElseIf languageName = "English" Then
            ' This mirrors the Japanese branch. With "English" already stored,
            ' ApplyLanguageToUi("English") writes nothing and only reapplies the English captions.
            ' With "日本語" stored, the same call writes "English", so the check below fails and the
            ' Else block runs.
            If Configuration.ConfigStore.GetPrimaryValue("language") <> languageName Then
                ' This write happens before any caption is touched. If the store throws here, no
                ' control has changed yet, so the window keeps showing one consistent language.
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
            My.Forms.MainForm.APP_Button_Language.Text = "日本語"
            ' Every assignment goes through My.Forms.MainForm, the Visual Basic default instance.
            ' A MainForm created separately with New does not receive these captions. Reading the
            ' default instance when none exists creates one, so calling this method before the
            ' form is shown can construct it as a side effect.
            My.Forms.MainForm.App_CheckBox_TitleLocalize.Text = "自動現地化"
            ' Some captions are identical in both blocks: "Scan", "Version Info", the Ue000001/60_
            ' captions, ApplicationContollerEnable and PowerCyclingNotification. Changing one of
            ' them means changing it in both blocks.
            My.Forms.MainForm.App_Button_TitleScan.Text = "Scan"
            ' The TitleReset, TitleRead and TitleSave buttons get Japanese words here and plain
            ' English words in the other block. T202_Button_ResetLampBurningHours further down
            ' reuses the same Reset pair (リセット / Reset).
            My.Forms.MainForm.App_Button_TitleReset.Text = "リセット"
            My.Forms.MainForm.App_Button_TitleRead.Text = "読み取り"
            My.Forms.MainForm.App_Button_TitleSave.Text = "保存"
            My.Forms.MainForm.ToolStripMenuItem_Collapse.Text = "すべて折り畳む"
            My.Forms.MainForm.ToolStripMenuItem_Expand.Text = "すべて開く"
            My.Forms.MainForm.ToolStripMenuItem_About.Text = "Version Info"
            ' A Text change on a control that is currently hidden is kept and appears when the
            ' control is next shown. The cancel button therefore needs no separate update when it
            ' becomes visible later.
            My.Forms.MainForm.WaitCircle_Button_Cancel.Text = "中止"

            ' Only the Text of the named caption controls is written. Any other content of the
            ' window is left as it is by a language switch.
            My.Forms.MainForm.Ctrl_GroupBox_Info.Text = "デバイス情報"
            My.Forms.MainForm.Ctrl_Label_Info_Product.Text = "製品名:"
            My.Forms.MainForm.Ctrl_Label_Info_FirmwareVersion.Text = "ファームウェアバージョン:"
            My.Forms.MainForm.Ctrl_Label_Info_InternalPower.Text = "DALI電源状態:"
            My.Forms.MainForm.Ctrl_Label_Info_Manufacturer.Text = "メーカー:"
            My.Forms.MainForm.Ctrl_Label_Info_ArticleNumber.Text = "製品番号:"
            My.Forms.MainForm.Ctrl_Label_Info_DaliBus.Text = "DALI物理アドレス:"

            ' The radio buttons and check boxes of the address group receive new Text only. Their
            ' Checked state is neither read nor written, so a user's current selection survives a
            ' switch of language.
            My.Forms.MainForm.Ctrl_GroupBox_Address.Text = "アドレス設定"
            My.Forms.MainForm.Ctrl_RadioButton_AddressNew.Text = "新しいデバイス"
            My.Forms.MainForm.Ctrl_RadioButton_AddressAll.Text = "すべてのデバイス"
            My.Forms.MainForm.Ctrl_CheckBox_AddressT102.Text = "ゲート"
            My.Forms.MainForm.Ctrl_CheckBox_AddressT103.Text = "アプリ"
            My.Forms.MainForm.Ctrl_Button_Address.Text = "Scan"

            ' Setting a TabPage's Text changes only the label on its tab header. The selected tab
            ' and the controls on each page stay as they are.
            My.Forms.MainForm.Ctrl_TabPage_Gear.Text = "ゲート"
            My.Forms.MainForm.Ctrl_TabPage_Device.Text = "アプリ"
            ' Both language versions of this label end in a full-width colon, unlike the ASCII
            ' colon of the info labels above. Ctrl_Label_Devices_DestAddress below does the same
            ' in both blocks.
            My.Forms.MainForm.Ctrl_Label_Gears_DestAddress.Text = "デスティネーションアドレス："
            My.Forms.MainForm.Ctrl_GroupBox_Gears_FactorySetting.Text = "工場出荷設定"
            ' In Japanese, the ResetNvm check boxes carry an extra note in full-width parentheses,
            ' while the English caption is just "ResetNvm". This caption is noticeably longer in
            ' Japanese. Ctrl_CheckBox_ResetNvmT103 below gets the same pair.
            My.Forms.MainForm.Ctrl_CheckBox_ResetNvmT102.Text = "リセットNvm（パラメータもリセット）"
            My.Forms.MainForm.Ctrl_CheckBox_DelectAddrT102.Text = "短アドレスの削除"
            My.Forms.MainForm.Ctrl_Button_T102FactorySetting.Text = "工場出荷設定"
            My.Forms.MainForm.Ctrl_GroupBox_Parameter.Text = "パラメータ"
            My.Forms.MainForm.Ctrl_Label_Parameter_MaxLevel.Text = "最大レベル"
            My.Forms.MainForm.Ctrl_Label_Parameter_MinLevel.Text = "最小レベル"
            My.Forms.MainForm.Ctrl_Label_Parameter_PowerOnLevel.Text = "パワーオンレベル"
            My.Forms.MainForm.Ctrl_Label_Parameter_SystemFailureLevel.Text = "システムエラーレベル"
            My.Forms.MainForm.Ctrl_Label_Parameter_FadeTime.Text = "フェードタイム"
            My.Forms.MainForm.Ctrl_Label_Parameter_FadeRate.Text = "フェードレート"
            My.Forms.MainForm.Ctrl_Button_T102Save.Text = "工場出荷設定"
            My.Forms.MainForm.Ctrl_GroupBox_Level.Text = "照度"
            My.Forms.MainForm.Ctrl_Button_T102Up.Text = "Ue000001/60_Up"
            My.Forms.MainForm.Ctrl_Button_T102Down.Text = "Ue000001/60_Down"
            My.Forms.MainForm.Ctrl_Button_T102StepUp.Text = "Ue000001/60_StepUp"
            My.Forms.MainForm.Ctrl_Button_T102StepDown.Text = "Ue000001/60_StepDown"
            My.Forms.MainForm.Ctrl_Button_T102OnAndStepUp.Text = "Ue000001/60_OnAndStepUp"
            My.Forms.MainForm.Ctrl_Button_T102StepDownAndOff.Text = "Ue000001/60_StepDownAndSwitchOff"
            My.Forms.MainForm.Ctrl_Button_T102Max.Text = "Ue000001/60_Max"
            My.Forms.MainForm.Ctrl_Button_T102Min.Text = "Ue000001/60_Min"
            My.Forms.MainForm.Ctrl_Button_T102Off.Text = "Ue000001/60_Off"
            ' The Send caption pair (送信 / Send) recurs for the Ctrl_, G102_, T207_ and T209_ Send
            ' buttons. A wording change has to be made at eight assignments, four in each block.
            My.Forms.MainForm.Ctrl_Button_T102Send.Text = "送信"
            My.Forms.MainForm.Ctrl_Button_T102Recall.Text = "Ue000001/60_RecallMaxLevel"

            ' The Devices factory-setting controls repeat the Gears group above, with T103
            ' controls in place of T102 ones. Each counterpart gets the same caption in both
            ' languages.
            My.Forms.MainForm.Ctrl_Label_Devices_DestAddress.Text = "デスティネーションアドレス："
            My.Forms.MainForm.Ctrl_GroupBox_Devices_FactorySetting.Text = "工場出荷設定"
            My.Forms.MainForm.Ctrl_CheckBox_ResetNvmT103.Text = "リセットNvm（パラメータもリセット）"
            My.Forms.MainForm.Ctrl_CheckBox_DelectAddrT103.Text = "短アドレスの削除"
            My.Forms.MainForm.Ctrl_Button_T103FactorySetting.Text = "工場出荷設定"
            ' The G102_ parameter and level controls receive the same captions as the Ctrl_ group
            ' above, line for line, in both blocks. A wording change in one group has to be copied
            ' to the other to keep them alike.
            My.Forms.MainForm.G102_GroupBox_Parameter.Text = "パラメータ"
            My.Forms.MainForm.G102_Label_Parameter_MaxLevel.Text = "最大レベル"
            My.Forms.MainForm.G102_Label_Parameter_MinLevel.Text = "最小レベル"
            My.Forms.MainForm.G102_Label_Parameter_PowerOnLevel.Text = "パワーオンレベル"
            My.Forms.MainForm.G102_Label_Parameter_SystemFailureLevel.Text = "システムエラーレベル"
            My.Forms.MainForm.G102_Label_Parameter_FadeTime.Text = "フェードタイム"
            My.Forms.MainForm.G102_Label_Parameter_FadeRate.Text = "フェードレート"
            My.Forms.MainForm.G102_Button_T102Save.Text = "工場出荷設定"
            My.Forms.MainForm.G102_GroupBox_Level.Text = "照度"
            My.Forms.MainForm.G102_Button_T102Up.Text = "Ue000001/60_Up"
            My.Forms.MainForm.G102_Button_T102Down.Text = "Ue000001/60_Down"
            My.Forms.MainForm.G102_Button_T102StepUp.Text = "Ue000001/60_StepUp"
            My.Forms.MainForm.G102_Button_T102StepDown.Text = "Ue000001/60_StepDown"
            My.Forms.MainForm.G102_Button_T102OnAndStepUp.Text = "Ue000001/60_OnAndStepUp"
            My.Forms.MainForm.G102_Button_T102StepDownAndOff.Text = "Ue000001/60_StepDownAndSwitchOff"
            My.Forms.MainForm.G102_Button_T102Max.Text = "Ue000001/60_Max"
            My.Forms.MainForm.G102_Button_T102Min.Text = "Ue000001/60_Min"
            My.Forms.MainForm.G102_Button_T102Off.Text = "Ue000001/60_Off"
            My.Forms.MainForm.G102_Button_T102Send.Text = "送信"
            My.Forms.MainForm.G102_Button_T102Recall.Text = "Ue000001/60_RecallMaxLevel"

            ' The A102_ info labels share their texts with the matching A103_ labels further down
            ' (DaliVersion, Gtin, DeviceType, ShortAddress) in both languages. The T102_ and T103_
            ' short-address buttons and the two Groups boxes share theirs too.
            My.Forms.MainForm.A102_GroupBox_Info.Text = "デバイス情報"
            My.Forms.MainForm.A102_Label_Info_DaliVersion.Text = "DALIバージョン:"
            My.Forms.MainForm.A102_Label_Info_Gtin.Text = "GTIN:"
            My.Forms.MainForm.A102_Label_Info_DeviceType.Text = "デバイスタイプ:"
            My.Forms.MainForm.A102_Label_Info_ShortAddress.Text = "短アドレス:"
            My.Forms.MainForm.T102_Button_SetShortAddr.Text = "短アドレス設定"
            My.Forms.MainForm.T102_Button_DelShortAddr.Text = "短アドレス削除"
            My.Forms.MainForm.A102_GroupBox_Groups.Text = "所属先グループ"
            ' Among these tab captions, the English ones for B250 to B253 carry the code in
            ' parentheses, for example "DALI PS (B250)". The Japanese ones give a name only.
            My.Forms.MainForm.TabControlT102A_General.Text = "一般機能"
            My.Forms.MainForm.TabControlT102A_Status.Text = "状態"
            My.Forms.MainForm.TabControlT102A_B250.Text = "DALI電源"
            My.Forms.MainForm.TabControlT102A_B251.Text = "ランプ"
            My.Forms.MainForm.TabControlT102A_B252.Text = "ランプユニット"
            My.Forms.MainForm.TabControlT102A_B253.Text = "コントロールユニット"
            ' TabControlT102A_Relais, named like these tabs, is set further down next to the relay
            ' controls rather than here. It is still assigned in both blocks.
            My.Forms.MainForm.TabControlT102A_EM.Text = "緊急機能"

            ' The A102A_ parameter labels reuse the Ctrl_ parameter captions. The T8 group below
            ' repeats the same six labels and adds colour-temperature and LED labels of its own.
            My.Forms.MainForm.A102A_GroupBox_Parameter.Text = "パラメータ"
            My.Forms.MainForm.A102A_Label_Parameter_MaxLevel.Text = "最大レベル"
            My.Forms.MainForm.A102A_Label_Parameter_MinLevel.Text = "最小レベル"
            My.Forms.MainForm.A102A_Label_Parameter_PowerOnLevel.Text = "パワーオンレベル"
            My.Forms.MainForm.A102A_Label_Parameter_SystemFailureLevel.Text = "システムエラーレベル"
            My.Forms.MainForm.A102A_Label_Parameter_FadeTime.Text = "フェードタイム"
            My.Forms.MainForm.A102A_Label_Parameter_FadeRate.Text = "フェードレート"
            ' "Scene" is the same in both blocks for A102A_GroupBox_Scenes and
            ' A102A_T8_GroupBox_Scenes. These two group captions stay in English whatever language
            ' is stored.
            My.Forms.MainForm.A102A_GroupBox_Scenes.Text = "Scene"
            My.Forms.MainForm.A102A_GroupBox_Level.Text = "照度"
            My.Forms.MainForm.T207_Button_Max.Text = "Ue000001/60_Max"
            My.Forms.MainForm.T207_Button_Min.Text = "Ue000001/60_Min"
            My.Forms.MainForm.T207_Button_Off.Text = "Ue000001/60_Off"
            My.Forms.MainForm.T207_Button_Send.Text = "送信"
            My.Forms.MainForm.A102A_GroupBox_Level_Level.Text = "現在値"
            ' Only the captions of these two radio buttons change. Which one is checked is left
            ' alone, so a language switch does not alter that choice or raise CheckedChanged.
            My.Forms.MainForm.T207_RadioButton_Log.Text = "円グラフ"
            My.Forms.MainForm.T207_RadioButton_Linear.Text = "リニア"

            My.Forms.MainForm.A102A_T8_GroupBox_Parameter.Text = "パラメータ"
            My.Forms.MainForm.A102A_T8_Label_Parameter_MaxLevel.Text = "最大レベル"
            My.Forms.MainForm.A102A_T8_Label_Parameter_MinLevel.Text = "最小レベル"
            My.Forms.MainForm.A102A_T8_Label_Parameter_PowerOnLevel.Text = "パワーオンレベル"
            My.Forms.MainForm.A102A_T8_Label_Parameter_SystemFailureLevel.Text = "システムエラーレベル"
            My.Forms.MainForm.A102A_T8_Label_Parameter_FadeTime.Text = "フェードタイム"
            My.Forms.MainForm.A102A_T8_Label_Parameter_FadeRate.Text = "フェードレート"
            ' The colour-temperature and LED labels appear only in the T8 group. The Rot_ group
            ' below reuses the Coolest and Warmest texts with the same Japanese words.
            My.Forms.MainForm.A102A_T8_Label_Parameter_Coolest.Text = "最低色温度"
            My.Forms.MainForm.A102A_T8_Label_Parameter_Warmest.Text = "最高色温度"
            My.Forms.MainForm.A102A_T8_Label_Parameter_CoolLED.Text = "冷白色LED"
            My.Forms.MainForm.A102A_T8_Label_Parameter_warmLED.Text = "暖白色LED"
            My.Forms.MainForm.A102A_T8_Label_Parameter_PowerOnTc.Text = "PowerOn色温度"
            My.Forms.MainForm.A102A_T8_Label_Parameter_SystemFailureTc.Text = "SF色温度"
            My.Forms.MainForm.A102A_T8_GroupBox_Scenes.Text = "Scene"
            My.Forms.MainForm.A102A_T8_GroupBox_Level.Text = "照度"
            My.Forms.MainForm.T209_Button_Max.Text = "Ue000001/60_Max"
            My.Forms.MainForm.T209_Button_Min.Text = "Ue000001/60_Min"
            My.Forms.MainForm.T209_Button_Off.Text = "Ue000001/60_Off"
            My.Forms.MainForm.T209_Button_Send.Text = "送信"
            My.Forms.MainForm.A102A_T8_GroupBox_Level_Level.Text = "現在値"
            ' The Japanese 色温度 also labels A103_Label_Rot_App_SyncTc, but the English counterparts
            ' differ: "Temperature" here and "Tc" there. Making the two labels match in English
            ' means editing one of them.
            My.Forms.MainForm.A102A_T8_GroupBox_Level_Tc.Text = "色温度"

            ' The status group caption and the TabControlT102A_Status tab share the pair 状態 /
            ' Status. The relay group at the end of this section shares リレー / Relais with
            ' TabControlT102A_Relais.
            My.Forms.MainForm.A102A_GroupBox_Status_Status.Text = "状態"
            My.Forms.MainForm.A102A_GroupBox_Status_T1_OperationMode.Text = "動作モード"
            My.Forms.MainForm.A102A_GroupBox_Status_T1_EmLightStatus.Text = "非常灯点灯モード"
            My.Forms.MainForm.A102A_GroupBox_Status_T1_AdditionalInfo.Text = "ランプ点灯時間"
            My.Forms.MainForm.T202_Button_ResetLampBurningHours.Text = "リセット"
            My.Forms.MainForm.A102A_GroupBox_Status_T1_Faults.Text = "エラー表示"
            My.Forms.MainForm.A102A_GroupBox_Status_T7_Relais.Text = "リレー"

            My.Forms.MainForm.A102A_GroupBox_DaliPS_Info.Text = "DALI電源制御"
            ' Only Text changes on CheckBox_B250_EnablePS. Checked is untouched and assigning Text
            ' raises no CheckedChanged, so handlers tied to that event do not run during a
            ' language switch.
            My.Forms.MainForm.CheckBox_B250_EnablePS.Text = "DALI電源制御を許可する"
            My.Forms.MainForm.A102A_Label_DaliPS_GuaranteedCurrent.Text = "保証使用電流"
            My.Forms.MainForm.A102A_Label_DaliPS_MaxCurrent.Text = "最大電流"
            My.Forms.MainForm.A102A_Label_DaliPS_Note.Text = "（0は未対応）"

            My.Forms.MainForm.A102A_GroupBox_Luminatire_Info.Text = "器具情報"
            My.Forms.MainForm.A102A_GroupBox_Energy_Info.Text = "省エネ情報"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_Driver.Text = "回路エラー"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_Lightsource.Text = "光源エラー"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_Luminaire.Text = "器具エラー"
            My.Forms.MainForm.T202_Button_Identify.Text = "識別"
            My.Forms.MainForm.A102A_Label_Em_RetainedTime.Text = "保持期間"
            ' The emergency-test captions come in two parallel sets, function test and duration
            ' test. Their start-time, interval and Start/Stop captions match pair for pair. Apart
            ' from the group captions, only the interval unit label (日 / 週) and the extra
            ' MaxTestDelay label tell them apart.
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_TestSettings.Text = "非常灯テスト設定"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_FunctionTest.Text = "機能テスト"
            My.Forms.MainForm.A102A_Label_Em_Function_NextStartTime.Text = "開始時間"
            My.Forms.MainForm.A102A_Label_Em_Function_NextStartTimeHours.Text = "時間"
            My.Forms.MainForm.A102A_Label_Em_Function_IntervalTime.Text = "テスト間隔"
            My.Forms.MainForm.A102A_Label_Em_Function_IntervalTimeDays.Text = "日"
            My.Forms.MainForm.T202_Button_FunctionStart.Text = "開始"
            My.Forms.MainForm.T202_Button_FunctionStop.Text = "停止"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_DurationTest.Text = "動作継続テスト"
            My.Forms.MainForm.A102A_Label_Em_Duration_NextStartTime.Text = "開始時間"
            My.Forms.MainForm.A102A_Label_Em_Duration_NextStartTimeHours.Text = "時間"
            My.Forms.MainForm.A102A_Label_Em_Duration_IntervalTime.Text = "テスト間隔"
            My.Forms.MainForm.A102A_Label_Em_Duration_IntervalTimeWeeks.Text = "週"
            My.Forms.MainForm.T202_Button_DurationStart.Text = "開始"
            My.Forms.MainForm.T202_Button_DurationStop.Text = "停止"
            My.Forms.MainForm.A102A_Label_Em_Duration_MaxTestDelay.Text = "持続時間"

            ' The three mode buttons below get single-word captions in both languages. Their
            ' Japanese and English forms are not shared with any other control, so each edit here
            ' stays local to this group.
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.Text = "非常灯モード"
            My.Forms.MainForm.T202_Button_GotoInhibitMode.Text = "抑制"
            My.Forms.MainForm.T202_Button_GotoRestMode.Text = "休憩"
            My.Forms.MainForm.T202_Button_TerminateInhibitRestMode.Text = "終了"

            My.Forms.MainForm.TabControlT102A_Relais.Text = "リレー"
            My.Forms.MainForm.A102A_GroupBox_Relais_BrightenSwitchOn.Text = "ドアスイッチ - On"
            My.Forms.MainForm.T208_CheckBox_DimUpSwitchOn.Text = "輝度帰還"
            My.Forms.MainForm.T208_CheckBox_DimDownSwitchOff.Text = "消灯の場合にDimDownしない"
            My.Forms.MainForm.A102A_GroupBox_Relais_BrightenSwitchOff.Text = "ドアスイッチ - Off"
            My.Forms.MainForm.T208_CheckBox_DimUpSwitchOff.Text = "消灯の場合にのみDimUp"
            My.Forms.MainForm.T208_CheckBox_DimDownSwitchOn.Text = "点灯状態でのみDimDown"


            ' The T3x, Rot, Pir, SwitchB and Switch sections each start with a General tab (一般機能 /
            ' General), as TabControlT102A_General does. Each one except T3x adds an Application
            ' tab (資料 / Application), and each sets its own AppCtrlEnable and PowerCycEnable check
            ' boxes.
            My.Forms.MainForm.TabControlT103T3x_General.Text = "一般機能"
            My.Forms.MainForm.T3x_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            My.Forms.MainForm.T3x_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"

            ' The A103 info group has three labels that A102 lacks: Product, ArticleNumber and
            ' Manufacturer. Their texts match the Ctrl_ info labels near the top in both
            ' languages.
            My.Forms.MainForm.A103_GroupBox_Info.Text = "デバイス情報"
            My.Forms.MainForm.A103_Label_Info_Product.Text = "製品名:"
            My.Forms.MainForm.A103_Label_Info_Gtin.Text = "GTIN:"
            My.Forms.MainForm.A103_Label_Info_DaliVersion.Text = "DALIバージョン:"
            My.Forms.MainForm.A103_Label_Info_ArticleNumber.Text = "製品番号:"
            My.Forms.MainForm.A103_Label_Info_Manufacturer.Text = "メーカー:"
            My.Forms.MainForm.A103_Label_Info_DeviceType.Text = "デバイスタイプ:"
            My.Forms.MainForm.A103_Label_Info_ShortAddress.Text = "短アドレス:"
            My.Forms.MainForm.T103_Button_SetShortAddr.Text = "短アドレス設定"
            My.Forms.MainForm.T103_Button_DelShortAddr.Text = "短アドレス削除"
            My.Forms.MainForm.A103_GroupBox_Groups.Text = "所属先グループ"

            My.Forms.MainForm.TabControlT103Rot_Genenal.Text = "一般機能"
            My.Forms.MainForm.TabControlT103Rot_Application.Text = "資料"
            My.Forms.MainForm.Rot_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            My.Forms.MainForm.Rot_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            ' The DestAddress groups of the Rot, Pir, SwitchB and Switch sections all receive
            ' ディスカション in Japanese and "DestAddress" in English. A wording change touches eight
            ' assignments.
            My.Forms.MainForm.A103_GroupBox_Rot_App_DestAddress.Text = "ディスカション"
            My.Forms.MainForm.Rot_TabPage_Press.Text = "短押し/長押し"
            My.Forms.MainForm.Rot_TabPage_Rotate.Text = "回転"
            My.Forms.MainForm.Rot_TabPage_PowerON.Text = "電源オン"
            My.Forms.MainForm.Rot_Radio_PressOnOff.Text = "オンオフト"
            My.Forms.MainForm.Rot_Radio_PressLuxTc.Text = "照度/音域"
            My.Forms.MainForm.A103_Label_Rot_App_LevelStep.Text = "レベルステップ"
            My.Forms.MainForm.A103_Label_Rot_App_MinLevel.Text = "最小レベル"
            My.Forms.MainForm.A103_Label_Rot_App_TcStep.Text = "温度ステップ"
            My.Forms.MainForm.A103_Label_Rot_App_Coolest.Text = "最低色温度"
            My.Forms.MainForm.A103_Label_Rot_App_Warmest.Text = "最高色温度"
            My.Forms.MainForm.Rot_CheckBox_SyncDimSpeed.Text = "同期する"
            ' This label and A103_Label_Pir_App_Fadetime get "Fadetime" in English with a
            ' lower-case t. The parameter labels use "FadeTime" instead, so the two spellings
            ' appear side by side in the English window.
            My.Forms.MainForm.A103_Label_Rot_App_SyncFadetime.Text = "フェードタイム"
            My.Forms.MainForm.Rot_CheckBox_SyncLevelTc.Text = "同期"
            My.Forms.MainForm.A103_Label_Rot_App_SyncLevel.Text = "現在値"
            My.Forms.MainForm.A103_Label_Rot_App_SyncTc.Text = "色温度"

            My.Forms.MainForm.TabControlT103Pir_General.Text = "一般機能"
            My.Forms.MainForm.TabControlT103Pir_Application.Text = "資料"
            My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            My.Forms.MainForm.Pir_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            My.Forms.MainForm.A103_GroupBox_Pir_App_DestAddress.Text = "ディスカション"
            My.Forms.MainForm.A103_GroupBox_Pir_App_Motion.Text = "運動センサー"
            My.Forms.MainForm.A103_Label_Pir_App_Fadetime.Text = "フェードタイム"
            My.Forms.MainForm.A103_Label_Pir_App_RunOnTime.Text = "運転時間"
            My.Forms.MainForm.A103_Label_Pir_App_DelayOffTime.Text = "遅延時間"
            My.Forms.MainForm.A103_Label_Pir_App_PresenceLevel.Text = "存在レベル"
            My.Forms.MainForm.A103_Label_Pir_App_AbsenceLevel.Text = "欠勤レベル"
            My.Forms.MainForm.A103_Label_Pir_App_Sensitivity.Text = "感度"
            My.Forms.MainForm.Pir_CheckBox_NeverOff.Text = "決して消さない"
            My.Forms.MainForm.A103_GroupBox_Pir_App_Light.Text = "センサー機能"
            ' "Refresh" is the same literal in both blocks, so this button shows English text
            ' after a switch to Japanese.
            My.Forms.MainForm.Pir_Button_RefreshLightLevel.Text = "Refresh"
            My.Forms.MainForm.Pir_CheckBox_EnableSensor.Text = "有効にする"

            My.Forms.MainForm.TabControlT103SwitchB_General.Text = "一般機能"
            My.Forms.MainForm.TabControlT103SwitchB_Application.Text = "資料"
            My.Forms.MainForm.Switch_B_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            My.Forms.MainForm.Switch_B_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            My.Forms.MainForm.A103_GroupBox_SwitchB_App_DestAddress.Text = "ディスカション"
            ' The SwitchB and Switch command groups receive identical caption sets in each
            ' language and differ only in control names. An edit to one set normally needs the
            ' same edit to the other, in both blocks.
            My.Forms.MainForm.A103_GroupBox_SwitchB_App_Command.Text = "コマンド"
            My.Forms.MainForm.A103_Label_SwitchB_App_ShortPress.Text = "短押し離す"
            My.Forms.MainForm.A103_Label_SwitchB_App_LongPress.Text = "長押し離す"

            My.Forms.MainForm.TabControlT103Switch_General.Text = "一般機能"
            My.Forms.MainForm.TabControlT103Switch_Application.Text = "資料"
            My.Forms.MainForm.Switch_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            My.Forms.MainForm.Switch_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            My.Forms.MainForm.A103_GroupBox_Switch_App_DestAddress.Text = "ディスカション"
            My.Forms.MainForm.A103_GroupBox_Switch_App_Command.Text = "コマンド"
            My.Forms.MainForm.A103_Label_Switch_App_ShortPress.Text = "短押し離す"
            My.Forms.MainForm.A103_Label_Switch_App_LongPress.Text = "長押し離す"

            ' The Localize_ controls close the Japanese block. Their English counterparts come
            ' after the Button1 lines in the other block, so all three are still set in both
            ' languages.
            My.Forms.MainForm.Localize_Label_PhysicalSelectionList.Text = "物理選択リスト・リスト"
            My.Forms.MainForm.Localize_Button_Clear.Text = "清掃"
            My.Forms.MainForm.Localize_Button_Goto.Text = "実行する"

        Else

            ' Reached for "English" and for every stored value other than exactly "日本語", including
            ' an empty or unknown setting. These English captions are the fallback set.
            My.Forms.MainForm.APP_Button_Language.Text = "English"
            ' The English block follows the same section order as the Japanese one, from the title
            ' controls down to the Localize_ group. The only extra section is the Button1 group
            ' near its end, which makes a missing counterpart easy to spot by comparing the two
            ' lists.
            My.Forms.MainForm.App_CheckBox_TitleLocalize.Text = "Localize"
            My.Forms.MainForm.App_Button_TitleScan.Text = "Scan"
            My.Forms.MainForm.App_Button_TitleReset.Text = "Reset"
            My.Forms.MainForm.App_Button_TitleRead.Text = "Read"
            My.Forms.MainForm.App_Button_TitleSave.Text = "Save"
            My.Forms.MainForm.ToolStripMenuItem_Collapse.Text = "Collapse All"
            My.Forms.MainForm.ToolStripMenuItem_Expand.Text = "Expand All"
            My.Forms.MainForm.ToolStripMenuItem_About.Text = "Version Info"
            My.Forms.MainForm.WaitCircle_Button_Cancel.Text = "Cancel"

            My.Forms.MainForm.Ctrl_GroupBox_Info.Text = "Device Info"
            My.Forms.MainForm.Ctrl_Label_Info_Product.Text = "Product:"
            My.Forms.MainForm.Ctrl_Label_Info_FirmwareVersion.Text = "Version:"
            My.Forms.MainForm.Ctrl_Label_Info_InternalPower.Text = "DaliPS State:"
            My.Forms.MainForm.Ctrl_Label_Info_Manufacturer.Text = "Manufacturer:"
            My.Forms.MainForm.Ctrl_Label_Info_ArticleNumber.Text = "ArtNum:"
            My.Forms.MainForm.Ctrl_Label_Info_DaliBus.Text = "DALI-Index:"

            My.Forms.MainForm.Ctrl_GroupBox_Address.Text = "Address"
            My.Forms.MainForm.Ctrl_RadioButton_AddressNew.Text = "New Device"
            My.Forms.MainForm.Ctrl_RadioButton_AddressAll.Text = "All Devices"
            My.Forms.MainForm.Ctrl_CheckBox_AddressT102.Text = "Gears"
            My.Forms.MainForm.Ctrl_CheckBox_AddressT103.Text = "Device"
            My.Forms.MainForm.Ctrl_Button_Address.Text = "Scan"

            ' In English the T102 pair shares "Gears" (tab and Ctrl_CheckBox_AddressT102). The
            ' T103 pair differs: "Device" on the check box and "Devices" on the tab. In Japanese
            ' each pair shares a single word.
            My.Forms.MainForm.Ctrl_TabPage_Gear.Text = "Gears"
            My.Forms.MainForm.Ctrl_TabPage_Device.Text = "Devices"
            My.Forms.MainForm.Ctrl_Label_Gears_DestAddress.Text = "Dest Addr："
            My.Forms.MainForm.Ctrl_GroupBox_Gears_FactorySetting.Text = "Factory Settings"
            My.Forms.MainForm.Ctrl_CheckBox_ResetNvmT102.Text = "ResetNvm"
            My.Forms.MainForm.Ctrl_CheckBox_DelectAddrT102.Text = "Delect ShortAddr"
            My.Forms.MainForm.Ctrl_Button_T102FactorySetting.Text = "Factory Setting"
            My.Forms.MainForm.Ctrl_GroupBox_Parameter.Text = "Parameter"
            My.Forms.MainForm.Ctrl_Label_Parameter_MaxLevel.Text = "MaxLevel"
            My.Forms.MainForm.Ctrl_Label_Parameter_MinLevel.Text = "MinLevel"
            My.Forms.MainForm.Ctrl_Label_Parameter_PowerOnLevel.Text = "PowerOnLevel"
            My.Forms.MainForm.Ctrl_Label_Parameter_SystemFailureLevel.Text = "SystemFailureLevel"
            My.Forms.MainForm.Ctrl_Label_Parameter_FadeTime.Text = "FadeTime"
            My.Forms.MainForm.Ctrl_Label_Parameter_FadeRate.Text = "FadeRate"
            My.Forms.MainForm.Ctrl_Button_T102Save.Text = "Factory Setting"
            My.Forms.MainForm.Ctrl_GroupBox_Level.Text = "Level"
            My.Forms.MainForm.Ctrl_Button_T102Up.Text = "Ue000001/60_Up"
            My.Forms.MainForm.Ctrl_Button_T102Down.Text = "Ue000001/60_Down"
            My.Forms.MainForm.Ctrl_Button_T102StepUp.Text = "Ue000001/60_StepUp"
            My.Forms.MainForm.Ctrl_Button_T102StepDown.Text = "Ue000001/60_StepDown"
            My.Forms.MainForm.Ctrl_Button_T102OnAndStepUp.Text = "Ue000001/60_OnAndStepUp"
            My.Forms.MainForm.Ctrl_Button_T102StepDownAndOff.Text = "Ue000001/60_StepDownAndSwitchOff"
            My.Forms.MainForm.Ctrl_Button_T102Max.Text = "Ue000001/60_Max"
            My.Forms.MainForm.Ctrl_Button_T102Min.Text = "Ue000001/60_Min"
            My.Forms.MainForm.Ctrl_Button_T102Off.Text = "Ue000001/60_Off"
            My.Forms.MainForm.Ctrl_Button_T102Send.Text = "Send"
            My.Forms.MainForm.Ctrl_Button_T102Recall.Text = "Ue000001/60_RecallMaxLevel"

            My.Forms.MainForm.Ctrl_Label_Devices_DestAddress.Text = "Dest Addr："
            My.Forms.MainForm.Ctrl_GroupBox_Devices_FactorySetting.Text = "Factory Settings"
            My.Forms.MainForm.Ctrl_CheckBox_ResetNvmT103.Text = "ResetNvm"
            My.Forms.MainForm.Ctrl_CheckBox_DelectAddrT103.Text = "Delect ShortAddr"
            My.Forms.MainForm.Ctrl_Button_T103FactorySetting.Text = "Factory Setting"
            My.Forms.MainForm.G102_GroupBox_Parameter.Text = "Parameter"
            My.Forms.MainForm.G102_Label_Parameter_MaxLevel.Text = "MaxLevel"
            My.Forms.MainForm.G102_Label_Parameter_MinLevel.Text = "MinLevel"
            My.Forms.MainForm.G102_Label_Parameter_PowerOnLevel.Text = "PowerOnLevel"
            My.Forms.MainForm.G102_Label_Parameter_SystemFailureLevel.Text = "SystemFailureLevel"
            My.Forms.MainForm.G102_Label_Parameter_FadeTime.Text = "FadeTime"
            My.Forms.MainForm.G102_Label_Parameter_FadeRate.Text = "FadeRate"
            My.Forms.MainForm.G102_Button_T102Save.Text = "Factory Setting"
            My.Forms.MainForm.G102_GroupBox_Level.Text = "Level"
            My.Forms.MainForm.G102_Button_T102Up.Text = "Ue000001/60_Up"
            My.Forms.MainForm.G102_Button_T102Down.Text = "Ue000001/60_Down"
            My.Forms.MainForm.G102_Button_T102StepUp.Text = "Ue000001/60_StepUp"
            My.Forms.MainForm.G102_Button_T102StepDown.Text = "Ue000001/60_StepDown"
            My.Forms.MainForm.G102_Button_T102OnAndStepUp.Text = "Ue000001/60_OnAndStepUp"
            My.Forms.MainForm.G102_Button_T102StepDownAndOff.Text = "Ue000001/60_StepDownAndSwitchOff"
            My.Forms.MainForm.G102_Button_T102Max.Text = "Ue000001/60_Max"
            My.Forms.MainForm.G102_Button_T102Min.Text = "Ue000001/60_Min"
            My.Forms.MainForm.G102_Button_T102Off.Text = "Ue000001/60_Off"
            My.Forms.MainForm.G102_Button_T102Send.Text = "Send"
            My.Forms.MainForm.G102_Button_T102Recall.Text = "Ue000001/60_RecallMaxLevel"

            My.Forms.MainForm.A102_GroupBox_Info.Text = "Device Info"
            My.Forms.MainForm.A102_Label_Info_DaliVersion.Text = "DALI-Version:"
            My.Forms.MainForm.A102_Label_Info_Gtin.Text = "GTIN:"
            My.Forms.MainForm.A102_Label_Info_DeviceType.Text = "DaliDevType:"
            My.Forms.MainForm.A102_Label_Info_ShortAddress.Text = "ShortAddress:"
            My.Forms.MainForm.T102_Button_SetShortAddr.Text = "SetShortAddr"
            My.Forms.MainForm.T102_Button_DelShortAddr.Text = "DelShortAddr"
            My.Forms.MainForm.A102_GroupBox_Groups.Text = "Group"
            My.Forms.MainForm.TabControlT102A_General.Text = "General"
            My.Forms.MainForm.TabControlT102A_Status.Text = "Status"
            My.Forms.MainForm.TabControlT102A_B250.Text = "DALI PS (B250)"
            My.Forms.MainForm.TabControlT102A_B251.Text = "Lamp (B251)"
            My.Forms.MainForm.TabControlT102A_B252.Text = "Lampumit (B252)"
            My.Forms.MainForm.TabControlT102A_B253.Text = "Ctrl (B253)"
            My.Forms.MainForm.TabControlT102A_EM.Text = "Emergency"

            My.Forms.MainForm.A102A_GroupBox_Parameter.Text = "Parameter"
            My.Forms.MainForm.A102A_Label_Parameter_MaxLevel.Text = "MaxLevel"
            My.Forms.MainForm.A102A_Label_Parameter_MinLevel.Text = "MinLevel"
            My.Forms.MainForm.A102A_Label_Parameter_PowerOnLevel.Text = "PowerOnLevel"
            My.Forms.MainForm.A102A_Label_Parameter_SystemFailureLevel.Text = "SystemFailureLevel"
            My.Forms.MainForm.A102A_Label_Parameter_FadeTime.Text = "FadeTime"
            My.Forms.MainForm.A102A_Label_Parameter_FadeRate.Text = "FadeRate"
            My.Forms.MainForm.A102A_GroupBox_Scenes.Text = "Scene"
            My.Forms.MainForm.A102A_GroupBox_Level.Text = "Level"
            My.Forms.MainForm.T207_Button_Max.Text = "Ue000001/60_Max"
            My.Forms.MainForm.T207_Button_Min.Text = "Ue000001/60_Min"
            My.Forms.MainForm.T207_Button_Off.Text = "Ue000001/60_Off"
            My.Forms.MainForm.T207_Button_Send.Text = "Send"
            ' "Actual Value" is used by A102A_GroupBox_Level_Level, A102A_T8_GroupBox_Level_Level
            ' and A103_Label_Rot_App_SyncLevel. All three are 現在値 in Japanese.
            My.Forms.MainForm.A102A_GroupBox_Level_Level.Text = "Actual Value"
            My.Forms.MainForm.T207_RadioButton_Log.Text = "Circle"
            My.Forms.MainForm.T207_RadioButton_Linear.Text = "Linear"

            My.Forms.MainForm.A102A_T8_GroupBox_Parameter.Text = "Parameter"
            My.Forms.MainForm.A102A_T8_Label_Parameter_MaxLevel.Text = "MaxLevel"
            My.Forms.MainForm.A102A_T8_Label_Parameter_MinLevel.Text = "MinLevel"
            My.Forms.MainForm.A102A_T8_Label_Parameter_PowerOnLevel.Text = "PowerOnLevel"
            My.Forms.MainForm.A102A_T8_Label_Parameter_SystemFailureLevel.Text = "SystemFailureLevel"
            My.Forms.MainForm.A102A_T8_Label_Parameter_FadeTime.Text = "FadeTime"
            My.Forms.MainForm.A102A_T8_Label_Parameter_FadeRate.Text = "FadeRate"
            My.Forms.MainForm.A102A_T8_Label_Parameter_Coolest.Text = "Coolest"
            My.Forms.MainForm.A102A_T8_Label_Parameter_Warmest.Text = "Warmest"
            My.Forms.MainForm.A102A_T8_Label_Parameter_CoolLED.Text = "CoolLED"
            My.Forms.MainForm.A102A_T8_Label_Parameter_warmLED.Text = "WarmLED"
            My.Forms.MainForm.A102A_T8_Label_Parameter_PowerOnTc.Text = "PowerOnTc"
            My.Forms.MainForm.A102A_T8_Label_Parameter_SystemFailureTc.Text = "SystemFailureTc"
            My.Forms.MainForm.A102A_T8_GroupBox_Scenes.Text = "Scene"
            My.Forms.MainForm.A102A_T8_GroupBox_Level.Text = "Level"
            My.Forms.MainForm.T209_Button_Max.Text = "Ue000001/60_Max"
            My.Forms.MainForm.T209_Button_Min.Text = "Ue000001/60_Min"
            My.Forms.MainForm.T209_Button_Off.Text = "Ue000001/60_Off"
            My.Forms.MainForm.T209_Button_Send.Text = "Send"
            My.Forms.MainForm.A102A_T8_GroupBox_Level_Level.Text = "Actual Value"
            My.Forms.MainForm.A102A_T8_GroupBox_Level_Tc.Text = "Temperature"

            My.Forms.MainForm.A102A_GroupBox_Status_Status.Text = "Status"
            My.Forms.MainForm.A102A_GroupBox_Status_T1_OperationMode.Text = "Operation Mode"
            My.Forms.MainForm.A102A_GroupBox_Status_T1_EmLightStatus.Text = "Em.Light Status"
            My.Forms.MainForm.A102A_GroupBox_Status_T1_AdditionalInfo.Text = "Additional Info"
            My.Forms.MainForm.T202_Button_ResetLampBurningHours.Text = "Reset"
            My.Forms.MainForm.A102A_GroupBox_Status_T1_Faults.Text = "Faults"
            My.Forms.MainForm.A102A_GroupBox_Status_T7_Relais.Text = "Relais"

            My.Forms.MainForm.A102A_GroupBox_DaliPS_Info.Text = "Dali Power Supply"
            My.Forms.MainForm.CheckBox_B250_EnablePS.Text = "Enable PowerSupply."
            My.Forms.MainForm.A102A_Label_DaliPS_GuaranteedCurrent.Text = "Guaranteed Current:"
            My.Forms.MainForm.A102A_Label_DaliPS_MaxCurrent.Text = "Max Current:"
            My.Forms.MainForm.A102A_Label_DaliPS_Note.Text = "(None 0)"

            My.Forms.MainForm.A102A_GroupBox_Luminatire_Info.Text = "Luminatire Info"
            My.Forms.MainForm.A102A_GroupBox_Energy_Info.Text = "Energy Info"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_Driver.Text = "Driver"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_Lightsource.Text = "Lightsource"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_Luminaire.Text = "Luminaire"
            My.Forms.MainForm.T202_Button_Identify.Text = "Identify"
            My.Forms.MainForm.A102A_Label_Em_RetainedTime.Text = "Retained Time:"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_TestSettings.Text = "Test Settings"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_FunctionTest.Text = "Function Test"
            ' The English start-time and interval captions end in a colon, while their Japanese
            ' counterparts have none. Any code that compares these captions as text sees more than
            ' a change of language.
            My.Forms.MainForm.A102A_Label_Em_Function_NextStartTime.Text = "Next Start Time:"
            ' The English captions carry a range with the unit (0-23h, 0-255d, 0-255w), while the
            ' Japanese captions for the same labels show the unit alone.
            My.Forms.MainForm.A102A_Label_Em_Function_NextStartTimeHours.Text = "0-23h"
            My.Forms.MainForm.A102A_Label_Em_Function_IntervalTime.Text = "Interval Time:"
            ' TranslateText's Japanese table has this exact caption, "0-255d", as a key and maps
            ' it to "日". That is the caption the Japanese block gives this label. Changing the
            ' text here breaks that mapping unless the key is changed too.
            My.Forms.MainForm.A102A_Label_Em_Function_IntervalTimeDays.Text = "0-255d"
            My.Forms.MainForm.T202_Button_FunctionStart.Text = "Start"
            My.Forms.MainForm.T202_Button_FunctionStop.Text = "Stop"
            My.Forms.MainForm.A102A_GroupBox_Diagnostic_DurationTest.Text = "Duration Test"
            My.Forms.MainForm.A102A_Label_Em_Duration_NextStartTime.Text = "Next Start Time:"
            My.Forms.MainForm.A102A_Label_Em_Duration_NextStartTimeHours.Text = "0-23h"
            My.Forms.MainForm.A102A_Label_Em_Duration_IntervalTime.Text = "Interval Time:"
            ' Unlike "0-255d", neither "0-23h" nor "0-255w" is a key in TranslateText's Japanese
            ' table. Passing either caption to TranslateText returns it unchanged, even with "日本語"
            ' stored.
            My.Forms.MainForm.A102A_Label_Em_Duration_IntervalTimeWeeks.Text = "0-255w"
            My.Forms.MainForm.T202_Button_DurationStart.Text = "Start"
            My.Forms.MainForm.T202_Button_DurationStop.Text = "Stop"
            My.Forms.MainForm.A102A_Label_Em_Duration_MaxTestDelay.Text = "Delay:"

            My.Forms.MainForm.A102A_GroupBox_Diagnostic_AdditionalOperatingMode.Text = "Add-Operating"
            My.Forms.MainForm.T202_Button_GotoInhibitMode.Text = "Inhibit"
            My.Forms.MainForm.T202_Button_GotoRestMode.Text = "Rest"
            My.Forms.MainForm.T202_Button_TerminateInhibitRestMode.Text = "Terminate"

            My.Forms.MainForm.TabControlT102A_Relais.Text = "Relais"
            My.Forms.MainForm.A102A_GroupBox_Relais_BrightenSwitchOn.Text = "Brighten Switch On"
            My.Forms.MainForm.T208_CheckBox_DimUpSwitchOn.Text = "Dim Up Switch On"
            My.Forms.MainForm.T208_CheckBox_DimDownSwitchOff.Text = "Dim Down Switch Off"
            My.Forms.MainForm.A102A_GroupBox_Relais_BrightenSwitchOff.Text = "Brighten Switch Off"
            My.Forms.MainForm.T208_CheckBox_DimUpSwitchOff.Text = "Dim Up Switch Off"
            My.Forms.MainForm.T208_CheckBox_DimDownSwitchOn.Text = "Dim Down Switch On"
            My.Forms.MainForm.TabControlT103T3x_General.Text = "General"
            My.Forms.MainForm.T3x_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            My.Forms.MainForm.T3x_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"

            My.Forms.MainForm.A103_GroupBox_Info.Text = "Device Info"
            My.Forms.MainForm.A103_Label_Info_Product.Text = "Product:"
            My.Forms.MainForm.A103_Label_Info_Gtin.Text = "GTIN:"
            My.Forms.MainForm.A103_Label_Info_DaliVersion.Text = "DALI-Version:"
            My.Forms.MainForm.A103_Label_Info_ArticleNumber.Text = "ArtNum:"
            My.Forms.MainForm.A103_Label_Info_Manufacturer.Text = "Manufacturer:"
            My.Forms.MainForm.A103_Label_Info_DeviceType.Text = "DaliDevType:"
            My.Forms.MainForm.A103_Label_Info_ShortAddress.Text = "ShortAddress:"
            My.Forms.MainForm.T103_Button_SetShortAddr.Text = "SetShortAddr"
            My.Forms.MainForm.T103_Button_DelShortAddr.Text = "DelShortAddr"
            My.Forms.MainForm.A103_GroupBox_Groups.Text = "Group"

            My.Forms.MainForm.TabControlT103Rot_Genenal.Text = "General"
            My.Forms.MainForm.TabControlT103Rot_Application.Text = "Application"
            My.Forms.MainForm.Rot_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            My.Forms.MainForm.Rot_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            My.Forms.MainForm.A103_GroupBox_Rot_App_DestAddress.Text = "DestAddress"
            My.Forms.MainForm.Rot_TabPage_Press.Text = "OnOff/On-Press"
            My.Forms.MainForm.Rot_TabPage_Rotate.Text = "Dim"
            My.Forms.MainForm.Rot_TabPage_PowerON.Text = "PowerOn"
            My.Forms.MainForm.Rot_Radio_PressOnOff.Text = "On/Off"
            My.Forms.MainForm.Rot_Radio_PressLuxTc.Text = "Lux/Tc"
            My.Forms.MainForm.A103_Label_Rot_App_LevelStep.Text = "LevelStep"
            My.Forms.MainForm.A103_Label_Rot_App_MinLevel.Text = "MinLevel"
            My.Forms.MainForm.A103_Label_Rot_App_TcStep.Text = "TcStep"
            My.Forms.MainForm.A103_Label_Rot_App_Coolest.Text = "Coolest"
            My.Forms.MainForm.A103_Label_Rot_App_Warmest.Text = "Warmest"
            My.Forms.MainForm.Rot_CheckBox_SyncDimSpeed.Text = "SyncDimSpeed"
            My.Forms.MainForm.A103_Label_Rot_App_SyncFadetime.Text = "Fadetime"
            My.Forms.MainForm.Rot_CheckBox_SyncLevelTc.Text = "SyncLevelTc"
            My.Forms.MainForm.A103_Label_Rot_App_SyncLevel.Text = "Actual Value"
            My.Forms.MainForm.A103_Label_Rot_App_SyncTc.Text = "Tc"

            My.Forms.MainForm.TabControlT103Pir_General.Text = "General"
            My.Forms.MainForm.TabControlT103Pir_Application.Text = "Application"
            My.Forms.MainForm.Pir_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            My.Forms.MainForm.Pir_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            My.Forms.MainForm.A103_GroupBox_Pir_App_DestAddress.Text = "DestAddress"
            My.Forms.MainForm.A103_GroupBox_Pir_App_Motion.Text = "PIR"
            My.Forms.MainForm.A103_Label_Pir_App_Fadetime.Text = "Fadetime"
            My.Forms.MainForm.A103_Label_Pir_App_RunOnTime.Text = "RunOnTime"
            My.Forms.MainForm.A103_Label_Pir_App_DelayOffTime.Text = "DelayOffTime"
            My.Forms.MainForm.A103_Label_Pir_App_PresenceLevel.Text = "PresenceLevel"
            My.Forms.MainForm.A103_Label_Pir_App_AbsenceLevel.Text = "AbsenceLevel"
            My.Forms.MainForm.A103_Label_Pir_App_Sensitivity.Text = "Sensitivity"
            My.Forms.MainForm.Pir_CheckBox_NeverOff.Text = "NeverOff"
            My.Forms.MainForm.A103_GroupBox_Pir_App_Light.Text = "Sensor"
            My.Forms.MainForm.Pir_Button_RefreshLightLevel.Text = "Refresh"
            My.Forms.MainForm.Pir_CheckBox_EnableSensor.Text = "EnableSensor"

            My.Forms.MainForm.TabControlT103SwitchB_General.Text = "General"
            My.Forms.MainForm.TabControlT103SwitchB_Application.Text = "Application"
            My.Forms.MainForm.Switch_B_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            My.Forms.MainForm.Switch_B_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            My.Forms.MainForm.A103_GroupBox_SwitchB_App_DestAddress.Text = "DestAddress"
            My.Forms.MainForm.A103_GroupBox_SwitchB_App_Command.Text = "Commands"
            My.Forms.MainForm.A103_Label_SwitchB_App_ShortPress.Text = "ShortPressRelease"
            My.Forms.MainForm.A103_Label_SwitchB_App_LongPress.Text = "LongPressRelease"

            My.Forms.MainForm.TabControlT103Switch_General.Text = "General"
            My.Forms.MainForm.TabControlT103Switch_Application.Text = "Application"
            My.Forms.MainForm.Switch_CheckBox_AppCtrlEnable.Text = "ApplicationContollerEnable"
            My.Forms.MainForm.Switch_CheckBox_PowerCycEnable.Text = "PowerCyclingNotification"
            My.Forms.MainForm.A103_GroupBox_Switch_App_DestAddress.Text = "DestAddress"
            My.Forms.MainForm.A103_GroupBox_Switch_App_Command.Text = "Commands"
            My.Forms.MainForm.A103_Label_Switch_App_ShortPress.Text = "ShortPressRelease"
            My.Forms.MainForm.A103_Label_Switch_App_LongPress.Text = "LongPressRelease"

            ' Only the English block assigns Button1, so after a switch to Japanese this button
            ' keeps whatever caption it last had.
            My.Forms.MainForm.Button1.Text = "Northwind Controls"
            My.Forms.MainForm.Button1.Text = "Northwind Controls"
            My.Forms.MainForm.Button1.Text = "Northwind Controls"
            My.Forms.MainForm.Button1.Text = "Northwind Controls"
            My.Forms.MainForm.Button1.Text = "Northwind Controls"
            My.Forms.MainForm.Button1.Text = "Northwind Controls"
            My.Forms.MainForm.Button1.Text = "Northwind Controls"
            My.Forms.MainForm.Button1.Text = "Northwind Controls"
            My.Forms.MainForm.Button1.Text = "Northwind Controls"

            My.Forms.MainForm.Localize_Label_PhysicalSelectionList.Text = "Physical Selection List"
            My.Forms.MainForm.Localize_Button_Clear.Text = "Clear"
            My.Forms.MainForm.Localize_Button_Goto.Text = "Goto"

        End If
        ' The fonts are disposed in the order they were created. None of them was handed to a
        ' control in this method, so disposing them here leaves no control drawing with a released
        ' font.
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
            ' Trace for an empty or missing setting: currentLanguage becomes "English", then
            ' "ENGLISH" after ToUpper. The outer table has no such key, so TranslateText("SET")
            ' returns "SET" unchanged. With "日本語" stored, TranslateText("0-255d") finds the
            ' Japanese entry and returns "日". TranslateText("0-23h") has no entry and returns
            ' "0-23h".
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
