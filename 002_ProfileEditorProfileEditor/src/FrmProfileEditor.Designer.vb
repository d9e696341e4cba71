Partial Class FrmProfileEditor
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New Profile_Editor.DMMenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New Profile_Editor.DMToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New Profile_Editor.DMToolStripSeparator()
        Me.MruToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MruToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MruToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MruToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MruToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New Profile_Editor.DMToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScannerReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScannerWriteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPScannerReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPScannerWriteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScannerTypeToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.ScannerTypeToolStripMenuItem = New Profile_Editor.DMToolStripComboBox()
        Me.DarkModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabControl1 = New Profile_Editor.DMTabControl()
        Me.tabPage_ScanSelection = New System.Windows.Forms.TabPage()
        Me.DGV_ScanSelection = New Profile_Editor.DataGridView_ScanSelection()
        Me.DmLabel2 = New Profile_Editor.DMLabel()
        Me.Label77 = New Profile_Editor.DMLabel()
        Me.groupBox1 = New Profile_Editor.DMGroupBox()
        Me.DmLabel1 = New Profile_Editor.DMLabel()
        Me.DmButton1 = New Profile_Editor.DMButton()
        Me.ChangeFolder_Button = New Profile_Editor.DMButton()
        Me.TextBoxFavoritesFolder = New Profile_Editor.DMTextBox()
        Me.Label76 = New Profile_Editor.DMLabel()
        Me.MonitorSws_CheckBox = New Profile_Editor.CheckBox_PF()
        Me.MonitorHpdb_CheckBox = New Profile_Editor.CheckBox_PF()
        Me.tabPage_ServiceTypes = New System.Windows.Forms.TabPage()
        Me.Button6 = New Profile_Editor.DMButton()
        Me.Button5 = New Profile_Editor.DMButton()
        Me.Button4 = New Profile_Editor.DMButton()
        Me.Button3 = New Profile_Editor.DMButton()
        Me.Button2 = New Profile_Editor.DMButton()
        Me.Button1 = New Profile_Editor.DMButton()
        Me.DmLabel6 = New Profile_Editor.DMLabel()
        Me.DmLabel5 = New Profile_Editor.DMLabel()
        Me.CustomFuncTag_CheckedListBox = New Profile_Editor.DMCheckedListBox()
        Me.FuncTag_CheckedListBox = New Profile_Editor.DMCheckedListBox()
        Me.tabPage_Location = New System.Windows.Forms.TabPage()
        Me.DGV_Poi = New Profile_Editor.DataGridView_Poi()
        Me.GoogleMapAllLocationsButton = New Profile_Editor.DMButton()
        Me.groupBox3 = New Profile_Editor.DMGroupBox()
        Me.GpsFunction_ComboBox = New Profile_Editor.ComboBox_PF()
        Me.DmLabel4 = New Profile_Editor.DMLabel()
        Me.GpsBps_ComboBox = New Profile_Editor.ComboBox_PF()
        Me.GpsFormat_ComboBox = New Profile_Editor.ComboBox_PF()
        Me.label6 = New Profile_Editor.DMLabel()
        Me.label4 = New Profile_Editor.DMLabel()
        Me.Label25 = New Profile_Editor.DMLabel()
        Me.groupBox2 = New Profile_Editor.DMGroupBox()
        Me.GoogleMapCurrentLocationButton = New Profile_Editor.DMButton()
        Me.ComputerLocationButton = New Profile_Editor.DMButton()
        Me.EnterZip_Button = New Profile_Editor.DMButton()
        Me.RemovePoi_Button = New Profile_Editor.DMButton()
        Me.RecallPoi_Button = New Profile_Editor.DMButton()
        Me.AppendPoi_Button = New Profile_Editor.DMButton()
        Me.label1 = New Profile_Editor.DMLabel()
        Me.CurrentRange_ComboBox = New Profile_Editor.ComboBox_PF()
        Me.label3 = New Profile_Editor.DMLabel()
        Me.CurrentLongitude_TextBox = New Profile_Editor.TextBoxLocation_PF()
        Me.label2 = New Profile_Editor.DMLabel()
        Me.CurrentLatitude_TextBox = New Profile_Editor.TextBoxLocation_PF()
        Me.tabPage_SearchCommon = New System.Windows.Forms.TabPage()
        Me.groupBox12 = New Profile_Editor.DMGroupBox()
        Me.button_GlobalAvoids = New Profile_Editor.DMButton()
        Me.groupBox10 = New Profile_Editor.DMGroupBox()
        Me.Label84 = New Profile_Editor.DMLabel()
        Me.ComboBox_SrchKey3 = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_SrchKey2 = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_SrchKey1 = New Profile_Editor.ComboBox_PF()
        Me.label17 = New Profile_Editor.DMLabel()
        Me.label15 = New Profile_Editor.DMLabel()
        Me.groupBox20 = New Profile_Editor.DMGroupBox()
        Me.ComboBox_SrchClo_Delay = New Profile_Editor.ComboBox_PF()
        Me.label22 = New Profile_Editor.DMLabel()
        Me.ComboBox_SrchCloP25Treshold = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_SrchCloP25TresholMode = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_SrchCloP25Wating = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_SrchCloDAgc = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_SrchCloAAgc = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_SrchClo_Modulation = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_SrchCloAttenuator = New Profile_Editor.ComboBox_PF()
        Me.label8 = New Profile_Editor.DMLabel()
        Me.label9 = New Profile_Editor.DMLabel()
        Me.label43 = New Profile_Editor.DMLabel()
        Me.label59 = New Profile_Editor.DMLabel()
        Me.label47 = New Profile_Editor.DMLabel()
        Me.label58 = New Profile_Editor.DMLabel()
        Me.label57 = New Profile_Editor.DMLabel()
        Me.groupBox19 = New Profile_Editor.DMGroupBox()
        Me.comboBox_SrchClo_R836Filter = New Profile_Editor.ComboBox_PF()
        Me.Label25_ = New Profile_Editor.DMLabel()
        Me.ComboBox_RepeaterFind = New Profile_Editor.ComboBox_PF()
        Me.label7 = New Profile_Editor.DMLabel()
        Me.tabPage_BroadcastScreen = New System.Windows.Forms.TabPage()
        Me.groupBox23 = New Profile_Editor.DMGroupBox()
        Me.Button7 = New Profile_Editor.DMButton()
        Me.Button8 = New Profile_Editor.DMButton()
        Me.CheckBox_BcsBand9 = New Profile_Editor.CheckBox_PF()
        Me.CheckBox_BcsBand8 = New Profile_Editor.CheckBox_PF()
        Me.CheckBox_BcsBand7 = New Profile_Editor.CheckBox_PF()
        Me.CheckBox_BcsBand6 = New Profile_Editor.CheckBox_PF()
        Me.CheckBox_BcsBand5 = New Profile_Editor.CheckBox_PF()
        Me.CheckBox_BcsBand4 = New Profile_Editor.CheckBox_PF()
        Me.CheckBox_BcsBand3 = New Profile_Editor.CheckBox_PF()
        Me.CheckBox_BcsBand2 = New Profile_Editor.CheckBox_PF()
        Me.CheckBox_BcsBand1 = New Profile_Editor.CheckBox_PF()
        Me.CheckBox_BcsBand0 = New Profile_Editor.CheckBox_PF()
        Me.TextBox_BcsUpperBand7 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsUpperBand9 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsUpperBand8 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsUpperBand6 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsUpperBand5 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsUpperBand4 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsUpperBand3 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsUpperBand2 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsUpperBand1 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsLowerBand9 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsLowerBand8 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsLowerBand7 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsLowerBand6 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsLowerBand5 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsLowerBand4 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsLowerBand3 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsLowerBand2 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsLowerBand1 = New Profile_Editor.TextBox_PF()
        Me.label80 = New Profile_Editor.DMLabel()
        Me.label79 = New Profile_Editor.DMLabel()
        Me.TextBox_BcsUpperBand0 = New Profile_Editor.TextBox_PF()
        Me.TextBox_BcsLowerBand0 = New Profile_Editor.TextBox_PF()
        Me.groupBox21 = New Profile_Editor.DMGroupBox()
        Me.Button9 = New Profile_Editor.DMButton()
        Me.Button10 = New Profile_Editor.DMButton()
        Me.checked_ListBroadcastScreen = New Profile_Editor.DMCheckedListBox()
        Me.tabPage_CustomSearch = New System.Windows.Forms.TabPage()
        Me.DGV_CustomSearch = New Profile_Editor.DataGridView_CustomSearch()
        Me.Button12 = New Profile_Editor.DMButton()
        Me.tabPage_CloseCall = New System.Windows.Forms.TabPage()
        Me.combo_CloseCallMode = New Profile_Editor.ComboBox_PF()
        Me.groupBox17 = New Profile_Editor.DMGroupBox()
        Me.Button13 = New Profile_Editor.DMButton()
        Me.Button14 = New Profile_Editor.DMButton()
        Me.chkListBox_CloseCallBands = New Profile_Editor.DMCheckedListBox()
        Me.groupBox14 = New Profile_Editor.DMGroupBox()
        Me.combo_ClsoeCallAlertToneVolume = New Profile_Editor.ComboBox_PF()
        Me.combo_ClsoeCallAlertLightPatten = New Profile_Editor.ComboBox_PF()
        Me.combo_ClsoeCallAlertPauseTime = New Profile_Editor.ComboBox_PF()
        Me.combo_ClsoeCallAlertToneType = New Profile_Editor.ComboBox_PF()
        Me.combo_ClsoeCallAlertTLightColor = New Profile_Editor.ComboBox_PF()
        Me.label11 = New Profile_Editor.DMLabel()
        Me.label12 = New Profile_Editor.DMLabel()
        Me.label_PauseTime = New Profile_Editor.DMLabel()
        Me.label14 = New Profile_Editor.DMLabel()
        Me.label13 = New Profile_Editor.DMLabel()
        Me.label10 = New Profile_Editor.DMLabel()
        Me.tabPage_WX = New System.Windows.Forms.TabPage()
        Me.groupBox25 = New Profile_Editor.DMGroupBox()
        Me.TextBox_WxName4 = New Profile_Editor.TextBox_PF()
        Me.label37 = New Profile_Editor.DMLabel()
        Me.TextBox_WxFips0_3 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips4_8 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips0_4 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips4_7 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips0_2 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips4_6 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips0_5 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips4_1 = New Profile_Editor.TextBox_PF()
        Me.label38 = New Profile_Editor.DMLabel()
        Me.TextBox_WxFips4_5 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips0_1 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips4_2 = New Profile_Editor.TextBox_PF()
        Me.label55 = New Profile_Editor.DMLabel()
        Me.TextBox_WxFips4_4 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips0_6 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips4_3 = New Profile_Editor.TextBox_PF()
        Me.label56 = New Profile_Editor.DMLabel()
        Me.TextBox_WxName3 = New Profile_Editor.TextBox_PF()
        Me.label60 = New Profile_Editor.DMLabel()
        Me.TextBox_WxFips0_7 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips3_8 = New Profile_Editor.TextBox_PF()
        Me.label61 = New Profile_Editor.DMLabel()
        Me.TextBox_WxFips3_7 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips0_8 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips3_6 = New Profile_Editor.TextBox_PF()
        Me.label67 = New Profile_Editor.DMLabel()
        Me.TextBox_WxFips3_1 = New Profile_Editor.TextBox_PF()
        Me.label68 = New Profile_Editor.DMLabel()
        Me.TextBox_WxFips3_5 = New Profile_Editor.TextBox_PF()
        Me.label69 = New Profile_Editor.DMLabel()
        Me.TextBox_WxFips3_2 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips3_4 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxName0 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips3_3 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips1_3 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxName2 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips1_4 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips1_2 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips2_8 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips1_5 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips2_7 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips1_1 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips2_6 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips1_6 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips2_1 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips1_7 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips2_5 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips1_8 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips2_2 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips2_4 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxName1 = New Profile_Editor.TextBox_PF()
        Me.TextBox_WxFips2_3 = New Profile_Editor.TextBox_PF()
        Me.groupBox24 = New Profile_Editor.DMGroupBox()
        Me.ComboBox_WxAAgc = New Profile_Editor.ComboBox_PF()
        Me.label35 = New Profile_Editor.DMLabel()
        Me.ComboBox_WxDelay = New Profile_Editor.ComboBox_PF()
        Me.label33 = New Profile_Editor.DMLabel()
        Me.ComboBox_WxAtt = New Profile_Editor.ComboBox_PF()
        Me.label34 = New Profile_Editor.DMLabel()
        Me.ComboBox_WxPriority = New Profile_Editor.ComboBox_PF()
        Me.label36 = New Profile_Editor.DMLabel()
        Me.tabPage_ToneOut = New System.Windows.Forms.TabPage()
        Me.Button16 = New Profile_Editor.DMButton()
        Me.DGV_ToneOut = New Profile_Editor.DataGridView_ToneOut()
        Me.tabPage_Waterfall = New System.Windows.Forms.TabPage()
        Me.groupBox32 = New Profile_Editor.DMGroupBox()
        Me.label85 = New Profile_Editor.DMLabel()
        Me.label86 = New Profile_Editor.DMLabel()
        Me.comboBox_swfMarkerPosition = New Profile_Editor.ComboBox_PF()
        Me.comboBox_swfMarkerWidth = New Profile_Editor.ComboBox_PF()
        Me.groupBox30 = New Profile_Editor.DMGroupBox()
        Me.label73 = New Profile_Editor.DMLabel()
        Me.Label63 = New Profile_Editor.DMLabel()
        Me.Label64 = New Profile_Editor.DMLabel()
        Me.Label70 = New Profile_Editor.DMLabel()
        Me.Label71 = New Profile_Editor.DMLabel()
        Me.textBox_swfFrequency = New Profile_Editor.TextBox_PF()
        Me.comboBox_swfModulation = New Profile_Editor.ComboBox_PF()
        Me.comboBox_swfStep = New Profile_Editor.ComboBox_PF()
        Me.comboBox_swfSpan = New Profile_Editor.ComboBox_PF()
        Me.groupBox22 = New Profile_Editor.DMGroupBox()
        Me.comboBox_swfRF_Gain = New Profile_Editor.ComboBox_PF()
        Me.label74 = New Profile_Editor.DMLabel()
        Me.button_swfColors = New Profile_Editor.DMButton()
        Me.groupBox31 = New Profile_Editor.DMGroupBox()
        Me.label78 = New Profile_Editor.DMLabel()
        Me.label81 = New Profile_Editor.DMLabel()
        Me.comboBox_swfMaxHold = New Profile_Editor.ComboBox_PF()
        Me.comboBox_swfMaxHoldTime = New Profile_Editor.ComboBox_PF()
        Me.GroupBox26 = New Profile_Editor.DMGroupBox()
        Me.label72 = New Profile_Editor.DMLabel()
        Me.Label75 = New Profile_Editor.DMLabel()
        Me.comboBox_swf_fftDisp = New Profile_Editor.ComboBox_PF()
        Me.comboBox_swf_fftType = New Profile_Editor.ComboBox_PF()
        Me.tabPage_WF_Custom = New System.Windows.Forms.TabPage()
        Me.Button15 = New Profile_Editor.DMButton()
        Me.DGV_CustomWF = New Profile_Editor.DataGridView_CustomWF()
        Me.tabPage_QuickKeys = New System.Windows.Forms.TabPage()
        Me.groupBox_Systems = New Profile_Editor.DMGroupBox()
        Me.Label82 = New Profile_Editor.DMLabel()
        Me.listBox_Systems = New Profile_Editor.DMListBox()
        Me.GroupBox_TP3_1 = New Profile_Editor.DMGroupBox()
        Me.Button_TP3_2 = New Profile_Editor.DMButton()
        Me.Button_TP3_3 = New Profile_Editor.DMButton()
        Me.Button_TP3_1 = New Profile_Editor.DMButton()
        Me.CheckBox_TP3_00 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_99 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_01 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_98 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_02 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_97 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_03 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_96 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_04 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_95 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_05 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_94 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_06 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_93 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_07 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_92 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_08 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_91 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_09 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_90 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_10 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_89 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_11 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_88 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_12 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_87 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_13 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_86 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_14 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_85 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_15 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_84 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_16 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_83 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_17 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_82 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_18 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_81 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_19 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_80 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_20 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_79 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_21 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_78 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_22 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_77 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_23 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_76 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_24 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_75 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_25 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_74 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_26 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_73 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_27 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_72 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_28 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_71 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_29 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_70 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_30 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_69 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_31 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_68 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_32 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_67 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_33 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_66 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_34 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_65 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_35 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_64 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_36 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_63 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_37 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_62 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_38 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_61 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_39 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_60 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_40 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_59 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_41 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_58 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_42 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_57 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_43 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_56 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_44 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_55 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_45 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_54 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_46 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_53 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_47 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_52 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_48 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_51 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_49 = New Profile_Editor.DMCheckBox()
        Me.CheckBox_TP3_50 = New Profile_Editor.DMCheckBox()
        Me.tabPage_Discovery = New System.Windows.Forms.TabPage()
        Me.DGV_Discovery = New Profile_Editor.DataGridView_Discovery()
        Me.toolbar = New Profile_Editor.DMToolStrip()
        Me.dcvryAppend_Button = New System.Windows.Forms.ToolStripButton()
        Me.dcvryRmove_Button = New System.Windows.Forms.ToolStripButton()
        Me.dcvryUp_Button = New System.Windows.Forms.ToolStripButton()
        Me.dcvryDownUp_Button = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.DMRadioButton2 = New Profile_Editor.DMRadioButton()
        Me.DMRadioButton1 = New Profile_Editor.DMRadioButton()
        Me.tabPage_DisplayOptions = New System.Windows.Forms.TabPage()
        Me.groupBox_Dimmers = New Profile_Editor.DMGroupBox()
        Me.Label5 = New Profile_Editor.DMLabel()
        Me.Label87 = New Profile_Editor.DMLabel()
        Me.Label88 = New Profile_Editor.DMLabel()
        Me.comboBox_DimmerH = New Profile_Editor.ComboBox_PF()
        Me.comboBox_DimmerM = New Profile_Editor.ComboBox_PF()
        Me.comboBox_DimmerL = New Profile_Editor.ComboBox_PF()
        Me.groupBox15 = New Profile_Editor.DMGroupBox()
        Me.comboBox_ExternalBacklight = New Profile_Editor.ComboBox_PF()
        Me.comboBox_FlashBacklight = New Profile_Editor.ComboBox_PF()
        Me.comboBox_KeyBacklight = New Profile_Editor.ComboBox_PF()
        Me.label_ExPower = New Profile_Editor.DMLabel()
        Me.label23 = New Profile_Editor.DMLabel()
        Me.label19 = New Profile_Editor.DMLabel()
        Me.ComboBox_LightTimer = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_LightKeypress = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_LightSquelch = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_LightDimmer = New Profile_Editor.ComboBox_PF_Special1()
        Me.label54 = New Profile_Editor.DMLabel()
        Me.label53 = New Profile_Editor.DMLabel()
        Me.label52 = New Profile_Editor.DMLabel()
        Me.label51 = New Profile_Editor.DMLabel()
        Me.groupBox4 = New Profile_Editor.DMGroupBox()
        Me.Owners4_TextBox = New Profile_Editor.TextBox_PF()
        Me.Owners3_TextBox = New Profile_Editor.TextBox_PF()
        Me.Owners2_TextBox = New Profile_Editor.TextBox_PF()
        Me.Owners1_TextBox = New Profile_Editor.TextBox_PF()
        Me.groupBox5 = New Profile_Editor.DMGroupBox()
        Me.comboBox_Disp_BWC_mode = New Profile_Editor.ComboBox_PF()
        Me.Label18 = New Profile_Editor.DMLabel()
        Me.ComboBox_DisplayMode = New Profile_Editor.ComboBox_PF()
        Me.TgidEdacs_ComboBox = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_LcdContrast = New Profile_Editor.ComboBox_PF()
        Me.label50 = New Profile_Editor.DMLabel()
        Me.label49 = New Profile_Editor.DMLabel()
        Me.label48 = New Profile_Editor.DMLabel()
        Me.ComboBox_UpsideDown = New Profile_Editor.ComboBox_PF()
        Me.TgidMot_ComboBox = New Profile_Editor.ComboBox_PF()
        Me.label21 = New Profile_Editor.DMLabel()
        Me.label20 = New Profile_Editor.DMLabel()
        Me.ComboBox_3LinrMode = New Profile_Editor.ComboBox_PF()
        Me.label16 = New Profile_Editor.DMLabel()
        Me.tabPageBandDefaults = New System.Windows.Forms.TabPage()
        Me.Button11 = New Profile_Editor.DMButton()
        Me.DGV_BandDefaults = New Profile_Editor.DataGridView_BandDefaults()
        Me.tabPage_Miscellaneous = New System.Windows.Forms.TabPage()
        Me.DmGroupBox1 = New Profile_Editor.DMGroupBox()
        Me.DmLabel3 = New Profile_Editor.DMLabel()
        Me.HeadphoneLROutput_Combobox = New Profile_Editor.ComboBox_PF()
        Me.groupBox18 = New Profile_Editor.DMGroupBox()
        Me.button_IfExchange = New Profile_Editor.DMButton()
        Me.groupBox16 = New Profile_Editor.DMGroupBox()
        Me.groupBox13 = New Profile_Editor.DMGroupBox()
        Me.TextBox_BatteryAlertInterval = New Profile_Editor.TextBox_PF()
        Me.label28 = New Profile_Editor.DMLabel()
        Me.label29 = New Profile_Editor.DMLabel()
        Me.ComboBox_BatteryAlertVolume = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_BatteryAlertTone = New Profile_Editor.ComboBox_PF()
        Me.label31 = New Profile_Editor.DMLabel()
        Me.ComboBox_BatterySave = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_SystemSquelch = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_SystemVolume = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_KeyLock = New Profile_Editor.ComboBox_PF()
        Me.label66 = New Profile_Editor.DMLabel()
        Me.label65 = New Profile_Editor.DMLabel()
        Me.label24 = New Profile_Editor.DMLabel()
        Me.label45 = New Profile_Editor.DMLabel()
        Me.groupBox9 = New Profile_Editor.DMGroupBox()
        Me.label32 = New Profile_Editor.DMLabel()
        Me.RelayDuration_ComboBox = New Profile_Editor.ComboBox_PF()
        Me.groupBox11 = New Profile_Editor.DMGroupBox()
        Me.label26 = New Profile_Editor.DMLabel()
        Me.label27 = New Profile_Editor.DMLabel()
        Me.TimeZone_ComboBox = New Profile_Editor.ComboBox_PF()
        Me.SummerTime_ComboBox = New Profile_Editor.ComboBox_PF()
        Me.groupBox6 = New Profile_Editor.DMGroupBox()
        Me.combo_AudioOffTime = New Profile_Editor.ComboBox_PF()
        Me.Label30 = New Profile_Editor.DMLabel()
        Me.comboBox_GlobalAutoFilter = New Profile_Editor.ComboBox_PF()
        Me.Label44 = New Profile_Editor.DMLabel()
        Me.comboBox_SiteNac = New Profile_Editor.ComboBox_PF()
        Me.Label62 = New Profile_Editor.DMLabel()
        Me.ComboBox_GlobalAttenuator = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_KeyBeep = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_PriorityMaxChannels = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_PriorityInterval = New Profile_Editor.ComboBox_PF()
        Me.ComboBox_PriorityScanMode = New Profile_Editor.ComboBox_PF()
        Me.label46 = New Profile_Editor.DMLabel()
        Me.label42 = New Profile_Editor.DMLabel()
        Me.label41 = New Profile_Editor.DMLabel()
        Me.label40 = New Profile_Editor.DMLabel()
        Me.label39 = New Profile_Editor.DMLabel()
        Me.tabPage_DisplayCustomizer = New System.Windows.Forms.TabPage()
        Me.TabControlDisplayCustomizer1 = New Profile_Editor.TabControlDisplayCustomizer()
        Me.tabPageColorSortTest = New System.Windows.Forms.TabPage()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.object_b75fe8f5_6274_4853_b35f_79a2146468b9 = New Profile_Editor.DMLabel()
        Me.DmButton2 = New Profile_Editor.DMButton()
        Me.DmButton3 = New Profile_Editor.DMButton()
        Me.DmButton4 = New Profile_Editor.DMButton()
        Me.AddressButton = New Profile_Editor.DMButton()
        Me.MenuStrip1.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.tabPage_ScanSelection.SuspendLayout()
        CType(Me.DGV_ScanSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox1.SuspendLayout()
        Me.tabPage_ServiceTypes.SuspendLayout()
        Me.tabPage_Location.SuspendLayout()
        CType(Me.DGV_Poi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox3.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        Me.tabPage_SearchCommon.SuspendLayout()
        Me.groupBox12.SuspendLayout()
        Me.groupBox10.SuspendLayout()
        Me.groupBox20.SuspendLayout()
        Me.groupBox19.SuspendLayout()
        Me.tabPage_BroadcastScreen.SuspendLayout()
        Me.groupBox23.SuspendLayout()
        Me.groupBox21.SuspendLayout()
        Me.tabPage_CustomSearch.SuspendLayout()
        CType(Me.DGV_CustomSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPage_CloseCall.SuspendLayout()
        Me.groupBox17.SuspendLayout()
        Me.groupBox14.SuspendLayout()
        Me.tabPage_WX.SuspendLayout()
        Me.groupBox25.SuspendLayout()
        Me.groupBox24.SuspendLayout()
        Me.tabPage_ToneOut.SuspendLayout()
        CType(Me.DGV_ToneOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPage_Waterfall.SuspendLayout()
        Me.groupBox32.SuspendLayout()
        Me.groupBox30.SuspendLayout()
        Me.groupBox22.SuspendLayout()
        Me.groupBox31.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.tabPage_WF_Custom.SuspendLayout()
        CType(Me.DGV_CustomWF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPage_QuickKeys.SuspendLayout()
        Me.groupBox_Systems.SuspendLayout()
        Me.GroupBox_TP3_1.SuspendLayout()
        Me.tabPage_Discovery.SuspendLayout()
        CType(Me.DGV_Discovery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolbar.SuspendLayout()
        Me.tabPage_DisplayOptions.SuspendLayout()
        Me.groupBox_Dimmers.SuspendLayout()
        Me.groupBox15.SuspendLayout()
        Me.groupBox4.SuspendLayout()
        Me.groupBox5.SuspendLayout()
        Me.tabPageBandDefaults.SuspendLayout()
        CType(Me.DGV_BandDefaults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPage_Miscellaneous.SuspendLayout()
        Me.DmGroupBox1.SuspendLayout()
        Me.groupBox18.SuspendLayout()
        Me.groupBox16.SuspendLayout()
        Me.groupBox13.SuspendLayout()
        Me.groupBox9.SuspendLayout()
        Me.groupBox11.SuspendLayout()
        Me.groupBox6.SuspendLayout()
        Me.tabPage_DisplayCustomizer.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Menu
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ScannerReadToolStripMenuItem, Me.ScannerWriteToolStripMenuItem, Me.FTPScannerReadToolStripMenuItem, Me.FTPScannerWriteToolStripMenuItem, Me.ScannerTypeToolStripLabel, Me.ScannerTypeToolStripMenuItem, Me.DarkModeToolStripMenuItem, Me.TestSaveToolStripMenuItem, Me.TestOpenToolStripMenuItem, Me.Test1ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1840, 27)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator1, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator2, Me.MruToolStripMenuItem1, Me.MruToolStripMenuItem2, Me.MruToolStripMenuItem3, Me.MruToolStripMenuItem4, Me.MruToolStripMenuItem5, Me.ToolStripSeparator3, Me.ToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 23)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.NoShowLine = False
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(160, 6)
        Me.ToolStripSeparator1.Text1 = ""
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.NoShowLine = False
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(160, 6)
        Me.ToolStripSeparator2.Text1 = ""
        '
        'MruToolStripMenuItem1
        '
        Me.MruToolStripMenuItem1.Name = "MruToolStripMenuItem1"
        Me.MruToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.MruToolStripMenuItem1.Text = "&1"
        '
        'MruToolStripMenuItem2
        '
        Me.MruToolStripMenuItem2.Name = "MruToolStripMenuItem2"
        Me.MruToolStripMenuItem2.Size = New System.Drawing.Size(163, 22)
        Me.MruToolStripMenuItem2.Text = "&2"
        '
        'MruToolStripMenuItem3
        '
        Me.MruToolStripMenuItem3.Name = "MruToolStripMenuItem3"
        Me.MruToolStripMenuItem3.Size = New System.Drawing.Size(163, 22)
        Me.MruToolStripMenuItem3.Text = "&3"
        '
        'MruToolStripMenuItem4
        '
        Me.MruToolStripMenuItem4.Name = "MruToolStripMenuItem4"
        Me.MruToolStripMenuItem4.Size = New System.Drawing.Size(163, 22)
        Me.MruToolStripMenuItem4.Text = "&4"
        '
        'MruToolStripMenuItem5
        '
        Me.MruToolStripMenuItem5.Name = "MruToolStripMenuItem5"
        Me.MruToolStripMenuItem5.Size = New System.Drawing.Size(163, 22)
        Me.MruToolStripMenuItem5.Text = "&5"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AutoSize = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.NoShowLine = False
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(160, 6)
        Me.ToolStripSeparator3.Text1 = ""
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripMenuItem1.Text = "Exit Profile Editor"
        '
        'ScannerReadToolStripMenuItem
        '
        Me.ScannerReadToolStripMenuItem.Name = "ScannerReadToolStripMenuItem"
        Me.ScannerReadToolStripMenuItem.Size = New System.Drawing.Size(90, 23)
        Me.ScannerReadToolStripMenuItem.Text = "Scanner Read"
        '
        'ScannerWriteToolStripMenuItem
        '
        Me.ScannerWriteToolStripMenuItem.Name = "ScannerWriteToolStripMenuItem"
        Me.ScannerWriteToolStripMenuItem.Size = New System.Drawing.Size(92, 23)
        Me.ScannerWriteToolStripMenuItem.Text = "Scanner Write"
        '
        'FTPScannerReadToolStripMenuItem
        '
        Me.FTPScannerReadToolStripMenuItem.Name = "FTPScannerReadToolStripMenuItem"
        Me.FTPScannerReadToolStripMenuItem.Size = New System.Drawing.Size(113, 23)
        Me.FTPScannerReadToolStripMenuItem.Text = "FTP Scanner Read"
        '
        'FTPScannerWriteToolStripMenuItem
        '
        Me.FTPScannerWriteToolStripMenuItem.Name = "FTPScannerWriteToolStripMenuItem"
        Me.FTPScannerWriteToolStripMenuItem.Size = New System.Drawing.Size(115, 23)
        Me.FTPScannerWriteToolStripMenuItem.Text = "FTP Scanner Write"
        '
        'ScannerTypeToolStripLabel
        '
        Me.ScannerTypeToolStripLabel.Name = "ScannerTypeToolStripLabel"
        Me.ScannerTypeToolStripLabel.Size = New System.Drawing.Size(101, 20)
        Me.ScannerTypeToolStripLabel.Text = "      Scanner Type  "
        '
        'ScannerTypeToolStripMenuItem
        '
        Me.ScannerTypeToolStripMenuItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ScannerTypeToolStripMenuItem.Items.AddRange(New Object() {"BCD436HP", "BCD536HP", "SDS100", "SDS150", "SDS200", "SDS100E", "SDS200E", "UBCD3600XLT", "USDS100", "UBCD436PT", "UBCD536PT"})
        Me.ScannerTypeToolStripMenuItem.Name = "ScannerTypeToolStripMenuItem"
        Me.ScannerTypeToolStripMenuItem.Size = New System.Drawing.Size(121, 23)
        '
        'DarkModeToolStripMenuItem
        '
        Me.DarkModeToolStripMenuItem.CheckOnClick = True
        Me.DarkModeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DarkModeToolStripMenuItem.Name = "DarkModeToolStripMenuItem"
        Me.DarkModeToolStripMenuItem.Size = New System.Drawing.Size(86, 23)
        Me.DarkModeToolStripMenuItem.Text = "   &Dark Mode"
        Me.DarkModeToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TestSaveToolStripMenuItem
        '
        Me.TestSaveToolStripMenuItem.Name = "TestSaveToolStripMenuItem"
        Me.TestSaveToolStripMenuItem.Size = New System.Drawing.Size(67, 23)
        Me.TestSaveToolStripMenuItem.Text = "Test Save"
        '
        'TestOpenToolStripMenuItem
        '
        Me.TestOpenToolStripMenuItem.Name = "TestOpenToolStripMenuItem"
        Me.TestOpenToolStripMenuItem.Size = New System.Drawing.Size(72, 23)
        Me.TestOpenToolStripMenuItem.Text = "Test Open"
        '
        'Test1ToolStripMenuItem
        '
        Me.Test1ToolStripMenuItem.Name = "Test1ToolStripMenuItem"
        Me.Test1ToolStripMenuItem.Size = New System.Drawing.Size(49, 23)
        Me.Test1ToolStripMenuItem.Text = "Test 1"
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.tabPage_ScanSelection)
        Me.tabControl1.Controls.Add(Me.tabPage_ServiceTypes)
        Me.tabControl1.Controls.Add(Me.tabPage_Location)
        Me.tabControl1.Controls.Add(Me.tabPage_SearchCommon)
        Me.tabControl1.Controls.Add(Me.tabPage_BroadcastScreen)
        Me.tabControl1.Controls.Add(Me.tabPage_CustomSearch)
        Me.tabControl1.Controls.Add(Me.tabPage_CloseCall)
        Me.tabControl1.Controls.Add(Me.tabPage_WX)
        Me.tabControl1.Controls.Add(Me.tabPage_ToneOut)
        Me.tabControl1.Controls.Add(Me.tabPage_Waterfall)
        Me.tabControl1.Controls.Add(Me.tabPage_WF_Custom)
        Me.tabControl1.Controls.Add(Me.tabPage_QuickKeys)
        Me.tabControl1.Controls.Add(Me.tabPage_Discovery)
        Me.tabControl1.Controls.Add(Me.tabPage_DisplayOptions)
        Me.tabControl1.Controls.Add(Me.tabPageBandDefaults)
        Me.tabControl1.Controls.Add(Me.tabPage_Miscellaneous)
        Me.tabControl1.Controls.Add(Me.tabPage_DisplayCustomizer)
        Me.tabControl1.Controls.Add(Me.tabPageColorSortTest)
        Me.tabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControl1.Location = New System.Drawing.Point(0, 27)
        Me.tabControl1.Multiline = True
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(1840, 864)
        Me.tabControl1.TabIndex = 1
        '
        'tabPage_ScanSelection
        '
        Me.tabPage_ScanSelection.AutoScroll = True
        Me.tabPage_ScanSelection.Controls.Add(Me.DGV_ScanSelection)
        Me.tabPage_ScanSelection.Controls.Add(Me.DmLabel2)
        Me.tabPage_ScanSelection.Controls.Add(Me.Label77)
        Me.tabPage_ScanSelection.Controls.Add(Me.groupBox1)
        Me.tabPage_ScanSelection.Location = New System.Drawing.Point(4, 25)
        Me.tabPage_ScanSelection.Name = "tabPage_ScanSelection"
        Me.tabPage_ScanSelection.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage_ScanSelection.Size = New System.Drawing.Size(1832, 835)
        Me.tabPage_ScanSelection.TabIndex = 5
        Me.tabPage_ScanSelection.Text = "Scan Selection"
        Me.tabPage_ScanSelection.UseVisualStyleBackColor = True
        '
        'DGV_ScanSelection
        '
        Me.DGV_ScanSelection.AllowUserToAddRows = False
        Me.DGV_ScanSelection.AllowUserToDeleteRows = False
        Me.DGV_ScanSelection.AllowUserToResizeColumns = False
        Me.DGV_ScanSelection.AllowUserToResizeRows = False
        Me.DGV_ScanSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV_ScanSelection.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_ScanSelection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Call Me.InitializeComponentPart2()
        Call Me.InitializeComponentPart3()
    End Sub

End Class
