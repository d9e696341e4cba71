Partial Class FrmProfileEditor
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New DMMenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New DMToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New DMToolStripSeparator()
        Me.MruToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MruToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MruToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MruToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MruToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New DMToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScannerReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScannerWriteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPScannerReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPScannerWriteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScannerTypeToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.ScannerTypeToolStripMenuItem = New DMToolStripComboBox()
        Me.DarkModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabControl1 = New DMTabControl()
        Me.tabPage_ScanSelection = New System.Windows.Forms.TabPage()
        Me.DGV_ScanSelection = New DataGridView_ScanSelection()
        Me.DmLabel2 = New DMLabel()
        Me.Label77 = New DMLabel()
        Me.groupBox1 = New DMGroupBox()
        Me.DmLabel1 = New DMLabel()
        Me.DmButton1 = New DMButton()
        Me.ChangeFolder_Button = New DMButton()
        Me.TextBoxFavoritesFolder = New DMTextBox()
        Me.Label76 = New DMLabel()
        Me.MonitorSws_CheckBox = New CheckBox_PF()
        Me.MonitorHpdb_CheckBox = New CheckBox_PF()
        Me.tabPage_ServiceTypes = New System.Windows.Forms.TabPage()
        Me.Button6 = New DMButton()
        Me.Button5 = New DMButton()
        Me.Button4 = New DMButton()
        Me.Button3 = New DMButton()
        Me.Button2 = New DMButton()
        Me.Button1 = New DMButton()
        Me.DmLabel6 = New DMLabel()
        Me.DmLabel5 = New DMLabel()
        Me.CustomFuncTag_CheckedListBox = New DMCheckedListBox()
        Me.FuncTag_CheckedListBox = New DMCheckedListBox()
        Me.tabPage_Location = New System.Windows.Forms.TabPage()
        Me.DGV_Poi = New DataGridView_Poi()
        Me.GoogleMapAllLocationsButton = New DMButton()
        Me.groupBox3 = New DMGroupBox()
        Me.GpsFunction_ComboBox = New ComboBox_PF()
        Me.DmLabel4 = New DMLabel()
        Me.GpsBps_ComboBox = New ComboBox_PF()
        Me.GpsFormat_ComboBox = New ComboBox_PF()
        Me.label6 = New DMLabel()
        Me.label4 = New DMLabel()
        Me.Label25 = New DMLabel()
        Me.groupBox2 = New DMGroupBox()
        Me.GoogleMapCurrentLocationButton = New DMButton()
        Me.ComputerLocationButton = New DMButton()
        Me.EnterZip_Button = New DMButton()
        Me.RemovePoi_Button = New DMButton()
        Me.RecallPoi_Button = New DMButton()
        Me.AppendPoi_Button = New DMButton()
        Me.label1 = New DMLabel()
        Me.CurrentRange_ComboBox = New ComboBox_PF()
        Me.label3 = New DMLabel()
        Me.CurrentLongitude_TextBox = New TextBoxLocation_PF()
        Me.label2 = New DMLabel()
        Me.CurrentLatitude_TextBox = New TextBoxLocation_PF()
        Me.tabPage_SearchCommon = New System.Windows.Forms.TabPage()
        Me.groupBox12 = New DMGroupBox()
        Me.button_GlobalAvoids = New DMButton()
        Me.groupBox10 = New DMGroupBox()
        Me.Label84 = New DMLabel()
        Me.ComboBox_SrchKey3 = New ComboBox_PF()
        Me.ComboBox_SrchKey2 = New ComboBox_PF()
        Me.ComboBox_SrchKey1 = New ComboBox_PF()
        Me.label17 = New DMLabel()
        Me.label15 = New DMLabel()
        Me.groupBox20 = New DMGroupBox()
        Me.ComboBox_SrchClo_Delay = New ComboBox_PF()
        Me.label22 = New DMLabel()
        Me.ComboBox_SrchCloP25Treshold = New ComboBox_PF()
        Me.ComboBox_SrchCloP25TresholMode = New ComboBox_PF()
        Me.ComboBox_SrchCloP25Wating = New ComboBox_PF()
        Me.ComboBox_SrchCloDAgc = New ComboBox_PF()
        Me.ComboBox_SrchCloAAgc = New ComboBox_PF()
        Me.ComboBox_SrchClo_Modulation = New ComboBox_PF()
        Me.ComboBox_SrchCloAttenuator = New ComboBox_PF()
        Me.label8 = New DMLabel()
        Me.label9 = New DMLabel()
        Me.label43 = New DMLabel()
        Me.label59 = New DMLabel()
        Me.label47 = New DMLabel()
        Me.label58 = New DMLabel()
        Me.label57 = New DMLabel()
        Me.groupBox19 = New DMGroupBox()
        Me.comboBox_SrchClo_R836Filter = New ComboBox_PF()
        Me.Label25_ = New DMLabel()
        Me.ComboBox_RepeaterFind = New ComboBox_PF()
        Me.label7 = New DMLabel()
        Me.tabPage_BroadcastScreen = New System.Windows.Forms.TabPage()
        Me.groupBox23 = New DMGroupBox()
        Me.Button7 = New DMButton()
        Me.Button8 = New DMButton()
        Me.CheckBox_BcsBand9 = New CheckBox_PF()
        Me.CheckBox_BcsBand8 = New CheckBox_PF()
        Me.CheckBox_BcsBand7 = New CheckBox_PF()
        Me.CheckBox_BcsBand6 = New CheckBox_PF()
        Me.CheckBox_BcsBand5 = New CheckBox_PF()
        Me.CheckBox_BcsBand4 = New CheckBox_PF()
        Me.CheckBox_BcsBand3 = New CheckBox_PF()
        Me.CheckBox_BcsBand2 = New CheckBox_PF()
        Me.CheckBox_BcsBand1 = New CheckBox_PF()
        Me.CheckBox_BcsBand0 = New CheckBox_PF()
        Me.TextBox_BcsUpperBand7 = New TextBox_PF()
        Me.TextBox_BcsUpperBand9 = New TextBox_PF()
        Me.TextBox_BcsUpperBand8 = New TextBox_PF()
        Me.TextBox_BcsUpperBand6 = New TextBox_PF()
        Me.TextBox_BcsUpperBand5 = New TextBox_PF()
        Me.TextBox_BcsUpperBand4 = New TextBox_PF()
        Me.TextBox_BcsUpperBand3 = New TextBox_PF()
        Me.TextBox_BcsUpperBand2 = New TextBox_PF()
        Me.TextBox_BcsUpperBand1 = New TextBox_PF()
        Me.TextBox_BcsLowerBand9 = New TextBox_PF()
        Me.TextBox_BcsLowerBand8 = New TextBox_PF()
        Me.TextBox_BcsLowerBand7 = New TextBox_PF()
        Me.TextBox_BcsLowerBand6 = New TextBox_PF()
        Me.TextBox_BcsLowerBand5 = New TextBox_PF()
        Me.TextBox_BcsLowerBand4 = New TextBox_PF()
        Me.TextBox_BcsLowerBand3 = New TextBox_PF()
        Me.TextBox_BcsLowerBand2 = New TextBox_PF()
        Me.TextBox_BcsLowerBand1 = New TextBox_PF()
        Me.label80 = New DMLabel()
        Me.label79 = New DMLabel()
        Me.TextBox_BcsUpperBand0 = New TextBox_PF()
        Me.TextBox_BcsLowerBand0 = New TextBox_PF()
        Me.groupBox21 = New DMGroupBox()
        Me.Button9 = New DMButton()
        Me.Button10 = New DMButton()
        Me.checked_ListBroadcastScreen = New DMCheckedListBox()
        Me.tabPage_CustomSearch = New System.Windows.Forms.TabPage()
        Me.DGV_CustomSearch = New DataGridView_CustomSearch()
        Me.Button12 = New DMButton()
        Me.tabPage_CloseCall = New System.Windows.Forms.TabPage()
        Me.combo_CloseCallMode = New ComboBox_PF()
        Me.groupBox17 = New DMGroupBox()
        Me.Button13 = New DMButton()
        Me.Button14 = New DMButton()
        Me.chkListBox_CloseCallBands = New DMCheckedListBox()
        Me.groupBox14 = New DMGroupBox()
        Me.combo_ClsoeCallAlertToneVolume = New ComboBox_PF()
        Me.combo_ClsoeCallAlertLightPatten = New ComboBox_PF()
        Me.combo_ClsoeCallAlertPauseTime = New ComboBox_PF()
        Me.combo_ClsoeCallAlertToneType = New ComboBox_PF()
        Me.combo_ClsoeCallAlertTLightColor = New ComboBox_PF()
        Me.label11 = New DMLabel()
        Me.label12 = New DMLabel()
        Me.label_PauseTime = New DMLabel()
        Me.label14 = New DMLabel()
        Me.label13 = New DMLabel()
        Me.label10 = New DMLabel()
        Me.tabPage_WX = New System.Windows.Forms.TabPage()
        Me.groupBox25 = New DMGroupBox()
        Me.TextBox_WxName4 = New TextBox_PF()
        Me.label37 = New DMLabel()
        Me.TextBox_WxFips0_3 = New TextBox_PF()
        Me.TextBox_WxFips4_8 = New TextBox_PF()
        Me.TextBox_WxFips0_4 = New TextBox_PF()
        Me.TextBox_WxFips4_7 = New TextBox_PF()
        Me.TextBox_WxFips0_2 = New TextBox_PF()
        Me.TextBox_WxFips4_6 = New TextBox_PF()
        Me.TextBox_WxFips0_5 = New TextBox_PF()
        Me.TextBox_WxFips4_1 = New TextBox_PF()
        Me.label38 = New DMLabel()
        Me.TextBox_WxFips4_5 = New TextBox_PF()
        Me.TextBox_WxFips0_1 = New TextBox_PF()
        Me.TextBox_WxFips4_2 = New TextBox_PF()
        Me.label55 = New DMLabel()
        Me.TextBox_WxFips4_4 = New TextBox_PF()
        Me.TextBox_WxFips0_6 = New TextBox_PF()
        Me.TextBox_WxFips4_3 = New TextBox_PF()
        Me.label56 = New DMLabel()
        Me.TextBox_WxName3 = New TextBox_PF()
        Me.label60 = New DMLabel()
        Me.TextBox_WxFips0_7 = New TextBox_PF()
        Me.TextBox_WxFips3_8 = New TextBox_PF()
        Me.label61 = New DMLabel()
        Me.TextBox_WxFips3_7 = New TextBox_PF()
        Me.TextBox_WxFips0_8 = New TextBox_PF()
        Me.TextBox_WxFips3_6 = New TextBox_PF()
        Me.label67 = New DMLabel()
        Me.TextBox_WxFips3_1 = New TextBox_PF()
        Me.label68 = New DMLabel()
        Me.TextBox_WxFips3_5 = New TextBox_PF()
        Me.label69 = New DMLabel()
        Me.TextBox_WxFips3_2 = New TextBox_PF()
        Me.TextBox_WxFips3_4 = New TextBox_PF()
        Me.TextBox_WxName0 = New TextBox_PF()
        Me.TextBox_WxFips3_3 = New TextBox_PF()
        Me.TextBox_WxFips1_3 = New TextBox_PF()
        Me.TextBox_WxName2 = New TextBox_PF()
        Me.TextBox_WxFips1_4 = New TextBox_PF()
        Me.TextBox_WxFips1_2 = New TextBox_PF()
        Me.TextBox_WxFips2_8 = New TextBox_PF()
        Me.TextBox_WxFips1_5 = New TextBox_PF()
        Me.TextBox_WxFips2_7 = New TextBox_PF()
        Me.TextBox_WxFips1_1 = New TextBox_PF()
        Me.TextBox_WxFips2_6 = New TextBox_PF()
        Me.TextBox_WxFips1_6 = New TextBox_PF()
        Me.TextBox_WxFips2_1 = New TextBox_PF()
        Me.TextBox_WxFips1_7 = New TextBox_PF()
        Me.TextBox_WxFips2_5 = New TextBox_PF()
        Me.TextBox_WxFips1_8 = New TextBox_PF()
        Me.TextBox_WxFips2_2 = New TextBox_PF()
        Me.TextBox_WxFips2_4 = New TextBox_PF()
        Me.TextBox_WxName1 = New TextBox_PF()
        Me.TextBox_WxFips2_3 = New TextBox_PF()
        Me.groupBox24 = New DMGroupBox()
        Me.ComboBox_WxAAgc = New ComboBox_PF()
        Me.label35 = New DMLabel()
        Me.ComboBox_WxDelay = New ComboBox_PF()
        Me.label33 = New DMLabel()
        Me.ComboBox_WxAtt = New ComboBox_PF()
        Me.label34 = New DMLabel()
        Me.ComboBox_WxPriority = New ComboBox_PF()
        Me.label36 = New DMLabel()
        Me.tabPage_ToneOut = New System.Windows.Forms.TabPage()
        Me.Button16 = New DMButton()
        Me.DGV_ToneOut = New DataGridView_ToneOut()
        Me.tabPage_Waterfall = New System.Windows.Forms.TabPage()
        Me.groupBox32 = New DMGroupBox()
        Me.label85 = New DMLabel()
        Me.label86 = New DMLabel()
        Me.comboBox_swfMarkerPosition = New ComboBox_PF()
        Me.comboBox_swfMarkerWidth = New ComboBox_PF()
        Me.groupBox30 = New DMGroupBox()
        Me.label73 = New DMLabel()
        Me.Label63 = New DMLabel()
        Me.Label64 = New DMLabel()
        Me.Label70 = New DMLabel()
        Me.Label71 = New DMLabel()
        Me.textBox_swfFrequency = New TextBox_PF()
        Me.comboBox_swfModulation = New ComboBox_PF()
        Me.comboBox_swfStep = New ComboBox_PF()
        Me.comboBox_swfSpan = New ComboBox_PF()
        Me.groupBox22 = New DMGroupBox()
        Me.comboBox_swfRF_Gain = New ComboBox_PF()
        Me.label74 = New DMLabel()
        Me.button_swfColors = New DMButton()
        Me.groupBox31 = New DMGroupBox()
        Me.label78 = New DMLabel()
        Me.label81 = New DMLabel()
        Me.comboBox_swfMaxHold = New ComboBox_PF()
        Me.comboBox_swfMaxHoldTime = New ComboBox_PF()
        Me.GroupBox26 = New DMGroupBox()
        Me.label72 = New DMLabel()
        Me.Label75 = New DMLabel()
        Me.comboBox_swf_fftDisp = New ComboBox_PF()
        Me.comboBox_swf_fftType = New ComboBox_PF()
        Me.tabPage_WF_Custom = New System.Windows.Forms.TabPage()
        Me.Button15 = New DMButton()
        Me.DGV_CustomWF = New DataGridView_CustomWF()
        Me.tabPage_QuickKeys = New System.Windows.Forms.TabPage()
        Me.groupBox_Systems = New DMGroupBox()
        Me.Label82 = New DMLabel()
        Me.listBox_Systems = New DMListBox()
        Me.GroupBox_TP3_1 = New DMGroupBox()
        Me.Button_TP3_2 = New DMButton()
        Me.Button_TP3_3 = New DMButton()
        Me.Button_TP3_1 = New DMButton()
        Me.CheckBox_TP3_00 = New DMCheckBox()
        Me.CheckBox_TP3_99 = New DMCheckBox()
        Me.CheckBox_TP3_01 = New DMCheckBox()
        Me.CheckBox_TP3_98 = New DMCheckBox()
        Me.CheckBox_TP3_02 = New DMCheckBox()
        Me.CheckBox_TP3_97 = New DMCheckBox()
        Me.CheckBox_TP3_03 = New DMCheckBox()
        Me.CheckBox_TP3_96 = New DMCheckBox()
        Me.CheckBox_TP3_04 = New DMCheckBox()
        Me.CheckBox_TP3_95 = New DMCheckBox()
        Me.CheckBox_TP3_05 = New DMCheckBox()
        Me.CheckBox_TP3_94 = New DMCheckBox()
        Me.CheckBox_TP3_06 = New DMCheckBox()
        Me.CheckBox_TP3_93 = New DMCheckBox()
        Me.CheckBox_TP3_07 = New DMCheckBox()
        Me.CheckBox_TP3_92 = New DMCheckBox()
        Me.CheckBox_TP3_08 = New DMCheckBox()
        Me.CheckBox_TP3_91 = New DMCheckBox()
        Me.CheckBox_TP3_09 = New DMCheckBox()
        Me.CheckBox_TP3_90 = New DMCheckBox()
        Me.CheckBox_TP3_10 = New DMCheckBox()
        Me.CheckBox_TP3_89 = New DMCheckBox()
        Me.CheckBox_TP3_11 = New DMCheckBox()
        Me.CheckBox_TP3_88 = New DMCheckBox()
        Me.CheckBox_TP3_12 = New DMCheckBox()
        Me.CheckBox_TP3_87 = New DMCheckBox()
        Me.CheckBox_TP3_13 = New DMCheckBox()
        Me.CheckBox_TP3_86 = New DMCheckBox()
        Me.CheckBox_TP3_14 = New DMCheckBox()
        Me.CheckBox_TP3_85 = New DMCheckBox()
        Me.CheckBox_TP3_15 = New DMCheckBox()
        Me.CheckBox_TP3_84 = New DMCheckBox()
        Me.CheckBox_TP3_16 = New DMCheckBox()
        Me.CheckBox_TP3_83 = New DMCheckBox()
        Me.CheckBox_TP3_17 = New DMCheckBox()
        Me.CheckBox_TP3_82 = New DMCheckBox()
        Me.CheckBox_TP3_18 = New DMCheckBox()
        Me.CheckBox_TP3_81 = New DMCheckBox()
        Me.CheckBox_TP3_19 = New DMCheckBox()
        Me.CheckBox_TP3_80 = New DMCheckBox()
        Me.CheckBox_TP3_20 = New DMCheckBox()
        Me.CheckBox_TP3_79 = New DMCheckBox()
        Me.CheckBox_TP3_21 = New DMCheckBox()
        Me.CheckBox_TP3_78 = New DMCheckBox()
        Me.CheckBox_TP3_22 = New DMCheckBox()
        Me.CheckBox_TP3_77 = New DMCheckBox()
        Me.CheckBox_TP3_23 = New DMCheckBox()
        Me.CheckBox_TP3_76 = New DMCheckBox()
        Me.CheckBox_TP3_24 = New DMCheckBox()
        Me.CheckBox_TP3_75 = New DMCheckBox()
        Me.CheckBox_TP3_25 = New DMCheckBox()
        Me.CheckBox_TP3_74 = New DMCheckBox()
        Me.CheckBox_TP3_26 = New DMCheckBox()
        Me.CheckBox_TP3_73 = New DMCheckBox()
        Me.CheckBox_TP3_27 = New DMCheckBox()
        Me.CheckBox_TP3_72 = New DMCheckBox()
        Me.CheckBox_TP3_28 = New DMCheckBox()
        Me.CheckBox_TP3_71 = New DMCheckBox()
        Me.CheckBox_TP3_29 = New DMCheckBox()
        Me.CheckBox_TP3_70 = New DMCheckBox()
        Me.CheckBox_TP3_30 = New DMCheckBox()
        Me.CheckBox_TP3_69 = New DMCheckBox()
        Me.CheckBox_TP3_31 = New DMCheckBox()
        Me.CheckBox_TP3_68 = New DMCheckBox()
        Me.CheckBox_TP3_32 = New DMCheckBox()
        Me.CheckBox_TP3_67 = New DMCheckBox()
        Me.CheckBox_TP3_33 = New DMCheckBox()
        Me.CheckBox_TP3_66 = New DMCheckBox()
        Me.CheckBox_TP3_34 = New DMCheckBox()
        Me.CheckBox_TP3_65 = New DMCheckBox()
        Me.CheckBox_TP3_35 = New DMCheckBox()
        Me.CheckBox_TP3_64 = New DMCheckBox()
        Me.CheckBox_TP3_36 = New DMCheckBox()
        Me.CheckBox_TP3_63 = New DMCheckBox()
        Me.CheckBox_TP3_37 = New DMCheckBox()
        Me.CheckBox_TP3_62 = New DMCheckBox()
        Me.CheckBox_TP3_38 = New DMCheckBox()
        Me.CheckBox_TP3_61 = New DMCheckBox()
        Me.CheckBox_TP3_39 = New DMCheckBox()
        Me.CheckBox_TP3_60 = New DMCheckBox()
        Me.CheckBox_TP3_40 = New DMCheckBox()
        Me.CheckBox_TP3_59 = New DMCheckBox()
        Me.CheckBox_TP3_41 = New DMCheckBox()
        Me.CheckBox_TP3_58 = New DMCheckBox()
        Me.CheckBox_TP3_42 = New DMCheckBox()
        Me.CheckBox_TP3_57 = New DMCheckBox()
        Me.CheckBox_TP3_43 = New DMCheckBox()
        Me.CheckBox_TP3_56 = New DMCheckBox()
        Me.CheckBox_TP3_44 = New DMCheckBox()
        Me.CheckBox_TP3_55 = New DMCheckBox()
        Me.CheckBox_TP3_45 = New DMCheckBox()
        Me.CheckBox_TP3_54 = New DMCheckBox()
        Me.CheckBox_TP3_46 = New DMCheckBox()
        Me.CheckBox_TP3_53 = New DMCheckBox()
        Me.CheckBox_TP3_47 = New DMCheckBox()
        Me.CheckBox_TP3_52 = New DMCheckBox()
        Me.CheckBox_TP3_48 = New DMCheckBox()
        Me.CheckBox_TP3_51 = New DMCheckBox()
        Me.CheckBox_TP3_49 = New DMCheckBox()
        Me.CheckBox_TP3_50 = New DMCheckBox()
        Me.tabPage_Discovery = New System.Windows.Forms.TabPage()
        Me.DGV_Discovery = New DataGridView_Discovery()
        Me.toolbar = New DMToolStrip()
        Me.dcvryAppend_Button = New System.Windows.Forms.ToolStripButton()
        Me.dcvryRmove_Button = New System.Windows.Forms.ToolStripButton()
        Me.dcvryUp_Button = New System.Windows.Forms.ToolStripButton()
        Me.dcvryDownUp_Button = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.DMRadioButton2 = New DMRadioButton()
        Me.DMRadioButton1 = New DMRadioButton()
        Me.tabPage_DisplayOptions = New System.Windows.Forms.TabPage()
        Me.groupBox_Dimmers = New DMGroupBox()
        Me.Label5 = New DMLabel()
        Me.Label87 = New DMLabel()
        Me.Label88 = New DMLabel()
        Me.comboBox_DimmerH = New ComboBox_PF()
        Me.comboBox_DimmerM = New ComboBox_PF()
        Me.comboBox_DimmerL = New ComboBox_PF()
        Me.groupBox15 = New DMGroupBox()
        Me.comboBox_ExternalBacklight = New ComboBox_PF()
        Me.comboBox_FlashBacklight = New ComboBox_PF()
        Me.comboBox_KeyBacklight = New ComboBox_PF()
        Me.label_ExPower = New DMLabel()
        Me.label23 = New DMLabel()
        Me.label19 = New DMLabel()
        Me.ComboBox_LightTimer = New ComboBox_PF()
        Me.ComboBox_LightKeypress = New ComboBox_PF()
        Me.ComboBox_LightSquelch = New ComboBox_PF()
        Me.ComboBox_LightDimmer = New ComboBox_PF_Special1()
        Me.label54 = New DMLabel()
        Me.label53 = New DMLabel()
        Me.label52 = New DMLabel()
        Me.label51 = New DMLabel()
        Me.groupBox4 = New DMGroupBox()
        Me.Owners4_TextBox = New TextBox_PF()
        Me.Owners3_TextBox = New TextBox_PF()
        Me.Owners2_TextBox = New TextBox_PF()
        Me.Owners1_TextBox = New TextBox_PF()
        Me.groupBox5 = New DMGroupBox()
        Me.comboBox_Disp_BWC_mode = New ComboBox_PF()
        Me.Label18 = New DMLabel()
        Me.ComboBox_DisplayMode = New ComboBox_PF()
        Me.TgidEdacs_ComboBox = New ComboBox_PF()
        Me.ComboBox_LcdContrast = New ComboBox_PF()
        Me.label50 = New DMLabel()
        Me.label49 = New DMLabel()
        Me.label48 = New DMLabel()
        Me.ComboBox_UpsideDown = New ComboBox_PF()
        Me.TgidMot_ComboBox = New ComboBox_PF()
        Me.label21 = New DMLabel()
        Me.label20 = New DMLabel()
        Me.ComboBox_3LinrMode = New ComboBox_PF()
        Me.label16 = New DMLabel()
        Me.tabPageBandDefaults = New System.Windows.Forms.TabPage()
        Me.Button11 = New DMButton()
        Me.DGV_BandDefaults = New DataGridView_BandDefaults()
        Me.tabPage_Miscellaneous = New System.Windows.Forms.TabPage()
        Me.DmGroupBox1 = New DMGroupBox()
        Me.DmLabel3 = New DMLabel()
        Me.HeadphoneLROutput_Combobox = New ComboBox_PF()
        Me.groupBox18 = New DMGroupBox()
        Me.button_IfExchange = New DMButton()
        Me.groupBox16 = New DMGroupBox()
        Me.groupBox13 = New DMGroupBox()
        Me.TextBox_BatteryAlertInterval = New TextBox_PF()
        Me.label28 = New DMLabel()
        Me.label29 = New DMLabel()
        Me.ComboBox_BatteryAlertVolume = New ComboBox_PF()
        Me.ComboBox_BatteryAlertTone = New ComboBox_PF()
        Me.label31 = New DMLabel()
        Me.ComboBox_BatterySave = New ComboBox_PF()
        Me.ComboBox_SystemSquelch = New ComboBox_PF()
        Me.ComboBox_SystemVolume = New ComboBox_PF()
        Me.ComboBox_KeyLock = New ComboBox_PF()
        Me.label66 = New DMLabel()
        Me.label65 = New DMLabel()
        Me.label24 = New DMLabel()
        Me.label45 = New DMLabel()
        Me.groupBox9 = New DMGroupBox()
        Me.label32 = New DMLabel()
        Me.RelayDuration_ComboBox = New ComboBox_PF()
        Me.groupBox11 = New DMGroupBox()
        Me.label26 = New DMLabel()
        Me.label27 = New DMLabel()
        Me.TimeZone_ComboBox = New ComboBox_PF()
        Me.SummerTime_ComboBox = New ComboBox_PF()
        Me.groupBox6 = New DMGroupBox()
        Me.combo_AudioOffTime = New ComboBox_PF()
        Me.Label30 = New DMLabel()
        Me.comboBox_GlobalAutoFilter = New ComboBox_PF()
        Me.Label44 = New DMLabel()
        Me.comboBox_SiteNac = New ComboBox_PF()
        Me.Label62 = New DMLabel()
        Me.ComboBox_GlobalAttenuator = New ComboBox_PF()
        Me.ComboBox_KeyBeep = New ComboBox_PF()
        Me.ComboBox_PriorityMaxChannels = New ComboBox_PF()
        Me.ComboBox_PriorityInterval = New ComboBox_PF()
        Me.ComboBox_PriorityScanMode = New ComboBox_PF()
        Me.label46 = New DMLabel()
        Me.label42 = New DMLabel()
        Me.label41 = New DMLabel()
        Me.label40 = New DMLabel()
        Me.label39 = New DMLabel()
        Me.tabPage_DisplayCustomizer = New System.Windows.Forms.TabPage()
        Me.TabControlDisplayCustomizer1 = New TabControlDisplayCustomizer()
        Me.tabPageColorSortTest = New System.Windows.Forms.TabPage()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.object_b75fe8f5_6274_4853_b35f_79a2146468b9 = New DMLabel()
        Me.DmButton2 = New DMButton()
        Me.DmButton3 = New DMButton()
        Me.DmButton4 = New DMButton()
        Me.AddressButton = New DMButton()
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
