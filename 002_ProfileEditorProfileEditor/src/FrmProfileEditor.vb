#Region "Imports"

Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Windows.Forms.LinkLabel
Imports Profile_Editor.FavoritesEditor
Imports Profile_Editor.GridSort
Imports Profile_Editor.ProfileEditor.DataGridView_BandDefaults

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmProfileEditor
    Inherits BaseForm

#Region "FrmProfileEditor Classes/Variables/Constructor/Load"

#Region "Classes/Variables"

    ''' <summary>
    ''' Handlers must match the DarkModeChangeEventEventHandler signature. RaiseEvent with no
    ''' subscribers does nothing, so raising this before anyone has subscribed throws no exception.
    ''' </summary>
    Public Event DarkModeChangeEvent As DarkModeChangeEventEventHandler

    ''' <summary>
    ''' These objects are not declared WithEvents, so their events cannot be bound with Handles
    ''' clauses. Any handler must be attached with AddHandler and removed with RemoveHandler.
    ''' </summary>
    Private ServiceTypes As ServiceTypes
    ''' <summary>
    ''' No field in this group has an initializer, so each one holds Nothing until other code in the
    ''' class assigns an instance. Any method that reads one of them depends on that assignment
    ''' having already run.
    ''' </summary>
    Private CustomServiceTypes As CustomServiceTypes
    Private PresetBroadcastScreen As PresetBroadcastScreen
    Private CloseCall As CloseCall
    Private WxSameList As WxSameList
    ''' <summary>
    ''' Both strings are Nothing until assigned, so calling a method on them before then throws
    ''' NullReferenceException. VB's = operator, though, treats Nothing and "" as equal.
    ''' </summary>
    Private OpeningTab As String
    ''' <summary>
    ''' String.IsNullOrEmpty(sdRoot) catches both the unassigned value and an empty string in one
    ''' test. That matches how the VB = comparison described above treats the two.
    ''' </summary>
    Private sdRoot As String

    ''' <summary>
    ''' Every *Items1 field below starts as Nothing and must be created before its members are used,
    ''' or the access throws NullReferenceException. None of them is WithEvents.
    ''' </summary>
    Private MonitorHpdbItems1 As MonitorHpdbItems
    ''' <summary>
    ''' Each of these Items fields is a separate named field with its own declared type. Code
    ''' reaches them one at a time by name; no array or collection over them appears in these
    ''' declarations.
    ''' </summary>
    Private GlobalAttenuatorItems1 As GlobalAttenuatorItems
    Private PriorityScanModeItems1 As PriorityScanModeItems
    Private PriorityIntervalItems1 As PriorityIntervalItems
    Private PriorityMaxChannelsItems1 As PriorityMaxChannelsItems
    Private KeyBeepItems1 As KeyBeepItems
    Private SystemVolumeItems1 As SystemVolumeItems
    Private SystemSquelchItems1 As SystemSquelchItems
    Private KeyLockItems1 As KeyLockItems
    Private BatterySaveItems1 As BatterySaveItems
    Private BatteryAlertToneItems1 As BatteryAlertToneItems
    Private BatteryAlertVolumeItems1 As BatteryAlertVolumeItems
    Private BatteryAlertIntervalItems1 As BatteryAlertIntervalItems
    Private TimeZoneItems1 As TimeZoneItems
    Private SummerTimeItems1 As SummerTimeItems
    Private RelayDurationItems1 As RelayDurationItems
    Private HeadphoneLROutputItems1 As HeadphoneLROutputItems
    Private MonitorSwsItems1 As MonitorSwsItems
    Private GpsFormatItems1 As GpsFormatItems
    Private GpsBpsItems1 As GpsBpsItems
    Private GpsFunction1 As GpsFunction
    Private CurrentRangeItems1 As CurrentRangeItems
    Private CurrentLatitudeItems1 As CurrentLatitudeItems
    Private CurrentLongitudeItems1 As CurrentLongitudeItems
    Private Poi_ListViewItems1 As Poi_ListViewItems
    Private SrchCloAttenuatorItems1 As SrchCloAttenuatorItems
    Private SrchClo_ModulationItems1 As SrchClo_ModulationItems
    Private SrchClo_DelayItems1 As SrchClo_DelayItems
    Private SrchCloAAgcItems1 As SrchCloAAgcItems
    Private SrchCloDAgcItems1 As SrchCloDAgcItems
    Private SrchCloP25WatingItems1 As SrchCloP25WatingItems
    Private SrchCloP25TresholModeItems1 As SrchCloP25TresholModeItems
    Private SrchCloP25TresholdItems1 As SrchCloP25TresholdItems
    Private RepeaterFindItems1 As RepeaterFindItems
    ''' <summary>
    ''' The three key fields use the spelling SrchKey{n}tems for both field and type, with n running
    ''' 1 to 3. For example, the second is SrchKey2tems1 of type SrchKey2tems, and any reference
    ''' must copy that spelling exactly.
    ''' </summary>
    Private SrchKey1tems1 As SrchKey1tems
    Private SrchKey2tems1 As SrchKey2tems
    Private SrchKey3tems1 As SrchKey3tems
    ''' <summary>
    ''' Ten band fields use suffixes 0 to 9 with zero-based numbering, so the first band is
    ''' BcsBand0Items1 and the tenth is BcsBand9Items1. Each suffix has its own type, so no single
    ''' variable type covers them all in these declarations.
    ''' </summary>
    Private BcsBand0Items1 As BcsBand0Items
    Private BcsBand1Items1 As BcsBand1Items
    Private BcsBand2Items1 As BcsBand2Items
    Private BcsBand3Items1 As BcsBand3Items
    Private BcsBand4Items1 As BcsBand4Items
    Private BcsBand5Items1 As BcsBand5Items
    Private BcsBand6Items1 As BcsBand6Items
    Private BcsBand7Items1 As BcsBand7Items
    Private BcsBand8Items1 As BcsBand8Items
    Private BcsBand9Items1 As BcsBand9Items
    ''' <summary>
    ''' Lower and upper fields alternate per index, Lower first. Index 0 is this line and the next,
    ''' and index 9 is the last pair. That gives 2 × 10 = 20 fields before CloseCallModeItems1.
    ''' </summary>
    Private BcsLowerBand0Items1 As BcsLowerBand0Items
    Private BcsUpperBand0Items1 As BcsUpperBand0Items
    Private BcsLowerBand1Items1 As BcsLowerBand1Items
    Private BcsUpperBand1Items1 As BcsUpperBand1Items
    Private BcsLowerBand2Items1 As BcsLowerBand2Items
    Private BcsUpperBand2Items1 As BcsUpperBand2Items
    Private BcsLowerBand3Items1 As BcsLowerBand3Items
    Private BcsUpperBand3Items1 As BcsUpperBand3Items
    Private BcsLowerBand4Items1 As BcsLowerBand4Items
    Private BcsUpperBand4Items1 As BcsUpperBand4Items
    Private BcsLowerBand5Items1 As BcsLowerBand5Items
    Private BcsUpperBand5Items1 As BcsUpperBand5Items
    Private BcsLowerBand6Items1 As BcsLowerBand6Items
    Private BcsUpperBand6Items1 As BcsUpperBand6Items
    Private BcsLowerBand7Items1 As BcsLowerBand7Items
    Private BcsUpperBand7Items1 As BcsUpperBand7Items
    Private BcsLowerBand8Items1 As BcsLowerBand8Items
    Private BcsUpperBand8Items1 As BcsUpperBand8Items
    Private BcsLowerBand9Items1 As BcsLowerBand9Items
    Private BcsUpperBand9Items1 As BcsUpperBand9Items
    Private CloseCallModeItems1 As CloseCallModeItems
    ''' <summary>
    ''' The next five fields and their types begin with Clsoe, not the CloseCall prefix on the line
    ''' above, so a text search for CloseCall alone does not find them.
    ''' </summary>
    Private ClsoeCallAlertToneTypeItems1 As ClsoeCallAlertToneTypeItems
    Private ClsoeCallAlertToneVolumeItems1 As ClsoeCallAlertToneVolumeItems
    Private ClsoeCallAlertTLightColorItems1 As ClsoeCallAlertTLightColorItems
    Private ClsoeCallAlertLightPattenItems1 As ClsoeCallAlertLightPattenItems
    Private ClsoeCallAlertPauseTimeItems1 As ClsoeCallAlertPauseTimeItems
    Private WxPriorityItems1 As WxPriorityItems
    Private WxAttItems1 As WxAttItems
    Private WxDelayItems1 As WxDelayItems
    Private WxAAgcItems1 As WxAAgcItems
    Private TgidMot_ComboBoxItems1 As TgidMot_ComboBoxItems
    Private TgidEdacs_ComboBoxItems1 As TgidEdacs_ComboBoxItems
    Private LcdContrastItems1 As LcdContrastItems
    Private UpsideDownItems1 As UpsideDownItems
    Private DisplayModeItems1 As DisplayModeItems
    Private Linr3ModeItems1 As Linr3ModeItems
    Private LightSquelchItems1 As LightSquelchItems
    Private LightKeypressItems1 As LightKeypressItems
    Private LightTimerItems1 As LightTimerItems
    ''' <summary>
    ''' The owner fields are numbered 1 to 4, one-based, unlike the zero-based band fields.
    ''' Owners1Items1 is the first owner, while BcsBand0Items1 is the first band.
    ''' </summary>
    Private Owners1Items1 As Owners1Items
    Private Owners2Items1 As Owners2Items
    Private Owners3Items1 As Owners3Items
    Private Owners4Items1 As Owners4Items
    Private SrchClo_R836FilterItems1 As SrchClo_R836FilterItems

    ''' <summary>
    ''' VB identifiers ignore case, so disp_bwc_modeitems1 would name this same field. The
    ''' underscores, though, must match exactly.
    ''' </summary>
    Private Disp_BWC_modeItems1 As Disp_BWC_modeItems
    Private KeyBacklightItems1 As KeyBacklightItems
    Private FlashBacklightItems1 As FlashBacklightItems
    Private ExternalBacklightItems1 As ExternalBacklightItems
    ''' <summary>
    ''' The three dimmer fields differ only in the letter L, M or H before Items. Their lower-case
    ''' comboBox prefix is the same identifier text as ComboBox as far as VB is concerned.
    ''' </summary>
    Private comboBox_DimmerLItems1 As comboBox_DimmerLItems
    Private comboBox_DimmerMItems1 As comboBox_DimmerMItems
    Private comboBox_DimmerHItems1 As comboBox_DimmerHItems
    Private SiteNacItems1 As SiteNacItems
    Private GlobalAutoFilterItems1 As GlobalAutoFilterItems
    Private AudioOffTimeItems1 As AudioOffTimeItems

    ''' <summary>
    ''' No scanner config, just GUI (forms) stuff
    ''' </summary>
    Private swfFrequencyItems1 As swfFrequencyItems
    ''' <summary>
    ''' The swf fields follow the pattern of field name equals type name plus 1, with one exception
    ''' on the next line.
    ''' </summary>
    Private swfModulationItems1 As swfModulationItems
    ''' <summary>
    ''' The type name repeats the swf prefix (swfswfStepItems) while the field name does not. Any As
    ''' or New clause for this field must use the longer type name.
    ''' </summary>
    Private swfStepItems1 As swfswfStepItems
    Private swfSpanItems1 As swfSpanItems
    Private swfRF_GainItems1 As swfRF_GainItems
    Private swf_fftDispItems1 As swf_fftDispItems
    Private swf_fftTypeItems1 As swf_fftTypeItems
    Private swfMaxHoldItems1 As swfMaxHoldItems
    Private swfMaxHoldTimeItems1 As swfMaxHoldTimeItems

    ''' <summary>
    ''' The marker position and width fields sit after a blank line but are declared like the swf
    ''' fields above: private, with no initializer.
    ''' </summary>
    Private swfMarkerPositionItems1 As swfMarkerPositionItems
    Private swfMarkerWidthItems1 As swfMarkerWidthItems

#End Region

#Region "Constructor/Load"

#End Region

#End Region

#Region "Controls"

    ''' <summary>
    ''' This is the designer component container. It is not WithEvents, and it stays Nothing unless
    ''' components that need it are placed on the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not just this
    ''' form. WithEvents lets methods bind to their events with Handles clauses, and assigning a new
    ''' control to the field moves those bindings from the old instance to the new one.
    ''' </summary>
    Friend WithEvents TextBox_BcsLowerBand6 As TextBox_PF
    Friend WithEvents TextBox_BcsLowerBand5 As TextBox_PF
    Friend WithEvents TextBox_BcsLowerBand4 As TextBox_PF
    Friend WithEvents TextBox_BcsLowerBand3 As TextBox_PF
    Friend WithEvents TextBox_BcsLowerBand2 As TextBox_PF
    Friend WithEvents TextBox_BcsLowerBand1 As TextBox_PF
    ''' <summary>
    ''' These labels are named by number only. Nothing in the declaration ties label80 or label79 to
    ''' a particular text box.
    ''' </summary>
    Friend WithEvents label80 As DMLabel
    Friend WithEvents label79 As DMLabel
    ''' <summary>
    ''' Band 0 declares its upper box before its lower box. This is the reverse of the private Items
    ''' pairs above, where Lower comes first.
    ''' </summary>
    Friend WithEvents TextBox_BcsUpperBand0 As TextBox_PF
    Friend WithEvents TextBox_BcsLowerBand0 As TextBox_PF
    Friend WithEvents groupBox21 As DMGroupBox
    Friend WithEvents checked_ListBroadcastScreen As DMCheckedListBox
    ''' <summary>
    ''' Tab pages use the plain TabPage type rather than a DM-prefixed type, unlike the labels,
    ''' group boxes, list boxes and buttons declared around them.
    ''' </summary>
    Friend WithEvents tabPage_CustomSearch As TabPage
    Friend WithEvents tabPage_CloseCall As TabPage
    ''' <summary>
    ''' The field's type is ComboBox_PF. Assigning a control of an unrelated type fails to compile
    ''' under Option Strict, and otherwise throws InvalidCastException at run time.
    ''' </summary>
    Friend WithEvents combo_CloseCallMode As ComboBox_PF
    Friend WithEvents groupBox17 As DMGroupBox
    Friend WithEvents chkListBox_CloseCallBands As DMCheckedListBox
    Friend WithEvents groupBox14 As DMGroupBox
    ''' <summary>
    ''' These five combo names share the exact spellings of the five Clsoe Items fields. For
    ''' example, combo_ClsoeCallAlertLightPatten matches ClsoeCallAlertLightPattenItems1.
    ''' </summary>
    Friend WithEvents combo_ClsoeCallAlertToneVolume As ComboBox_PF
    Friend WithEvents combo_ClsoeCallAlertLightPatten As ComboBox_PF
    Friend WithEvents combo_ClsoeCallAlertPauseTime As ComboBox_PF
    Friend WithEvents combo_ClsoeCallAlertToneType As ComboBox_PF
    Friend WithEvents combo_ClsoeCallAlertTLightColor As ComboBox_PF
    Friend WithEvents label11 As DMLabel
    Friend WithEvents label12 As DMLabel
    Friend WithEvents label_PauseTime As DMLabel
    Friend WithEvents label14 As DMLabel
    Friend WithEvents label13 As DMLabel
    Friend WithEvents label10 As DMLabel
    Friend WithEvents tabPage_WX As TabPage
    Friend WithEvents groupBox25 As DMGroupBox
    ''' <summary>
    ''' With the naming rule below, weather entry 4 uses TextBox_WxName4 plus TextBox_WxFips4_1
    ''' through TextBox_WxFips4_8, which is nine text boxes for one entry.
    ''' </summary>
    Friend WithEvents TextBox_WxName4 As TextBox_PF
    Friend WithEvents label37 As DMLabel
    ''' <summary>
    ''' Weather entries use TextBox_WxName0 to TextBox_WxName4 plus TextBox_WxFips{entry}_{slot},
    ''' where entry runs 0–4 (zero-based) and slot runs 1–8 (one-based). That makes 5 × 8 = 40 code
    ''' boxes; for example, entry 3 slot 1 is TextBox_WxFips3_1.
    ''' </summary>
    Friend WithEvents TextBox_WxFips0_3 As TextBox_PF
    ''' <summary>
    ''' Entries 0 and 4 are interleaved here, and the slots are out of sequence. Finding a box by
    ''' its full name is more reliable than reading down the list.
    ''' </summary>
    Friend WithEvents TextBox_WxFips4_8 As TextBox_PF
    Friend WithEvents TextBox_WxFips0_4 As TextBox_PF
    Friend WithEvents TextBox_WxFips4_7 As TextBox_PF
    Friend WithEvents TextBox_WxFips0_2 As TextBox_PF
    Friend WithEvents TextBox_WxFips4_6 As TextBox_PF
    Friend WithEvents TextBox_WxFips0_5 As TextBox_PF
    Friend WithEvents TextBox_WxFips4_1 As TextBox_PF
    Friend WithEvents label38 As DMLabel
    Friend WithEvents TextBox_WxFips4_5 As TextBox_PF
    Friend WithEvents TextBox_WxFips0_1 As TextBox_PF
    Friend WithEvents TextBox_WxFips4_2 As TextBox_PF
    Friend WithEvents label55 As DMLabel
    Friend WithEvents TextBox_WxFips4_4 As TextBox_PF
    Friend WithEvents TextBox_WxFips0_6 As TextBox_PF
    Friend WithEvents TextBox_WxFips4_3 As TextBox_PF
    Friend WithEvents label56 As DMLabel
    Friend WithEvents TextBox_WxName3 As TextBox_PF
    Friend WithEvents label60 As DMLabel
    Friend WithEvents TextBox_WxFips0_7 As TextBox_PF
    Friend WithEvents TextBox_WxFips3_8 As TextBox_PF
    Friend WithEvents label61 As DMLabel
    Friend WithEvents TextBox_WxFips3_7 As TextBox_PF
    Friend WithEvents TextBox_WxFips0_8 As TextBox_PF
    Friend WithEvents TextBox_WxFips3_6 As TextBox_PF
    Friend WithEvents label67 As DMLabel
    Friend WithEvents TextBox_WxFips3_1 As TextBox_PF
    Friend WithEvents label68 As DMLabel
    Friend WithEvents TextBox_WxFips3_5 As TextBox_PF
    Friend WithEvents label69 As DMLabel
    Friend WithEvents TextBox_WxFips3_2 As TextBox_PF
    Friend WithEvents TextBox_WxFips3_4 As TextBox_PF
    Friend WithEvents TextBox_WxName0 As TextBox_PF
    Friend WithEvents TextBox_WxFips3_3 As TextBox_PF
    Friend WithEvents TextBox_WxFips1_3 As TextBox_PF
    Friend WithEvents TextBox_WxName2 As TextBox_PF
    Friend WithEvents TextBox_WxFips1_4 As TextBox_PF
    Friend WithEvents TextBox_WxFips1_2 As TextBox_PF
    Friend WithEvents TextBox_WxFips2_8 As TextBox_PF
    Friend WithEvents TextBox_WxFips1_5 As TextBox_PF
    Friend WithEvents TextBox_WxFips2_7 As TextBox_PF
    Friend WithEvents TextBox_WxFips1_1 As TextBox_PF
    Friend WithEvents TextBox_WxFips2_6 As TextBox_PF
    Friend WithEvents TextBox_WxFips1_6 As TextBox_PF
    Friend WithEvents TextBox_WxFips2_1 As TextBox_PF
    Friend WithEvents label46 As DMLabel
    Friend WithEvents label42 As DMLabel
    Friend WithEvents label41 As DMLabel
    Friend WithEvents label40 As DMLabel
    Friend WithEvents label39 As DMLabel
    ''' <summary>
    ''' Prefix order differs between controls. ComboBox_GlobalAttenuator puts the type first, while
    ''' HeadphoneLROutput_Combobox and CurrentRange_ComboBox put it last, so a search by one pattern
    ''' misses the others.
    ''' </summary>
    Friend WithEvents ComboBox_GlobalAttenuator As ComboBox_PF
    Friend WithEvents groupBox_Systems As DMGroupBox
    Friend WithEvents listBox_Systems As DMListBox
    ''' <summary>
    ''' The three TP3 buttons are declared in the order 2, 3, 1. Their numbers come only from their
    ''' names.
    ''' </summary>
    Friend WithEvents GroupBox_TP3_1 As DMGroupBox
    Friend WithEvents Button_TP3_2 As DMButton
    Friend WithEvents Button_TP3_3 As DMButton
    Friend WithEvents Button_TP3_1 As DMButton
    ''' <summary>
    ''' One hundred check boxes with two-digit suffixes 00–99, declared in pairs from both ends (00,
    ''' 99, 01, 98 …). Any name built from a number needs padding: 7 becomes CheckBox_TP3_07.
    ''' Declaration order sets neither layout nor tab order.
    ''' </summary>
    Friend WithEvents CheckBox_TP3_00 As DMCheckBox
    ''' <summary>
    ''' Each declared pair has suffixes that add up to 99: 00 with 99, 07 with 92, and 30 with 69.
    ''' </summary>
    Friend WithEvents CheckBox_TP3_99 As DMCheckBox
    Friend WithEvents CheckBox_TP3_01 As DMCheckBox
    Friend WithEvents CheckBox_TP3_98 As DMCheckBox
    Friend WithEvents CheckBox_TP3_02 As DMCheckBox
    Friend WithEvents CheckBox_TP3_97 As DMCheckBox
    Friend WithEvents CheckBox_TP3_03 As DMCheckBox
    Friend WithEvents CheckBox_TP3_96 As DMCheckBox
    Friend WithEvents CheckBox_TP3_04 As DMCheckBox
    Friend WithEvents CheckBox_TP3_95 As DMCheckBox
    Friend WithEvents CheckBox_TP3_05 As DMCheckBox
    Friend WithEvents CheckBox_TP3_94 As DMCheckBox
    Friend WithEvents CheckBox_TP3_06 As DMCheckBox
    Friend WithEvents CheckBox_TP3_93 As DMCheckBox
    Friend WithEvents CheckBox_TP3_07 As DMCheckBox
    Friend WithEvents CheckBox_TP3_92 As DMCheckBox
    Friend WithEvents CheckBox_TP3_08 As DMCheckBox
    Friend WithEvents CheckBox_TP3_91 As DMCheckBox
    Friend WithEvents CheckBox_TP3_09 As DMCheckBox
    Friend WithEvents CheckBox_TP3_90 As DMCheckBox
    Friend WithEvents CheckBox_TP3_10 As DMCheckBox
    Friend WithEvents CheckBox_TP3_89 As DMCheckBox
    Friend WithEvents CheckBox_TP3_11 As DMCheckBox
    Friend WithEvents CheckBox_TP3_88 As DMCheckBox
    Friend WithEvents CheckBox_TP3_12 As DMCheckBox
    Friend WithEvents CheckBox_TP3_87 As DMCheckBox
    Friend WithEvents CheckBox_TP3_13 As DMCheckBox
    Friend WithEvents CheckBox_TP3_86 As DMCheckBox
    Friend WithEvents CheckBox_TP3_14 As DMCheckBox
    Friend WithEvents CheckBox_TP3_85 As DMCheckBox
    Friend WithEvents CheckBox_TP3_15 As DMCheckBox
    Friend WithEvents CheckBox_TP3_84 As DMCheckBox
    Friend WithEvents CheckBox_TP3_16 As DMCheckBox
    Friend WithEvents CheckBox_TP3_83 As DMCheckBox
    Friend WithEvents CheckBox_TP3_17 As DMCheckBox
    Friend WithEvents CheckBox_TP3_82 As DMCheckBox
    Friend WithEvents CheckBox_TP3_18 As DMCheckBox
    Friend WithEvents CheckBox_TP3_81 As DMCheckBox
    Friend WithEvents CheckBox_TP3_19 As DMCheckBox
    Friend WithEvents CheckBox_TP3_80 As DMCheckBox
    Friend WithEvents CheckBox_TP3_20 As DMCheckBox
    Friend WithEvents CheckBox_TP3_79 As DMCheckBox
    Friend WithEvents CheckBox_TP3_21 As DMCheckBox
    Friend WithEvents CheckBox_TP3_78 As DMCheckBox
    Friend WithEvents CheckBox_TP3_22 As DMCheckBox
    Friend WithEvents CheckBox_TP3_77 As DMCheckBox
    Friend WithEvents CheckBox_TP3_23 As DMCheckBox
    Friend WithEvents CheckBox_TP3_76 As DMCheckBox
    Friend WithEvents CheckBox_TP3_24 As DMCheckBox
    Friend WithEvents CheckBox_TP3_75 As DMCheckBox
    Friend WithEvents CheckBox_TP3_25 As DMCheckBox
    Friend WithEvents CheckBox_TP3_74 As DMCheckBox
    Friend WithEvents CheckBox_TP3_26 As DMCheckBox
    Friend WithEvents CheckBox_TP3_73 As DMCheckBox
    Friend WithEvents CheckBox_TP3_27 As DMCheckBox
    Friend WithEvents CheckBox_TP3_72 As DMCheckBox
    Friend WithEvents CheckBox_TP3_28 As DMCheckBox
    Friend WithEvents CheckBox_TP3_71 As DMCheckBox
    Friend WithEvents CheckBox_TP3_29 As DMCheckBox
    Friend WithEvents CheckBox_TP3_70 As DMCheckBox
    Friend WithEvents CheckBox_TP3_30 As DMCheckBox
    Friend WithEvents CheckBox_TP3_69 As DMCheckBox
    Friend WithEvents CheckBox_TP3_31 As DMCheckBox
    ''' <summary>
    ''' Menu items are WithEvents like the other controls, so a Click handler can bind with a clause
    ''' such as Handles ScannerReadToolStripMenuItem.Click.
    ''' </summary>
    Friend WithEvents ScannerReadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ScannerWriteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tabPage_DisplayCustomizer As TabPage
    Friend WithEvents TestOpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DarkModeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TabControlDisplayCustomizer1 As TabControlDisplayCustomizer
    Friend WithEvents Button16 As DMButton
    Friend WithEvents Label84 As DMLabel
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents FTPScannerReadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FTPScannerWriteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Test1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DmLabel2 As DMLabel
    Friend WithEvents DmGroupBox1 As DMGroupBox
    ''' <summary>
    ''' VB identifiers ignore case, so HeadphoneLROutput_Combobox and HeadphoneLROutput_ComboBox
    ''' name the same field. A second declaration differing only in case is a duplicate and does not
    ''' compile.
    ''' </summary>
    Friend WithEvents HeadphoneLROutput_Combobox As ComboBox_PF
    Friend WithEvents GpsFunction_ComboBox As ComboBox_PF
    Friend WithEvents DmLabel4 As DMLabel
    Friend WithEvents ComputerLocationButton As DMButton
    Friend WithEvents GoogleMapCurrentLocationButton As DMButton
    ''' <summary>
    ''' The field is declared as DataGridView_Poi rather than a base grid type, so members that type
    ''' adds are reached directly without a cast.
    ''' </summary>
    Friend WithEvents DGV_Poi As DataGridView_Poi
    Friend WithEvents GoogleMapAllLocationsButton As DMButton
    Friend WithEvents DmLabel7 As DMLabel
    Friend WithEvents Label77 As DMLabel
    ''' <summary>
    ''' This check box uses CheckBox_PF, while the TP3 check boxes use DMCheckBox. A TypeOf test for
    ''' one type does not match the other unless one derives from the other.
    ''' </summary>
    Friend WithEvents MonitorHpdb_CheckBox As CheckBox_PF
    Friend WithEvents DmButton2 As DMButton
    Friend WithEvents DmButton3 As DMButton
    Friend WithEvents DmButton4 As DMButton
    ''' <summary>
    ''' In Windows Forms, radio buttons that share one parent container check exclusively. These two
    ''' must stay in the same container to act as a single choice.
    ''' </summary>
    Friend WithEvents DMRadioButton2 As DMRadioButton
    ''' <summary>
    ''' DMRadioButton2 is declared before DMRadioButton1. Which one starts checked depends on their
    ''' Checked settings, not on this order.
    ''' </summary>
    Friend WithEvents DMRadioButton1 As DMRadioButton
    Friend WithEvents DmLabel3 As DMLabel
    Friend WithEvents CurrentRange_ComboBox As ComboBox_PF
    ''' <summary>
    ''' None of the WithEvents fields has an initializer, so each is Nothing until a control is
    ''' assigned. Handles clauses on a field stay inert until then and start receiving events once
    ''' the assignment runs.
    ''' </summary>
    Friend WithEvents AddressButton As DMButton

#End Region

End Class
