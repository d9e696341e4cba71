' Builds the editor's controls for the radio model currently selected in Main. It first loads that
' model's default profile text from embedded resources into the shared Main.DefaultProfileList as
' a list of nonblank lines. It then creates helper objects around controls that already exist on
' the form, and a fresh item-set object for each setting control. A second pass hands each setting
' control its item set through Init, so it depends on every object from the first pass already
' being assigned. Finally it rebuilds the display-customizer tab with a new
' TabControlDisplayCustomizer, sets up its seven customizer views by type, and initializes the
' close-call helper last.
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices

Partial Public Class FrmProfileEditor
    Inherits BaseForm

    ''' <summary>
    ''' Main._RadioType must be set before this runs, because it chooses which default-profile
    ''' resource is loaded. The method writes shared state on Main and replaces the helper and
    ''' item-set fields it assigns. Calling it again therefore rebuilds those fields with new
    ''' instances instead of reusing the old ones.
    ''' </summary>
    Private Sub InitControls()
        ' Each case splits the chosen resource text on CR+LF pairs and drops empty entries, so
        ' "A\r\n\r\nB" yields the two-item list {"A", "B"}. A line ending made of a lone LF is not
        ' a separator, so lines ended that way stay joined in one entry. A radio type with no
        ' matching case leaves Main.DefaultProfileList holding whatever it held before the call.
        Select Case Main._RadioType
            ' The BCD436HP and BCD536HP load the same resource text, and so do the UBCD436PT and
            ' UBCD536PT further down.
            Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP
                Main.DefaultProfileList = My.Resources.Resources.Default_Profile_BCDx36HP.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
            Case Main.RadioType.SDS100
                Main.DefaultProfileList = My.Resources.Resources.Default_Profile_SDS100.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
            Case Main.RadioType.SDS150
                Main.DefaultProfileList = My.Resources.Resources.Default_Profile_SDS150.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
            Case Main.RadioType.SDS200
                Main.DefaultProfileList = My.Resources.Resources.Default_Profile_SDS200.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
            Case Main.RadioType.SDS100E
                Main.DefaultProfileList = My.Resources.Resources.Default_Profile_SDS100E.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
            Case Main.RadioType.SDS200E
                Main.DefaultProfileList = My.Resources.Resources.Default_Profile_SDS200E.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
            Case Main.RadioType.UBCD3600XLT
                Main.DefaultProfileList = My.Resources.Resources.Default_Profile_UBCD3600XLT.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
            Case Main.RadioType.UBCD436PT, Main.RadioType.UBCD536PT
                Main.DefaultProfileList = My.Resources.Resources.Default_Profile_UBCDx36.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
            Case Main.RadioType.USDS100
                Main.DefaultProfileList = My.Resources.Resources.Default_Profile_USDS100.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
        End Select

        ' These helpers are built around controls already on the form: the group box's control
        ' collection and the checked list boxes. They are only constructed here, and their Init
        ' calls come later in the method, so construction must stay ahead of those calls.
        QuickKeyStatus = New QuickKeyStatus(GroupBox_TP3_1.Controls)
        ServiceTypes = New ServiceTypes(FuncTag_CheckedListBox)
        CustomServiceTypes = New CustomServiceTypes(CustomFuncTag_CheckedListBox)
        PresetBroadcastScreen = New PresetBroadcastScreen(checked_ListBroadcastScreen)
        WxSameList = New WxSameList()

        ' CloseCall is built around the close-call band list now, but its Init is deferred to the
        ' very end of the method, after the display customizer tab has been rebuilt.
        CloseCall = New CloseCall(chkListBox_CloseCallBands)

        ' Every call creates a new item-set object for each setting, and the names pair one-to-one
        ' with the controls in the Init pass below. For example, GlobalAttenuatorItems1 goes to
        ' ComboBox_GlobalAttenuator. All of these must be assigned before that pass starts,
        ' otherwise a control would receive Nothing.
        MonitorHpdbItems1 = New MonitorHpdbItems()
        GlobalAttenuatorItems1 = New GlobalAttenuatorItems()
        PriorityScanModeItems1 = New PriorityScanModeItems()
        PriorityIntervalItems1 = New PriorityIntervalItems()
        PriorityMaxChannelsItems1 = New PriorityMaxChannelsItems()
        KeyBeepItems1 = New KeyBeepItems()
        SystemVolumeItems1 = New SystemVolumeItems()
        SystemSquelchItems1 = New SystemSquelchItems()
        KeyLockItems1 = New KeyLockItems()
        BatterySaveItems1 = New BatterySaveItems()
        BatteryAlertToneItems1 = New BatteryAlertToneItems()
        BatteryAlertVolumeItems1 = New BatteryAlertVolumeItems()
        BatteryAlertIntervalItems1 = New BatteryAlertIntervalItems()
        TimeZoneItems1 = New TimeZoneItems()
        SummerTimeItems1 = New SummerTimeItems()
        RelayDurationItems1 = New RelayDurationItems()
        HeadphoneLROutputItems1 = New HeadphoneLROutputItems()
        MonitorSwsItems1 = New MonitorSwsItems()
        GpsFormatItems1 = New GpsFormatItems()
        GpsBpsItems1 = New GpsBpsItems()
        GpsFunction1 = New GpsFunction()
        CurrentRangeItems1 = New CurrentRangeItems()
        CurrentLatitudeItems1 = New CurrentLatitudeItems()
        CurrentLongitudeItems1 = New CurrentLongitudeItems()
        Poi_ListViewItems1 = New Poi_ListViewItems()
        SrchCloAttenuatorItems1 = New SrchCloAttenuatorItems()
        SrchClo_ModulationItems1 = New SrchClo_ModulationItems()
        SrchClo_DelayItems1 = New SrchClo_DelayItems()
        SrchCloAAgcItems1 = New SrchCloAAgcItems()
        SrchCloDAgcItems1 = New SrchCloDAgcItems()
        SrchCloP25WatingItems1 = New SrchCloP25WatingItems()
        SrchCloP25TresholModeItems1 = New SrchCloP25TresholModeItems()
        SrchCloP25TresholdItems1 = New SrchCloP25TresholdItems()
        RepeaterFindItems1 = New RepeaterFindItems()
        SrchKey1tems1 = New SrchKey1tems()
        SrchKey2tems1 = New SrchKey2tems()
        SrchKey3tems1 = New SrchKey3tems()
        ' Ten band check-box item sets (bands 0 through 9) come first. They are followed by a
        ' lower and an upper text-box item set for each of the same ten bands, 30 objects in all.
        BcsBand0Items1 = New BcsBand0Items()
        BcsBand1Items1 = New BcsBand1Items()
        BcsBand2Items1 = New BcsBand2Items()
        BcsBand3Items1 = New BcsBand3Items()
        BcsBand4Items1 = New BcsBand4Items()
        BcsBand5Items1 = New BcsBand5Items()
        BcsBand6Items1 = New BcsBand6Items()
        BcsBand7Items1 = New BcsBand7Items()
        BcsBand8Items1 = New BcsBand8Items()
        BcsBand9Items1 = New BcsBand9Items()
        BcsLowerBand0Items1 = New BcsLowerBand0Items()
        BcsUpperBand0Items1 = New BcsUpperBand0Items()
        BcsLowerBand1Items1 = New BcsLowerBand1Items()
        BcsUpperBand1Items1 = New BcsUpperBand1Items()
        BcsLowerBand2Items1 = New BcsLowerBand2Items()
        BcsUpperBand2Items1 = New BcsUpperBand2Items()
        BcsLowerBand3Items1 = New BcsLowerBand3Items()
        BcsUpperBand3Items1 = New BcsUpperBand3Items()
        BcsLowerBand4Items1 = New BcsLowerBand4Items()
        BcsUpperBand4Items1 = New BcsUpperBand4Items()
        BcsLowerBand5Items1 = New BcsLowerBand5Items()
        BcsUpperBand5Items1 = New BcsUpperBand5Items()
        BcsLowerBand6Items1 = New BcsLowerBand6Items()
        BcsUpperBand6Items1 = New BcsUpperBand6Items()
        BcsLowerBand7Items1 = New BcsLowerBand7Items()
        BcsUpperBand7Items1 = New BcsUpperBand7Items()
        BcsLowerBand8Items1 = New BcsLowerBand8Items()
        BcsUpperBand8Items1 = New BcsUpperBand8Items()
        BcsLowerBand9Items1 = New BcsLowerBand9Items()
        BcsUpperBand9Items1 = New BcsUpperBand9Items()
        CloseCallModeItems1 = New CloseCallModeItems()
        ClsoeCallAlertToneTypeItems1 = New ClsoeCallAlertToneTypeItems()
        ClsoeCallAlertToneVolumeItems1 = New ClsoeCallAlertToneVolumeItems()
        ClsoeCallAlertTLightColorItems1 = New ClsoeCallAlertTLightColorItems()
        ClsoeCallAlertLightPattenItems1 = New ClsoeCallAlertLightPattenItems()
        ClsoeCallAlertPauseTimeItems1 = New ClsoeCallAlertPauseTimeItems()
        WxPriorityItems1 = New WxPriorityItems()
        WxAttItems1 = New WxAttItems()
        WxDelayItems1 = New WxDelayItems()
        WxAAgcItems1 = New WxAAgcItems()
        TgidMot_ComboBoxItems1 = New TgidMot_ComboBoxItems()
        TgidEdacs_ComboBoxItems1 = New TgidEdacs_ComboBoxItems()
        LcdContrastItems1 = New LcdContrastItems()
        UpsideDownItems1 = New UpsideDownItems()
        DisplayModeItems1 = New DisplayModeItems()
        Linr3ModeItems1 = New Linr3ModeItems()
        LightSquelchItems1 = New LightSquelchItems()
        LightKeypressItems1 = New LightKeypressItems()
        LightTimerItems1 = New LightTimerItems()
        Owners1Items1 = New Owners1Items()
        Owners2Items1 = New Owners2Items()
        Owners3Items1 = New Owners3Items()
        Owners4Items1 = New Owners4Items()
        SrchClo_R836FilterItems1 = New SrchClo_R836FilterItems()
        Disp_BWC_modeItems1 = New Disp_BWC_modeItems()
        KeyBacklightItems1 = New KeyBacklightItems()
        FlashBacklightItems1 = New FlashBacklightItems()
        ExternalBacklightItems1 = New ExternalBacklightItems()
        comboBox_DimmerLItems1 = New comboBox_DimmerLItems()
        comboBox_DimmerMItems1 = New comboBox_DimmerMItems()
        comboBox_DimmerHItems1 = New comboBox_DimmerHItems()
        SiteNacItems1 = New SiteNacItems()
        GlobalAutoFilterItems1 = New GlobalAutoFilterItems()
        AudioOffTimeItems1 = New AudioOffTimeItems()
        swfFrequencyItems1 = New swfFrequencyItems()
        swfModulationItems1 = New swfModulationItems()
        ' The field swfStepItems1 holds an instance of swfswfStepItems. The Init pass refers to it
        ' by the field name, at comboBox_swfStep.
        swfStepItems1 = New swfswfStepItems()
        swfSpanItems1 = New swfSpanItems()
        swfRF_GainItems1 = New swfRF_GainItems()
        swf_fftDispItems1 = New swf_fftDispItems()
        swf_fftTypeItems1 = New swf_fftTypeItems()
        swfMaxHoldItems1 = New swfMaxHoldItems()
        swfMaxHoldTimeItems1 = New swfMaxHoldTimeItems()
        swfMarkerPositionItems1 = New swfMarkerPositionItems()
        swfMarkerWidthItems1 = New swfMarkerWidthItems()

        ' The six grids take no argument and are initialized before any single-value control
        ' receives its item set.
        DGV_ScanSelection.Init()
        DGV_Poi.Init()
        DGV_CustomSearch.Init()
        DGV_CustomWF.Init()
        DGV_ToneOut.Init()
        DGV_BandDefaults.Init()

        ' 選択可能な項目を設定
        MonitorHpdb_CheckBox.Init(MonitorHpdbItems1)
        ComboBox_GlobalAttenuator.Init(GlobalAttenuatorItems1)
        ComboBox_PriorityScanMode.Init(PriorityScanModeItems1)
        ComboBox_PriorityInterval.Init(PriorityIntervalItems1)
        ComboBox_PriorityMaxChannels.Init(PriorityMaxChannelsItems1)
        ComboBox_KeyBeep.Init(KeyBeepItems1)
        ComboBox_SystemVolume.Init(SystemVolumeItems1)
        ComboBox_SystemSquelch.Init(SystemSquelchItems1)
        ComboBox_KeyLock.Init(KeyLockItems1)
        ComboBox_BatterySave.Init(BatterySaveItems1)
        ComboBox_BatteryAlertTone.Init(BatteryAlertToneItems1)
        ComboBox_BatteryAlertVolume.Init(BatteryAlertVolumeItems1)
        TextBox_BatteryAlertInterval.Init(BatteryAlertIntervalItems1)
        TimeZone_ComboBox.Init(TimeZoneItems1)
        SummerTime_ComboBox.Init(SummerTimeItems1)
        RelayDuration_ComboBox.Init(RelayDurationItems1)
        HeadphoneLROutput_Combobox.Init(HeadphoneLROutputItems1)
        ' The helpers constructed at the top of the method take no argument here. The controls
        ' they work on were already given to their constructors, so they are initialized in the
        ' middle of this pass like any other control.
        QuickKeyStatus.Init()
        ServiceTypes.Init()
        CustomServiceTypes.Init()
        PresetBroadcastScreen.Init()
        MonitorSws_CheckBox.Init(MonitorSwsItems1)
        GpsFormat_ComboBox.Init(GpsFormatItems1)
        GpsBps_ComboBox.Init(GpsBpsItems1)
        GpsFunction_ComboBox.Init(GpsFunction1)
        CurrentRange_ComboBox.Init(CurrentRangeItems1)
        CurrentLatitude_TextBox.Init(CurrentLatitudeItems1)
        CurrentLongitude_TextBox.Init(CurrentLongitudeItems1)
        ComboBox_SrchCloAttenuator.Init(SrchCloAttenuatorItems1)
        ComboBox_SrchClo_Modulation.Init(SrchClo_ModulationItems1)
        ComboBox_SrchClo_Delay.Init(SrchClo_DelayItems1)
        ComboBox_SrchCloAAgc.Init(SrchCloAAgcItems1)
        ComboBox_SrchCloDAgc.Init(SrchCloDAgcItems1)
        ComboBox_SrchCloP25Wating.Init(SrchCloP25WatingItems1)
        ComboBox_SrchCloP25TresholMode.Init(SrchCloP25TresholModeItems1)
        ComboBox_SrchCloP25Treshold.Init(SrchCloP25TresholdItems1)
        ComboBox_RepeaterFind.Init(RepeaterFindItems1)
        ComboBox_SrchKey1.Init(SrchKey1tems1)
        ComboBox_SrchKey2.Init(SrchKey2tems1)
        ComboBox_SrchKey3.Init(SrchKey3tems1)
        CheckBox_BcsBand0.Init(BcsBand0Items1)
        CheckBox_BcsBand1.Init(BcsBand1Items1)
        CheckBox_BcsBand2.Init(BcsBand2Items1)
        CheckBox_BcsBand3.Init(BcsBand3Items1)
        CheckBox_BcsBand4.Init(BcsBand4Items1)
        CheckBox_BcsBand5.Init(BcsBand5Items1)
        CheckBox_BcsBand6.Init(BcsBand6Items1)
        CheckBox_BcsBand7.Init(BcsBand7Items1)
        CheckBox_BcsBand8.Init(BcsBand8Items1)
        CheckBox_BcsBand9.Init(BcsBand9Items1)
        TextBox_BcsLowerBand0.Init(BcsLowerBand0Items1)
        TextBox_BcsUpperBand0.Init(BcsUpperBand0Items1)
        TextBox_BcsLowerBand1.Init(BcsLowerBand1Items1)
        TextBox_BcsUpperBand1.Init(BcsUpperBand1Items1)
        TextBox_BcsLowerBand2.Init(BcsLowerBand2Items1)
        TextBox_BcsUpperBand2.Init(BcsUpperBand2Items1)
        TextBox_BcsLowerBand3.Init(BcsLowerBand3Items1)
        TextBox_BcsUpperBand3.Init(BcsUpperBand3Items1)
        TextBox_BcsLowerBand4.Init(BcsLowerBand4Items1)
        TextBox_BcsUpperBand4.Init(BcsUpperBand4Items1)
        TextBox_BcsLowerBand5.Init(BcsLowerBand5Items1)
        TextBox_BcsUpperBand5.Init(BcsUpperBand5Items1)
        TextBox_BcsLowerBand6.Init(BcsLowerBand6Items1)
        TextBox_BcsUpperBand6.Init(BcsUpperBand6Items1)
        TextBox_BcsLowerBand7.Init(BcsLowerBand7Items1)
        TextBox_BcsUpperBand7.Init(BcsUpperBand7Items1)
        TextBox_BcsLowerBand8.Init(BcsLowerBand8Items1)
        TextBox_BcsUpperBand8.Init(BcsUpperBand8Items1)
        TextBox_BcsLowerBand9.Init(BcsLowerBand9Items1)
        TextBox_BcsUpperBand9.Init(BcsUpperBand9Items1)
        combo_CloseCallMode.Init(CloseCallModeItems1)
        combo_ClsoeCallAlertToneType.Init(ClsoeCallAlertToneTypeItems1)
        combo_ClsoeCallAlertToneVolume.Init(ClsoeCallAlertToneVolumeItems1)
        combo_ClsoeCallAlertTLightColor.Init(ClsoeCallAlertTLightColorItems1)
        combo_ClsoeCallAlertLightPatten.Init(ClsoeCallAlertLightPattenItems1)
        combo_ClsoeCallAlertPauseTime.Init(ClsoeCallAlertPauseTimeItems1)
        ComboBox_WxPriority.Init(WxPriorityItems1)
        ComboBox_WxAtt.Init(WxAttItems1)
        ComboBox_WxDelay.Init(WxDelayItems1)
        ComboBox_WxAAgc.Init(WxAAgcItems1)
        ' WxSameList was constructed without any control and is initialized here, also without an
        ' argument.
        WxSameList.Init()
        TgidMot_ComboBox.Init(TgidMot_ComboBoxItems1)
        TgidEdacs_ComboBox.Init(TgidEdacs_ComboBoxItems1)
        ComboBox_LcdContrast.Init(LcdContrastItems1)
        ComboBox_UpsideDown.Init(UpsideDownItems1)
        ComboBox_DisplayMode.Init(DisplayModeItems1)
        ComboBox_3LinrMode.Init(Linr3ModeItems1)
        ' Unlike its neighbors, ComboBox_LightDimmer is initialized without an item set, and no
        ' matching item object is created in the block above.
        ComboBox_LightDimmer.Init()
        ComboBox_LightSquelch.Init(LightSquelchItems1)
        ComboBox_LightKeypress.Init(LightKeypressItems1)
        ComboBox_LightTimer.Init(LightTimerItems1)
        Owners1_TextBox.Init(Owners1Items1)
        Owners2_TextBox.Init(Owners2Items1)
        Owners3_TextBox.Init(Owners3Items1)
        Owners4_TextBox.Init(Owners4Items1)
        comboBox_SrchClo_R836Filter.Init(SrchClo_R836FilterItems1)
        comboBox_Disp_BWC_mode.Init(Disp_BWC_modeItems1)
        comboBox_KeyBacklight.Init(KeyBacklightItems1)
        comboBox_FlashBacklight.Init(FlashBacklightItems1)
        comboBox_ExternalBacklight.Init(ExternalBacklightItems1)
        comboBox_DimmerL.Init(comboBox_DimmerLItems1)
        comboBox_DimmerM.Init(comboBox_DimmerMItems1)
        comboBox_DimmerH.Init(comboBox_DimmerHItems1)
        comboBox_SiteNac.Init(SiteNacItems1)
        comboBox_GlobalAutoFilter.Init(GlobalAutoFilterItems1)
        combo_AudioOffTime.Init(AudioOffTimeItems1)
        textBox_swfFrequency.Init(swfFrequencyItems1)
        comboBox_swfModulation.Init(swfModulationItems1)
        comboBox_swfStep.Init(swfStepItems1)
        comboBox_swfSpan.Init(swfSpanItems1)
        comboBox_swfRF_Gain.Init(swfRF_GainItems1)
        comboBox_swf_fftDisp.Init(swf_fftDispItems1)
        comboBox_swf_fftType.Init(swf_fftTypeItems1)
        comboBox_swfMaxHold.Init(swfMaxHoldItems1)
        comboBox_swfMaxHoldTime.Init(swfMaxHoldTimeItems1)
        comboBox_swfMarkerPosition.Init(swfMarkerPositionItems1)
        comboBox_swfMarkerWidth.Init(swfMarkerWidthItems1)

        ' If InitControls has run before, the previous customizer is disposed and cleared first.
        ' Disposing a WinForms control also removes it from its parent's Controls collection, so
        ' the tab page ends up holding only the new instance.
        If TabControlDisplayCustomizer1 IsNot Nothing Then
            TabControlDisplayCustomizer1.Dispose()
            TabControlDisplayCustomizer1 = Nothing
        End If
        ' The new customizer is added to the tab page and then laid out by hand. It gets a fixed
        ' 1000 x 800 size at the page's top-left corner and no Dock setting, so it does not
        ' stretch with the page.
        TabControlDisplayCustomizer1 = New TabControlDisplayCustomizer()
        tabPage_DisplayCustomizer.Controls.Add(TabControlDisplayCustomizer1)
        ' The font is set explicitly on this control: 9.75 point regular Arial, measured in
        ' points, with character-set byte 0.
        TabControlDisplayCustomizer1.Font = New Font("Arial", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        TabControlDisplayCustomizer1.Location = New Point(0, 0)
        TabControlDisplayCustomizer1.Margin = New Padding(4)
        ' The Name and TabIndex are set the same way as for designer-created controls, with
        ' TabIndex 0 making this control first in the page's tab order.
        TabControlDisplayCustomizer1.Name = "TabControlDisplayCustomizer1"
        TabControlDisplayCustomizer1.Size = New Size(1000, 800)
        TabControlDisplayCustomizer1.TabIndex = 0
        ' The seven child customizers are reached through the new TabControlDisplayCustomizer, so
        ' this must follow its construction. Each child receives a distinct
        ' DisplayCustomizer.Type. In order, children 1 through 7 map to simple conventional,
        ' simple trunk, detail conventional, detail trunk, search/close call, weather, and tone
        ' out.
        TabControlDisplayCustomizer1.DisplayCustomizer1.Init(DisplayCustomizer.Type.SimpleConventional)
        TabControlDisplayCustomizer1.DisplayCustomizer2.Init(DisplayCustomizer.Type.SimpleTrunk)
        TabControlDisplayCustomizer1.DisplayCustomizer3.Init(DisplayCustomizer.Type.DetailConventional)
        TabControlDisplayCustomizer1.DisplayCustomizer4.Init(DisplayCustomizer.Type.DetailTrunk)
        TabControlDisplayCustomizer1.DisplayCustomizer5.Init(DisplayCustomizer.Type.Search_CloseCall)
        TabControlDisplayCustomizer1.DisplayCustomizer6.Init(DisplayCustomizer.Type.Weather)
        TabControlDisplayCustomizer1.DisplayCustomizer7.Init(DisplayCustomizer.Type.Tone_Out)

        ' CloseCall.Init runs last, once the settings controls, the grids and the rebuilt display
        ' customizer are all set up.
        CloseCall.Init()

    End Sub

End Class
