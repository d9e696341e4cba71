' Copies a loaded profile into the editor's controls and keeps the window title in step with the
' profile state. SetControls walks the tab-separated lines of Main.PfList and dispatches on each
' line's first field. Most controls take one field, found at their own Params.HpdbIndex; some take
' the whole field array and read it themselves. After every line is applied, derived displays and
' the seven display customizers are refreshed. Listup builds a sorted list of names from
' Main.FlList, and UpdateCaption builds the title text from the profile's folder, name, radio type
' and modified flag.
Imports Profile_Editor.UserControls
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports Profile_Editor.Forms

Partial Public Class FrmProfileEditor
    Inherits BaseForm


#Region "コントロール"
    ''' <summary>
    ''' Fills every profile-driven control from Main.PfList, so whatever Main.PfList holds when this
    ''' runs is what the form shows. The steps after the loop read controls that the loop has just
    ''' set, so they must stay after it.
    ''' </summary>
    Private Sub SetControls()

        ' Runs before any profile line is applied, so it does not depend on values that the loop
        ' below sets.
        DGV_ScanSelection.SetControl()

        '走査リストタブの初期設定
        DMRadioButton1.Checked = True

#Region "HPDB"
        ' The loop walks this copy rather than Main.PfList itself, so if a control's change
        ' handler alters Main.PfList while values are being set, the set of lines applied here
        ' stays the same.
        Dim l_List As New List(Of String)

        For Each line As String In Main.PfList
            l_List.Add(line)
        Next

        For Each line As String In l_List
            ' Field 0 names the record type and picks the case below. The other fields are
            ' positional, and each control knows its own position through Params.HpdbIndex.
            Dim Data As String() = line.SplitTab
            Dim elem As String = Data(0)
            ' A record type with no matching case is skipped. If one record type appears on
            ' several lines, each line is applied in turn, so single-field controls keep the value
            ' from the last such line.
            Select Case elem
                Case "GlobalSetting" 'データタイプ名称と項目数----------------------
                    ' These fields are read without a length check, so a GlobalSetting line must
                    ' be long enough to reach every unguarded HpdbIndex. A shorter line throws
                    ' IndexOutOfRangeException and stops the rest of the load.
                    MonitorHpdb_CheckBox.SetControl = Data(MonitorHpdb_CheckBox.Params.HpdbIndex)
                    ComboBox_GlobalAttenuator.SetControl = Data(ComboBox_GlobalAttenuator.Params.HpdbIndex)
                    ComboBox_PriorityScanMode.SetControl = Data(ComboBox_PriorityScanMode.Params.HpdbIndex)
                    combo_CloseCallMode.SetControl = Data(combo_CloseCallMode.Params.HpdbIndex)
                    ComboBox_WxPriority.SetControl = Data(ComboBox_WxPriority.Params.HpdbIndex)
                    ComboBox_PriorityInterval.SetControl = Data(ComboBox_PriorityInterval.Params.HpdbIndex)
                    ComboBox_PriorityMaxChannels.SetControl = Data(ComboBox_PriorityMaxChannels.Params.HpdbIndex)
                    ComboBox_SrchKey1.SetControl = Data(ComboBox_SrchKey1.Params.HpdbIndex)
                    ComboBox_SrchKey2.SetControl = Data(ComboBox_SrchKey2.Params.HpdbIndex)
                    ComboBox_SrchKey3.SetControl = Data(ComboBox_SrchKey3.Params.HpdbIndex)
                    ComboBox_KeyLock.SetControl = Data(ComboBox_KeyLock.Params.HpdbIndex)
                    ComboBox_KeyBeep.SetControl = Data(ComboBox_KeyBeep.Params.HpdbIndex)
                    ComboBox_SystemVolume.SetControl = Data(ComboBox_SystemVolume.Params.HpdbIndex)
                    ComboBox_SystemSquelch.SetControl = Data(ComboBox_SystemSquelch.Params.HpdbIndex)
                    MonitorSws_CheckBox.SetControl = Data(MonitorSws_CheckBox.Params.HpdbIndex)
                    ' The guarded fields are optional trailing fields. For example, if HpdbIndex
                    ' is 16 and the line has 16 fields (indices 0 to 15), then 16 > 16 is false,
                    ' the assignment is skipped, and the control keeps its current value.
                    If Data.Length > comboBox_SiteNac.Params.HpdbIndex Then comboBox_SiteNac.SetControl = Data(comboBox_SiteNac.Params.HpdbIndex)
                    If Data.Length > comboBox_GlobalAutoFilter.Params.HpdbIndex Then comboBox_GlobalAutoFilter.SetControl = Data(comboBox_GlobalAutoFilter.Params.HpdbIndex)
                    If Data.Length > combo_AudioOffTime.Params.HpdbIndex Then combo_AudioOffTime.SetControl = Data(combo_AudioOffTime.Params.HpdbIndex)
                    If Data.Length > HeadphoneLROutput_Combobox.Params.HpdbIndex Then HeadphoneLROutput_Combobox.SetControl = Data(HeadphoneLROutput_Combobox.Params.HpdbIndex)

                Case "SearchCommon"
                    ' The same rule applies as in GlobalSetting: the nine unguarded fields must be
                    ' present, and only the last field is optional.
                    ComboBox_RepeaterFind.SetControl = Data(ComboBox_RepeaterFind.Params.HpdbIndex)
                    ComboBox_SrchCloAttenuator.SetControl = Data(ComboBox_SrchCloAttenuator.Params.HpdbIndex)
                    ComboBox_SrchClo_Delay.SetControl = Data(ComboBox_SrchClo_Delay.Params.HpdbIndex)
                    ComboBox_SrchClo_Modulation.SetControl = Data(ComboBox_SrchClo_Modulation.Params.HpdbIndex)
                    ComboBox_SrchCloAAgc.SetControl = Data(ComboBox_SrchCloAAgc.Params.HpdbIndex)
                    ComboBox_SrchCloDAgc.SetControl = Data(ComboBox_SrchCloDAgc.Params.HpdbIndex)
                    ComboBox_SrchCloP25Wating.SetControl = Data(ComboBox_SrchCloP25Wating.Params.HpdbIndex)
                    ComboBox_SrchCloP25TresholMode.SetControl = Data(ComboBox_SrchCloP25TresholMode.Params.HpdbIndex)
                    ComboBox_SrchCloP25Treshold.SetControl = Data(ComboBox_SrchCloP25Treshold.Params.HpdbIndex)
                    If Data.Length > comboBox_SrchClo_R836Filter.Params.HpdbIndex Then comboBox_SrchClo_R836Filter.SetControl = Data(comboBox_SrchClo_R836Filter.Params.HpdbIndex)

                Case "PresetBroadcastScreen"
                    ' The whole field array is passed, so this control decides for itself which
                    ' fields it reads.
                    PresetBroadcastScreen.SetControl = Data

                Case "CustomBroadcastScreen"
                    ' Ten bands, 0 to 9, each have an enable flag plus lower and upper bound text.
                    ' Each field comes from that control's own index, so the line must reach the
                    ' highest index among all thirty controls.
                    CheckBox_BcsBand0.SetControl = Data(CheckBox_BcsBand0.Params.HpdbIndex)
                    TextBox_BcsLowerBand0.SetControl = Data(TextBox_BcsLowerBand0.Params.HpdbIndex)
                    TextBox_BcsUpperBand0.SetControl = Data(TextBox_BcsUpperBand0.Params.HpdbIndex)

                    CheckBox_BcsBand1.SetControl = Data(CheckBox_BcsBand1.Params.HpdbIndex)
                    TextBox_BcsLowerBand1.SetControl = Data(TextBox_BcsLowerBand1.Params.HpdbIndex)
                    TextBox_BcsUpperBand1.SetControl = Data(TextBox_BcsUpperBand1.Params.HpdbIndex)

                    CheckBox_BcsBand2.SetControl = Data(CheckBox_BcsBand2.Params.HpdbIndex)
                    TextBox_BcsLowerBand2.SetControl = Data(TextBox_BcsLowerBand2.Params.HpdbIndex)
                    TextBox_BcsUpperBand2.SetControl = Data(TextBox_BcsUpperBand2.Params.HpdbIndex)

                    CheckBox_BcsBand3.SetControl = Data(CheckBox_BcsBand3.Params.HpdbIndex)
                    TextBox_BcsLowerBand3.SetControl = Data(TextBox_BcsLowerBand3.Params.HpdbIndex)
                    TextBox_BcsUpperBand3.SetControl = Data(TextBox_BcsUpperBand3.Params.HpdbIndex)

                    CheckBox_BcsBand4.SetControl = Data(CheckBox_BcsBand4.Params.HpdbIndex)
                    TextBox_BcsLowerBand4.SetControl = Data(TextBox_BcsLowerBand4.Params.HpdbIndex)
                    TextBox_BcsUpperBand4.SetControl = Data(TextBox_BcsUpperBand4.Params.HpdbIndex)

                    CheckBox_BcsBand5.SetControl = Data(CheckBox_BcsBand5.Params.HpdbIndex)
                    TextBox_BcsLowerBand5.SetControl = Data(TextBox_BcsLowerBand5.Params.HpdbIndex)
                    TextBox_BcsUpperBand5.SetControl = Data(TextBox_BcsUpperBand5.Params.HpdbIndex)

                    CheckBox_BcsBand6.SetControl = Data(CheckBox_BcsBand6.Params.HpdbIndex)
                    TextBox_BcsLowerBand6.SetControl = Data(TextBox_BcsLowerBand6.Params.HpdbIndex)
                    TextBox_BcsUpperBand6.SetControl = Data(TextBox_BcsUpperBand6.Params.HpdbIndex)

                    CheckBox_BcsBand7.SetControl = Data(CheckBox_BcsBand7.Params.HpdbIndex)
                    TextBox_BcsLowerBand7.SetControl = Data(TextBox_BcsLowerBand7.Params.HpdbIndex)
                    TextBox_BcsUpperBand7.SetControl = Data(TextBox_BcsUpperBand7.Params.HpdbIndex)

                    CheckBox_BcsBand8.SetControl = Data(CheckBox_BcsBand8.Params.HpdbIndex)
                    TextBox_BcsLowerBand8.SetControl = Data(TextBox_BcsLowerBand8.Params.HpdbIndex)
                    TextBox_BcsUpperBand8.SetControl = Data(TextBox_BcsUpperBand8.Params.HpdbIndex)

                    CheckBox_BcsBand9.SetControl = Data(CheckBox_BcsBand9.Params.HpdbIndex)
                    TextBox_BcsLowerBand9.SetControl = Data(TextBox_BcsLowerBand9.Params.HpdbIndex)
                    TextBox_BcsUpperBand9.SetControl = Data(TextBox_BcsUpperBand9.Params.HpdbIndex)

                Case "CurrentLocation"
                    ' Latitude and longitude are set here as raw field text. The location text
                    ' derived from them is updated only after the loop ends.
                    CurrentLatitude_TextBox.SetControl = Data(CurrentLatitude_TextBox.Params.HpdbIndex)
                    CurrentLongitude_TextBox.SetControl = Data(CurrentLongitude_TextBox.Params.HpdbIndex)
                    CurrentRange_ComboBox.SetControl = Data(CurrentRange_ComboBox.Params.HpdbIndex)

                Case "GpsOption"
                    GpsFormat_ComboBox.SetControl = Data(GpsFormat_ComboBox.Params.HpdbIndex)
                    GpsBps_ComboBox.SetControl = Data(GpsBps_ComboBox.Params.HpdbIndex)
                    ' The GPS function field is optional. A GpsOption line that stops after the
                    ' baud rate leaves that combo box unchanged.
                    If Data.Length > GpsFunction_ComboBox.Params.HpdbIndex Then GpsFunction_ComboBox.SetControl = Data(GpsFunction_ComboBox.Params.HpdbIndex)

                Case "InterestingLocation"
                    ' Grid-style controls receive the full field array once per matching line.
                    ' Whether repeated lines add rows or replace them depends on each control's
                    ' SetControl.
                    DGV_Poi.SetControl = Data

                Case "ServiceType"
                    ServiceTypes.SetControl = Data

                Case "CustomServiceType"
                    CustomServiceTypes.SetControl = Data

                Case "Weather"
                    ComboBox_WxDelay.SetControl = Data(ComboBox_WxDelay.Params.HpdbIndex)
                    ComboBox_WxAtt.SetControl = Data(ComboBox_WxAtt.Params.HpdbIndex)
                    ComboBox_WxAAgc.SetControl = Data(ComboBox_WxAAgc.Params.HpdbIndex)

                Case "WxSameList"
                    WxSameList.SetControl = Data

                Case "DisplayOption"
                    ComboBox_LcdContrast.SetControl = Data(ComboBox_LcdContrast.Params.HpdbIndex)
                    TgidMot_ComboBox.SetControl = Data(TgidMot_ComboBox.Params.HpdbIndex)
                    ComboBox_UpsideDown.SetControl = Data(ComboBox_UpsideDown.Params.HpdbIndex)
                    ComboBox_DisplayMode.SetControl = Data(ComboBox_DisplayMode.Params.HpdbIndex)
                    ComboBox_3LinrMode.SetControl = Data(ComboBox_3LinrMode.Params.HpdbIndex)
                    TgidEdacs_ComboBox.SetControl = Data(TgidEdacs_ComboBox.Params.HpdbIndex)
                    If Data.Length > comboBox_Disp_BWC_mode.Params.HpdbIndex Then comboBox_Disp_BWC_mode.SetControl = Data(comboBox_Disp_BWC_mode.Params.HpdbIndex)

                Case "Backlight"
                    ' The dimmer combo box takes the whole array while its sibling backlight
                    ' controls take single fields, so it reads its own positions from Data.
                    ComboBox_LightDimmer.SetControl = Data
                    ComboBox_LightSquelch.SetControl = Data(ComboBox_LightSquelch.Params.HpdbIndex)
                    ComboBox_LightKeypress.SetControl = Data(ComboBox_LightKeypress.Params.HpdbIndex)
                    ComboBox_LightTimer.SetControl = Data(ComboBox_LightTimer.Params.HpdbIndex)
                    ' The remaining backlight settings are all optional trailing fields, each
                    ' skipped independently when the line is too short to reach its index.
                    If Data.Length > comboBox_KeyBacklight.Params.HpdbIndex Then comboBox_KeyBacklight.SetControl = Data(comboBox_KeyBacklight.Params.HpdbIndex)
                    If Data.Length > comboBox_FlashBacklight.Params.HpdbIndex Then comboBox_FlashBacklight.SetControl = Data(comboBox_FlashBacklight.Params.HpdbIndex)
                    If Data.Length > comboBox_ExternalBacklight.Params.HpdbIndex Then comboBox_ExternalBacklight.SetControl = Data(comboBox_ExternalBacklight.Params.HpdbIndex)
                    If Data.Length > comboBox_DimmerL.Params.HpdbIndex Then comboBox_DimmerL.SetControl = Data(comboBox_DimmerL.Params.HpdbIndex)
                    If Data.Length > comboBox_DimmerM.Params.HpdbIndex Then comboBox_DimmerM.SetControl = Data(comboBox_DimmerM.Params.HpdbIndex)
                    If Data.Length > comboBox_DimmerH.Params.HpdbIndex Then comboBox_DimmerH.SetControl = Data(comboBox_DimmerH.Params.HpdbIndex)

                Case "QuickKeys"
                    ' The quick key states come in as the whole line, leaving the per-key layout
                    ' to QuickKeyStatus.
                    QuickKeyStatus.SetControl = Data

                Case "Battery"
                    ComboBox_BatterySave.SetControl = Data(ComboBox_BatterySave.Params.HpdbIndex)
                    ' The alert interval is written into a text box rather than a combo box, so
                    ' the raw field text is shown as it is.
                    TextBox_BatteryAlertInterval.SetControl = Data(TextBox_BatteryAlertInterval.Params.HpdbIndex)
                    ComboBox_BatteryAlertTone.SetControl = Data(ComboBox_BatteryAlertTone.Params.HpdbIndex)
                    ComboBox_BatteryAlertVolume.SetControl = Data(ComboBox_BatteryAlertVolume.Params.HpdbIndex)

                Case "OwnerInfo"
                    Owners1_TextBox.SetControl = Data(Owners1_TextBox.Params.HpdbIndex)
                    Owners2_TextBox.SetControl = Data(Owners2_TextBox.Params.HpdbIndex)
                    Owners3_TextBox.SetControl = Data(Owners3_TextBox.Params.HpdbIndex)
                    Owners4_TextBox.SetControl = Data(Owners4_TextBox.Params.HpdbIndex)

                Case "ClockOption"
                    TimeZone_ComboBox.SetControl = Data(TimeZone_ComboBox.Params.HpdbIndex)
                    SummerTime_ComboBox.SetControl = Data(SummerTime_ComboBox.Params.HpdbIndex)

                Case "RecordingOption"
                    RelayDuration_ComboBox.SetControl = Data(RelayDuration_ComboBox.Params.HpdbIndex)

                Case "LimitSearch"
                    DGV_CustomSearch.SetControl = Data

                Case "CloseCall"
                    ' The five alert settings take single fields, and then CloseCall receives the
                    ' same full array. Both read the same line, so their field positions must not
                    ' conflict.
                    combo_ClsoeCallAlertPauseTime.SetControl = Data(combo_ClsoeCallAlertPauseTime.Params.HpdbIndex)
                    combo_ClsoeCallAlertToneType.SetControl = Data(combo_ClsoeCallAlertToneType.Params.HpdbIndex)
                    combo_ClsoeCallAlertToneVolume.SetControl = Data(combo_ClsoeCallAlertToneVolume.Params.HpdbIndex)
                    combo_ClsoeCallAlertTLightColor.SetControl = Data(combo_ClsoeCallAlertTLightColor.Params.HpdbIndex)
                    combo_ClsoeCallAlertLightPatten.SetControl = Data(combo_ClsoeCallAlertLightPatten.Params.HpdbIndex)
                    CloseCall.SetControl = Data

                Case "ToneOut"
                    DGV_ToneOut.SetControl = Data

                Case "Waterfall"
                    ' All eleven waterfall fields are required. None is guarded by a length check,
                    ' so a short Waterfall line throws.
                    textBox_swfFrequency.SetControl = Data(textBox_swfFrequency.Params.HpdbIndex)
                    comboBox_swfModulation.SetControl = Data(comboBox_swfModulation.Params.HpdbIndex)
                    comboBox_swfStep.SetControl = Data(comboBox_swfStep.Params.HpdbIndex)
                    comboBox_swfSpan.SetControl = Data(comboBox_swfSpan.Params.HpdbIndex)
                    comboBox_swf_fftType.SetControl = Data(comboBox_swf_fftType.Params.HpdbIndex)
                    comboBox_swf_fftDisp.SetControl = Data(comboBox_swf_fftDisp.Params.HpdbIndex)
                    comboBox_swfMaxHold.SetControl = Data(comboBox_swfMaxHold.Params.HpdbIndex)
                    comboBox_swfMaxHoldTime.SetControl = Data(comboBox_swfMaxHoldTime.Params.HpdbIndex)
                    comboBox_swfMarkerPosition.SetControl = Data(comboBox_swfMarkerPosition.Params.HpdbIndex)
                    comboBox_swfRF_Gain.SetControl = Data(comboBox_swfRF_Gain.Params.HpdbIndex)
                    comboBox_swfMarkerWidth.SetControl = Data(comboBox_swfMarkerWidth.Params.HpdbIndex)

                Case "CustomWfBand"
                    DGV_CustomWF.SetControl = Data

                ' IfxFreqs lines are matched but change no control, so their data is ignored when
                ' the form is filled.
                Case "IfxFreqs"

                Case "BandDefault"
                    ' Band defaults go to a grid as the whole field array, in the same way as the
                    ' other list-style records.
                    DGV_BandDefaults.SetControl = Data

                ' DispColors lines are matched here but leave the controls untouched. The display
                ' customizers refreshed below are filled through their own SetControl calls.
                Case "DispColors"

            End Select
        Next
#End Region

        ' Placed after the loop so that it works from the latitude and longitude that the
        ' CurrentLocation line has just set.
        UpdateLocationDegDmsText(True)

        ' Calls the selection handler directly, with no sender or event arguments, so the parts
        ' that depend on the current Discover selection refresh without a user click. The handler
        ' must therefore accept Nothing for both parameters.
        Discover_ListBox_SelectedIndexChanged(Nothing, Nothing)

        ' Each of the seven customizers is filled separately. Adding a customizer tab means adding
        ' a matching call here, or that tab stays empty.
        TabControlDisplayCustomizer1.DisplayCustomizer1.SetControl()
        TabControlDisplayCustomizer1.DisplayCustomizer2.SetControl()
        TabControlDisplayCustomizer1.DisplayCustomizer3.SetControl()
        TabControlDisplayCustomizer1.DisplayCustomizer4.SetControl()
        TabControlDisplayCustomizer1.DisplayCustomizer5.SetControl()
        TabControlDisplayCustomizer1.DisplayCustomizer6.SetControl()
        TabControlDisplayCustomizer1.DisplayCustomizer7.SetControl()

    End Sub

    ''' <summary>
    ''' Returns field 1 of every Main.FlList line whose field 5 equals q_key, sorted. Lines with six
    ''' or fewer fields are skipped. Duplicate names are kept, and if nothing matches, an empty list
    ''' is returned rather than Nothing.
    ''' </summary>
    Private Function Listup(q_key As String) As List(Of String)
        ' Assigning to the function name creates the list that is returned when the function ends.
        Listup = New List(Of String)

        For Each line As String In Main.FlList
            Dim Data As String() = line.SplitTab
            ' AndAlso short-circuits, so Data(5) is read only when at least six fields exist. For
            ' example, a line "a<TAB>Name<TAB>b<TAB>c<TAB>d<TAB>K" with q_key "K" adds "Name". The
            ' comparison is case-sensitive and exact, so "k" would not match.
            If Data.Length > 5 AndAlso Data(5) = q_key Then Listup.Add(Data(1)) '項目
        Next
        ' Sorts with the default string comparer, which follows the current culture, so the order
        ' can differ between machines with different culture settings.
        Listup.Sort()
    End Function

#End Region

#Region "タイトル"
    ''' <summary>
    ''' The title is not bound to any state, so this must be called again whenever ProfileModified,
    ''' ProfileFolder, ProfileName or the radio type changes, or the caption goes stale.
    ''' </summary>
    Public Sub UpdateCaption()
        If Main.ProfileModified = False Then
            ' ProfileFolder is joined directly to ProfileName with no separator added, so any
            ' separator must already end the folder value.
            Me.Text = "ProScan " & Main._RadioType.ToString & " Profile Editor - " & Main.ProfileFolder & Main.ProfileName
        Else
            ' The only difference from the unmodified caption is the trailing " (updated)" marker,
            ' which shows while ProfileModified is True.
            Me.Text = "ProScan " & Main._RadioType.ToString & " Profile Editor - " & Main.ProfileFolder & Main.ProfileName & " (updated)"
        End If
    End Sub
#End Region

End Class
