Imports System.IO

''' <summary>
''' The program-wide state of the scanner-control program: the scanner model and family, the option
''' values, the shared data set and views, the open editors and forms, and the start sequence.
''' </summary>
Public Module Main

    Public Enum RadioType
        BC125AT
        BC245XLT
        BC246T
        BC246TPlus
        BC250D
        BC296D
        BC346XT
        BC346XTC
        BC350A
        BC780XLT
        BC785D
        BC796D
        BCD160DN
        BCD260DN
        BCD325P2
        BCD396T
        BCD396XT
        BCD396XTm
        BCD436HP
        BCD536HP
        BCD536HPv2
        BCD996P2
        BCD996T
        BCD996XT
        BCT15
        BCT15X
        BR330T
        BR8600T
        ExpertBCD996P2
        GRE
        GRE_PSR_500
        HP1
        MVT1G
        OptoScanner
        RH780
        RH796
        RH898
        SDS100
        SDS100E
        SDS150
        SDS200
        SDS200E
        UBC121XLT
        UBC125XLT
        UBC126AT
        UBC126DT
        UBCD160DN
        UBCD260DN
        UBCD3500XLT
        UBCD3600XLT
        UBCD3600XLT2
        UBCD3600XLTE
        UBCD3XHP
        UBCD3XT
        UBCD436PT
        UBCD536PT
        USAOptoScanner
        USDS100
        Uniden_EDACS_TrunkTracker_Ver4
        Uniden_EDACS_TrunkTrackers
        Uniden_LTR_TrunkTracker_Ver4
        Uniden_LTR_TrunkTrackers
        Uniden_MPT_TrunkTrackers
        Uniden_Motorola_TrunkTrackers
        Uniden_TrunkTrackers
        Whistler_TRX1
        Whistler_TRX2
        Whistler_WS1040
        Whistler_WS1065
    End Enum

    ''' <summary>How the program reaches the scanner while it transfers data.</summary>
    Public Enum OperationModes
        EnhancedPerformanceProgrammingMode = 1
        ProgrammingMode = 3
        ExtendedProgrammingMode_8000 = 4
        ExtendedProgrammingMode = 7
    End Enum

    ''' <summary>Scanner states named by the code; RS_MODE is the menu state that must be left before a transfer.</summary>
    Public Enum ScannerModes
        RS_MODE = 30
    End Enum

    Public _RadioType As RadioType = RadioType.BCD536HP
    Public AlertColorsList As New List(Of String())
    Public AreYouSurePrompt As Boolean = True
    Public AudioFormatREC As Integer
    Public AudioLoopback As Boolean
    Public AudioScopeColor As Color = Color.Lime
    Public AudioTestService As String = "Recorder"
    Public BandScopeBackColor As Color = Color.Black
    Public BandScopeForeColor As Color = Color.Lime
    Public BandScopeSquelchColor As Color = Color.Red
    Public BandScopeTextColor As Color = Color.White
    Public ButtonEnabled As Boolean
    Public BypassFrequencyCheck As Boolean
    Public BypassScannerCheck As Boolean
    Public BytesRXWS As ULong
    Public BytesTXWS As ULong
    Public CaptionCustomFormat As String = String.Empty
    Public CaptureTestToneOn As Boolean
    Public ChangeCCExit As Integer
    Public ChangeCCLoad As Boolean
    Public ChannelsRecord As String = "Mono"
    Public ChannelsSC As String = "Mono"
    Public ChannelsSOIP_S As String = "Mono"
    Public ChannelsWS As String = "Mono"
    Public CheckFontSetting As Boolean
    Public CheckNewerVersion As Boolean = False
    Public ColorList As New List(Of String)(GetType(KnownColor).GetEnumNames.Where(Function(n) Color.FromName(n).IsNamedColor AndAlso Not Color.FromName(n).IsSystemColor))
    Public CommPort As String = "NONE"
    Public CurrentListenersWS As Integer
    Public CustomCursorPtr As IntPtr
    Public DarkModeMode As Integer
    Public DB_Fav_Msg2 As String = String.Empty
    Public DBFile_C As String = String.Empty
    Public DBOpen As Boolean
    Public DBOpenExpandLevel As Integer
    Public DisableLoggingFTO As Boolean
    Public DisableLoggingHistory As Boolean
    Public DisplayActiveBackColor As Color = Color.Orange
    Public DisplayActiveBorderColor As Color = Color.Black
    Public DisplayActiveForeColor As Color = Color.Black
    Public DisplayBackColor As Color = Color.Orange
    Public DisplayColors As Integer
    Public DisplayData As String = String.Empty
    Public DisplayDisableMouseClick As Boolean
    Public DisplayDisableMouseDoubleClick As Boolean
    Public DisplayDisableMouseWheel As Boolean
    Public DisplayForeColor As Color = Color.Black
    Public DisplayScaleH As Single
    Public DisplayScaleW As Single
    Public DisplayTestMode As Boolean
    Public DLULCancelFlag As Boolean
    Public DLULOptions_D As Integer
    Public dmMain As FrmMain
    Public DontShowClientsConnectedMessage As Boolean
    Public DynamicDatabase_C_Splitter As Integer
    Public DynamicDatabaseLocation_C As Point
    Public DynamicDatabaseSize_C As Size = New Size(1000, 700)
    Public DynamicDatabaseWindowState_C As FormWindowState
    Public DynDB_A As DynamicDatabase_A
    Public DynDB_B As DynamicDatabase_B
    Public DynDB_C As DynamicDatabase_C
    Public DynDB_D As DynamicDatabase_D
    Public DynRW_A As DynamicRadiowide_A
    Public EmulateFonts_A As Boolean
    Public FindDuplicatesOptionsLocation_C As Point
    Public FindDuplicatesOptionsType_C As String = String.Empty
    Public FindDuplicatesOptionsWhere_C As String = String.Empty
    Public Flash As Boolean
    Public fMain As FrmMain
    Public FrmImportClipboardAllDelimiter As String = String.Empty
    Public FrmImportClipboardAllOptions As Integer
    Public FrmImportHPDB_C1 As FrmImportHPDB_C
    Public FrmImportRR1 As FrmImportRR_A_B_C_D
    Public FrmRRDBChanges1 As FrmRRDBChanges_B_C
    Public FrmRRDBChanges_Size As Size = New Size(900, 500)
    Public FrmRRDBChangesLocation As Point
    Public FrmRRDBChangesTestMode As Integer
    Public FrmRRDBOptions As Integer
    Public FrmRTBDisposeFlag As Boolean
    Public FTOAutoSort As Boolean
    Public FTOGridColumnsShow As New List(Of GridColumns)
    Public FTOGridLogToFile As Boolean
    Public FTOGridLoop As String = "Off"
    Public FTOHideColumns As Integer
    Public GDSMain As New DataSet
    Public GDVChannels_A As DataView
    Public GDVScan_A As DataView
    Public GDVSearch_A As DataView
    Public GDVTrunkListBank_A As DataView
    Public gsDBFile As String = String.Empty
    Public HideFTOLoggingControls As Boolean
    Public HideHistoryLoggingControls As Boolean
    Public HideRecorderControls As Boolean
    Public HideUIDRecorderControls As Boolean
    Public HistoryAutoSort As Boolean
    Public HistoryFolder As String = String.Empty
    Public HistoryGridColumnsShow As New List(Of GridColumns)
    Public HistoryGridLogToFile As Boolean
    Public HistoryGridLoop As String = "Off"
    Public HistoryHideColumns As Integer
    Public HistoryLogToFile As Boolean
    Public HistorySecondsDelete As String = "Off"
    Public HistoryUIDColumn As Integer
    Public HistoryWaitForTone As Boolean
    Public IconType As String = "Normal"
    Public ImportCheckBoxOptions_A As Integer
    Public ImportHPDB_Splitter As Integer
    Public ImportHPDBLocation_C As Point
    Public ImportHPDBSize_C As Size = New Size(1060, 532)
    Public IsDarkMode As Boolean
    Public KeyColor As Color = Color.Lime
    Public KeyPressedFlag As String = String.Empty
    Public KeysKnobsDisable As Integer
    Public LastTabSelected_D As String = String.Empty
    Public LeftLineInLevelREC As Integer
    Public LeftLineInLevelSC As Integer
    Public LeftLineInLevelSOIP As Integer
    Public LeftLineInLevelWS As Integer
    Public LeftSpeakerOut As Integer
    Public LoadDBStartUp As Boolean
    Public LoadHisStartUp As Boolean
    Public LoadPEStartUp As Boolean
    Public LoadRecStartUp As Boolean
    Public MaxChannels As Integer
    Public MaxTextLength As Integer
    Public MetaDataWebPageWS As String = String.Empty
    Public MilitaryTime As Boolean
    Public MinimizeNotificationArea As Boolean
    Public MinimizeStartup As Integer
    Public MonthDayYearFormat As String = "MM/dd/yyyy"
    Public MouseWheelScroll As Integer
    ''' <summary>The MP3 bit rates (kbps): 16, which the Audio tabs choose for mono at up to 22050 samples per second.</summary>
    Public MP3BitRateREC As Integer = 16
    Public mp3BitRateSC As Integer = 16
    Public mp3BitRateSOIP As Integer = 16
    Public mp3BitRateWS As Integer = 16
    Public MRUList_C As New List(Of String)
    Public MRUList_D As New List(Of String)
    Public MuteAllInstances As Boolean
    Public MuteCharacteristics As Integer
    Public MuteSOIPClientAudio As Boolean
    Public NumberTagsList As New List(Of String)
    Public OperationMode As Integer
    Public OptionsSelectedIndex As Integer
    Public PeakListenersWS As String = String.Empty
    Public PlaybackTestToneOn As Boolean
    Public PreRecordTime As String = "Off"
    Public ProgramClosing As Boolean
    Public ProgramDataFilesPath As String = String.Empty
    Public ProgramFinishedLoading As Boolean
    Public RecordAutoSort As Boolean
    ''' <summary>The recordings' file names: the system and channel heard, as the Options dialog's example gives.</summary>
    Public RecordCustomFormat As String = "%S - %C"
    Public RecorderGridColumnsShow As New List(Of GridColumns)
    Public RecorderGridLogToFile As Boolean
    Public RecorderHideColumns As Integer
    Public RecorderUIDLoggingOnly As Boolean
    Public RecorderWaitForTone As Boolean
    Public RecordGridLoop As String = "0:0"
    Public RecordingAppendToTime As Boolean
    Public RecordingFilesDeleteRecycleBin As Boolean
    Public RecordingFolder As String = String.Empty
    Public RecordingOrganize As String = String.Empty
    Public RecordingUIDFolder As String = String.Empty
    Public RecordingUIDOrganize As String = String.Empty
    Public RecordSecondsDelete As String = "Off"
    Public RecordTime As String = "None"
    Public RecordUIDColumn As Integer
    Public RecordUIDCustomFormat As String = "%S - UID: %U1"
    Public RecTagMp3EachSecTime As Boolean
    Public RecTagMp3LyricsOn As Boolean
    Public RecTagMp3LyricsTag As String = String.Empty
    Public RecTagMp3PrependElapsedTime As Boolean
    Public RecTagMp3TIT2Tag As String = String.Empty
    Public RecTagMp3TPE1Tag As String = String.Empty
    Public RecTagMp3TPE2Tag As String = String.Empty
    Public RecTagWavIARTTag As String = String.Empty
    Public RecTagWavINAMTag As String = String.Empty
    Public ResetHitCounterFTO As Boolean
    Public ResetHitCounterHistory As Boolean
    Public ResetHitCounterUID As Boolean
    Public RightLineInLevelREC As Integer
    Public RightLineInLevelSC As Integer
    Public RightLineInLevelSOIP As Integer
    Public RightLineInLevelWS As Integer
    Public RightSpeakerOut As Integer
    Public RRControlChannelOnly As Boolean
    Public RRCountry As String = String.Empty
    Public RRCounty As String = String.Empty
    Public RREncryptedChannels As Integer
    Public RRImportNoEmptyGroups As Boolean
    Public RRImportOnlyCCMotoP25 As Boolean
    Public RRPassword As String = String.Empty
    Public RRRememberme As Boolean
    Public RRState As String = String.Empty
    Public RRUseDescriptionName As Boolean
    Public RRUsername As String = String.Empty
    Public RssiMeterBars As Boolean
    Public SampleRateREC As Integer
    Public SampleRateSC As Integer
    Public SampleRateSOIP_S As Integer
    Public SampleRateWS As Integer
    Public ScannerClass As Integer
    Public ScannerData1 As New ScannerData
    Public ScannerFirmwareVersion As String = String.Empty
    Public ScannerMode As Integer
    Public ScannerSingleSiteDMA As Boolean
    Public SCAutoStart As Boolean
    Public ScopeMode As Integer
    Public SDSCustomColorList As List(Of String)
    Public SDSDisplayColors As List(Of String)
    Public SDSDisplayColorsChanged As Boolean
    Public SDSLastSelectedBGCustomBox As Integer
    Public SDSLastSelectedFGCustomBox As Integer
    Public SDSProfileLocation As String = String.Empty
    Public SelectFavoritesOptionsCheckboxes_C As Integer
    Public SerialPort1 As MySerialPort
    Public ServicesCodesColorsList As New List(Of String())
    Public ShowActivityIcon As Boolean
    Public ShowControlsDisplayOnly As Integer
    Public ShowMuteIcon As Boolean
    Public ShowPasswords As Boolean
    Public ShowScrollBars As Boolean
    Public SOIP_C_AutoStart As Boolean
    Public SOIP_S_AutoStart As Boolean
    Public SOIPClientRunning As Boolean
    Public SOIPServerRunning As Boolean
    Public SourceClientRunning As Boolean
    Public StartTimeWS As Date
    Public TBS As TBS_A() = Enumerable.Range(0, 10).Select(Function(i) New TBS_A).ToArray
    Public TestToneFrequency As Integer = 1000
    Public TestToneLevel As Integer = -30
    Public TestToneType As String = "Sine"
    Public ToFileCustomDelimiter As String = String.Empty
    Public ToFileDelimiter As Integer
    Public ToFileDontPadTrailingSpaces As Boolean
    Public ToolTip1 As CBalloonToolTip
    Public Type_1_Pen As Pen = New Pen(Color.Black)
    Public Type_3_SB As Brush = New SolidBrush(Color.White)
    Public UIDGridColumnsShow As New List(Of GridColumns)
    Public UIDGridLogToFile As Boolean
    Public UIDHideColumns As Integer
    Public UIDVOX_IsVOXLatched As Boolean
    Public UpdateScannerClock As Boolean
    Public UseAlertLightorServicesCodesBackColors As Integer
    Public UseAlertLightorServicesCodesForeColors As Integer
    Public VersionNumber As String = My.Application.Info.Version.ToString
    Public VerticalMode As Boolean
    Public ViewType As Integer
    Public VirtualScanner1 As VirtualScanner
    Public WaitInternetConnection As Boolean
    Public WaterfallBar As Boolean
    Public WaterfallColorMode As Integer
    Public WaterfallColors As Integer
    Public WaterfallDisplayColorChart As Boolean
    Public WaterfallLineColor As Color = Color.White
    Public WaterfallMovingMarkerInProgress As Boolean
    Public WaterfallPointerColor As Color = Color.Red
    Public WaterfallPointerMode As Integer
    Public WaterfallTypeTest As Integer
    Public WaveInIDREC As String = String.Empty
    Public WaveInIDSC As String = String.Empty
    Public WaveInIDSOIP As String = String.Empty
    Public WaveInIDWS As String = String.Empty
    Public WaveOutID As String = String.Empty
    Public WebhookEnable As Boolean
    Public WebhookURL As String = String.Empty
    Public WebServerRunning As Boolean
    Public WriteChannelInfo As Boolean
    Public WriteScannerDataToFile As Integer
    Public WriteToneBegingRecording As Boolean
    Public WSAutoStart As Boolean

    ''' <summary>
    ''' What the web server, the scanner-over-IP server and the source client start with; the
    ''' AutoStart options start them with the program. An empty password leaves its level open.
    ''' </summary>
    Public WSPort As Integer = 8080
    Public WSTitle As String = "Scanner"
    Public WSStreamDesc As String = String.Empty
    Public WSStreamName As String = "stream"
    Public WSAudioStreamPassword As String = String.Empty
    Public WSScannerMonitorPassword As String = String.Empty
    Public WSScannerControlPassword As String = String.Empty
    Public WSFileFolderPassword As String = String.Empty
    Public WSMasterPassword As String = String.Empty
    Public WSServeFolder As String = String.Empty
    Public SOIP_S_Port As Integer = 5000
    Public SOIP_S_Password As String = String.Empty
    Public SCServerType As String = "Icecast2"
    Public SCAddress As String = "127.0.0.1"
    Public SCPort As String = "8000"
    Public SCPassword As String = String.Empty
    Public SCMount As String = "/scanner"
    Public XMLPresentSerialPort As Boolean

    Public DisplaySize As Size
    Public vp As Boolean
    Public CR As String = vbCr
    Public URLAudioGain As Boolean
    Public RecorderMode As Integer = 1
    Public DLULOptions_B As Integer
    Public DB_Fav_Msg1 As String = String.Empty
    Public DB_Fav_Msg3 As String = String.Empty
    Public VirtualScannerHeight As Integer
    Public FileRecord1 As FileRecording
    Public FileRecordUID1 As FileRecording
    Public FrmFindReplace1 As FrmFindReplace
    Public FrmDuplicates1 As FrmDuplicates_A_B
    Public FrmSort1 As FrmSort_A_B
    Public FrmUpdateTextTags1 As FrmUpdateTextTags_A_B
    Public LevelIndicators As Integer
    Public LevelMeters As Integer
    Public Type_1_SB As Brush = New SolidBrush(Color.Black)
    Public Type_2_SB As Brush = New SolidBrush(Color.White)
    Public Type_2_Pen As Pen = New Pen(Color.White)
    Public Type_3_Pen As Pen = New Pen(Color.Gray)
    Public BytesTXSC As ULong
    Public BytesRXSC As ULong
    Public txPoll As New System.Text.StringBuilder
    Public WaveOut1 As WaveOut
    Public ExportCheckBoxOptions_A As Integer
    Public FindReplaceOptionsCheckboxes As Integer
    Public ScannerControl1 As ScannerControl
    Friend FrmVirtualScanner1 As FrmVirtualScanner
    Friend FrmVirtualScannerSizable1 As FrmVirtualScannerSizable
    Public HotkeysEnabled As Boolean
    Public ScannerControl_ABC_UserMoved As Boolean
    Public TempVol As Integer
    Public DynamicBandScope1 As DynamicBandScope
    Public DynCCH As DynamicCCHOutput
    Public ImportExportPathFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Database.xml")
    Public MetaDataOtherProgramLocation As String = String.Empty
    Public NoResizeFlag As Boolean
    Public RecorderUIDMode As Integer = 1
    Public ResumeScanningTime As String = "2"
    Public ResumeScanningLockout As Integer
    Public ThreadRunning_GetMetaData As Integer
    Public ControlBoxFullStyle As Boolean
    Public CurrentListenersSC As Integer
    Public PeakListenersSC As String = String.Empty
    Public DBFile_D As String = String.Empty
    Public KeyDownType As String = String.Empty
    Public MetaDataFile As String = String.Empty
    Public MetaDataFilter As String = String.Empty
    Public MetadataCustomFormat As String = "%FT %L1 %L2 %L3"
    Public MetaDataScanningTag As String = String.Empty
    Public MetaDataFileOption As Integer
    Public MetaDataShowScanningTag As Boolean
    Public MetaDataSource As Integer
    Public MetaDataBytesSC As Byte()
    Public MetaDataBytesWS As Byte()
    Public MetaDataWebPageSC As String = String.Empty
    Public RecorderVOX1 As RecorderVOXUID
    Public RecorderUIDVOX1 As RecorderVOXUID
    Public URLDataUDPConnected As Boolean
    Public URLDataBytesTX As ULong
    Public URLDataBytesRX As ULong
    Public URLDataStartTime As Date
    Public URLDataUDPComputerPort As String = "50536"
    Public URLDataUDPScannerPort As Integer = 50536
    Public URLAudioTCPConnected As Boolean
    Public URLAudioUDPConnected As Boolean
    Public WaterfallFFT_List As New List(Of Byte())
    Public ChannelsPlayback As String = "Mono"
    Public DMOriginalColors As New List(Of DMForms)
    Public ColorLightHighlight As Color = Color.FromArgb(204, 232, 255)
    Public FrmVirtualScannerSizableSize As Size
    Public FrmVirtualScannerLocation As Point
    Public FrmVirtualScannerSizableLocation As Point
    Public OnTop As Boolean
    Public PreviousServersSortName As String = String.Empty
    Public PreviousServersSortOrder As Integer
    Public ServersSortName As String = String.Empty
    Public ServersSortOrder As Integer
    Public ProgramFinishedLoading2 As Boolean
    Public RadioResponding As Boolean
    Public RecorderSortFlag1 As Boolean
    Public RecorderSortFlag2 As Boolean
    Public UIDSortFlag1 As Boolean
    Public UIDSortFlag2 As Boolean
    Public RecordReset As Boolean
    Public RecordUIDReset As Boolean
    Public VOX_IsVOXLatched As Boolean
    Public CCDeleteRows As Integer = 5000
    Public CCHExtendendData As Boolean
    Public CChLogFolder As String = String.Empty
    Public CChLogToBox As Boolean
    Public CCHLogToFile As Boolean
    Public FindDuplicatesOptionsLocation As Point
    Public FindDuplicatesOptionsType As String = String.Empty
    Public FindDuplicatesOptionsWhere As String = String.Empty
    Public FindReplaceOptionsFindComboBox As String = String.Empty
    Public FindReplaceOptionsFindTextBox As String = String.Empty
    Public FindReplaceOptionsParameter As String = String.Empty
    Public FindReplaceOptionsPosition As Point
    Public FindReplaceOptionsReplaceComboBox As String = String.Empty
    Public FindReplaceOptionsReplaceTextBox As String = String.Empty
    Public FindReplaceOptionsType As String = String.Empty
    Public FindReplaceOptionsWhere As String = String.Empty
    Public FrmImportRRLocation As Point
    Public FrmImportRRSize As Size = New Size(1115, 690)
    Public RRDontImportEncryptedChannels As Boolean
    Public SecondsMassStorageMode As Integer = 30
    Public BroadcastLockoutFlagSC As Boolean
    Public BroadcastLockoutFlagWS As Boolean
    Public IconNonActivity As Icon
    Public Location2 As Point
    Public MuteAudioWiFi As Boolean
    Public StartTimeSC As Date
    Public WindowsVersion As String = Environment.OSVersion.VersionString

    Public FiltersList As New List(Of String)
    Public DirectFrequencies As New List(Of String)
    ''' <summary>The scanner's network address for the "URL" port; a setting, this machine by default.</summary>
    Public URLDataList As New List(Of String) From {"127.0.0.1"}
    Public FrmSelectMetadata1 As FrmOptions

    ' Start and trial state shown by FrmSplash.
    Public SplashLoaded As Boolean
    Public Copyright As String = My.Application.Info.Copyright
    Public DaysLeft As Integer
    Public Registered As String = String.Empty
    Public RegistrationValid As Integer = 1
    Public GoProScan As String = String.Empty

    ''' <summary>Reads Shortcuts.txt again when it changes.</summary>
    Private ShortcutsWatcher As FileSystemWatcher

    ''' <summary>The file in ProgramDataFilesPath that keeps the option values between runs.</summary>
    Public Const OptionsFileName As String = "Options.xml"

    ''' <summary>The Main members that are option values, kept in OptionsFileName.</summary>
    Private ReadOnly OptionNames As String() = ("LoadDBStartUp LoadPEStartUp LoadHisStartUp LoadRecStartUp CheckNewerVersion SCAutoStart WSAutoStart SOIP_S_AutoStart SOIP_C_AutoStart WaitInternetConnection " &
        "CheckFontSetting MinimizeStartup DarkModeMode EmulateFonts_A CaptionCustomFormat HistoryLogToFile HistoryWaitForTone HistorySecondsDelete RecorderWaitForTone RecordSecondsDelete " &
        "MilitaryTime MinimizeNotificationArea BypassScannerCheck BypassFrequencyCheck WriteChannelInfo RecordingAppendToTime WriteToneBegingRecording RecordingFilesDeleteRecycleBin AreYouSurePrompt DontShowClientsConnectedMessage " &
        "WriteScannerDataToFile ShowPasswords ShowMuteIcon ShowControlsDisplayOnly MuteAllInstances UpdateScannerClock DBOpenExpandLevel HistoryFolder DisplayColors MonthDayYearFormat " &
        "ShowScrollBars DisplayForeColor DisplayBackColor DisplayActiveBorderColor DisplayActiveBackColor DisplayActiveForeColor AudioScopeColor KeyColor BandScopeSquelchColor BandScopeTextColor " &
        "BandScopeForeColor BandScopeBackColor ChangeCCLoad ChangeCCExit CCDeleteRows CCHExtendendData CChLogFolder CChLogToBox CCHLogToFile HotkeysEnabled SDSProfileLocation HistoryGridLoop HistoryAutoSort HistoryUIDColumn VerticalMode RssiMeterBars DisableLoggingHistory " &
        "ResetHitCounterHistory WebhookEnable WebhookURL HistoryGridLogToFile RecorderGridLogToFile UIDGridLogToFile FTOGridLogToFile ToFileDelimiter ToFileCustomDelimiter ToFileDontPadTrailingSpaces " &
        "ResetHitCounterUID FTOGridLoop FTOAutoSort DisableLoggingFTO ResetHitCounterFTO RecordGridLoop RecordAutoSort RecordUIDColumn RecordCustomFormat RecordUIDCustomFormat " &
        "RecordingFolder RecordingOrganize RecordingUIDFolder RecordingUIDOrganize RecorderUIDLoggingOnly PreRecordTime RecordTime IconType ShowActivityIcon RecTagMp3EachSecTime " &
        "RecTagMp3LyricsOn RecTagMp3LyricsTag RecTagMp3PrependElapsedTime RecTagMp3TIT2Tag RecTagMp3TPE1Tag RecTagMp3TPE2Tag RecTagWavIARTTag RecTagWavINAMTag WaterfallBar WaterfallTypeTest " &
        "WaterfallColors WaterfallLineColor WaterfallPointerColor WaterfallColorMode WaterfallDisplayColorChart WaterfallPointerMode HistoryHideColumns RecorderHideColumns UIDHideColumns FTOHideColumns " &
        "UseAlertLightorServicesCodesBackColors UseAlertLightorServicesCodesForeColors MouseWheelScroll MuteCharacteristics KeysKnobsDisable DisplayDisableMouseClick DisplayDisableMouseDoubleClick DisplayDisableMouseWheel HideHistoryLoggingControls HideFTOLoggingControls " &
        "HideRecorderControls HideUIDRecorderControls OptionsSelectedIndex ColorList AlertColorsList ServicesCodesColorsList CommPort _RadioType ViewType " &
        "URLDataList URLDataUDPScannerPort DirectFrequencies FiltersList WaveInIDREC WaveInIDSC WaveInIDWS WaveInIDSOIP WaveOutID " &
        "ChannelsRecord ChannelsSC ChannelsWS ChannelsSOIP_S SampleRateREC SampleRateSC SampleRateWS SampleRateSOIP_S AudioFormatREC MP3BitRateREC " &
        "mp3BitRateSC mp3BitRateWS mp3BitRateSOIP LeftLineInLevelREC RightLineInLevelREC LeftLineInLevelSC RightLineInLevelSC LeftLineInLevelWS RightLineInLevelWS " &
        "LeftLineInLevelSOIP RightLineInLevelSOIP LeftSpeakerOut RightSpeakerOut RecorderMode RecorderUIDMode " &
        "AudioLoopback AudioTestService URLAudioGain TestToneFrequency TestToneLevel TestToneType LevelMeters LevelIndicators ScopeMode " &
        "WSPort WSTitle WSStreamDesc WSStreamName WSAudioStreamPassword WSScannerMonitorPassword WSScannerControlPassword WSFileFolderPassword WSMasterPassword WSServeFolder " &
        "MRUList_C MRUList_D gsDBFile " &
        "SOIP_S_Port SOIP_S_Password SCServerType SCAddress SCPort SCPassword SCMount MetaDataSource MetadataCustomFormat " &
        "MetaDataOtherProgramLocation MetaDataFile MetaDataFileOption MetaDataFilter MetaDataShowScanningTag MetaDataScanningTag BroadcastLockoutFlagSC BroadcastLockoutFlagWS").Trim.Split(" "c)

    ''' <summary>
    ''' Starts the program: sets up what the forms read, shows FrmSplash with the trial and
    ''' registration check, then runs FrmMain. A run that the check refuses ends at the splash.
    ''' </summary>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        If Not Start() Then Exit Sub
        ' The loop ends once the main window has closed and the loop is idle again: a quit message
        ' posted while the poll's DoEvents runs would be taken by DoEvents, and one posted to the
        ' closed main window would be lost.
        ' The handler removes itself, so a later message loop on this thread is not ended too.
        Dim ExitLoop As EventHandler = Nothing
        ExitLoop = Sub()
                       RemoveHandler Application.Idle, ExitLoop
                       Application.ExitThread()
                   End Sub
        AddHandler fMain.FormClosed, Sub() AddHandler Application.Idle, ExitLoop
        fMain.Show()
        Application.Run()
        SaveOptions()
    End Sub

    ''' <summary>
    ''' Everything before the message loop. Returns False when the trial has run out and no valid
    ''' registration exists; fMain is then not created.
    ''' </summary>
    Public Function Start() As Boolean
        If String.IsNullOrEmpty(ProgramDataFilesPath) Then
            ProgramDataFilesPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), Application.ProductName) & Path.DirectorySeparatorChar
        End If
        Directory.CreateDirectory(ProgramDataFilesPath)
        If String.IsNullOrEmpty(HistoryFolder) Then HistoryFolder = ProgramDataFilesPath & "History" & Path.DirectorySeparatorChar
        If String.IsNullOrEmpty(RecordingFolder) Then RecordingFolder = ProgramDataFilesPath & "Recordings" & Path.DirectorySeparatorChar
        If String.IsNullOrEmpty(RecordingUIDFolder) Then RecordingUIDFolder = ProgramDataFilesPath & "Recordings UID" & Path.DirectorySeparatorChar
        If String.IsNullOrEmpty(CChLogFolder) Then CChLogFolder = ProgramDataFilesPath
        gsDBFile = ProgramDataFilesPath & "Database.xml"
        SDSProfileLocation = ProgramDataFilesPath
        LoadOptions()
        DarkMode.SetDarkMode()
        GDSMain = New DataSet("MAIN")
        GDVChannels_A = New DataView
        GDVScan_A = New DataView
        GDVSearch_A = New DataView
        GDVTrunkListBank_A = New DataView
        ' The main window is made first, as it is the source of the dark-mode event that every
        ' themed form, FrmKey included, subscribes to when it is shown.
        fMain = New FrmMain
        dmMain = fMain

        DaysLeft = PSS.TrialDaysLeft(ProgramDataFilesPath)
        Dim Splash As New FrmSplash
        If IsRegistered() Then
            Splash.SetValues(1)
            Splash.Show()
            Application.DoEvents()
            AddHandler fMain.Shown, Sub() Splash.Close()
        Else
            ' A trial waits on its splash: OK goes on while days are left, and once the trial has run
            ' out OK marks the splash "Shutdown" and only an accepted key would go on.
            Splash.SetValues(2)
            Splash.ShowDialog()
            Dim Shutdown As Boolean = CStr(Splash.Tag) = "Shutdown"
            Splash.Dispose()
            If Shutdown OrElse (DaysLeft < 0 AndAlso Not IsRegistered()) Then
                fMain.Dispose()
                fMain = Nothing
                dmMain = Nothing
                Return False
            End If
        End If
        ' Shortcuts.txt is read now and again whenever it is saved, so edits made through "Edit
        ' Shortcuts" take effect while the program runs.
        ReadShortcutsFile()
        ShortcutsWatcher = New FileSystemWatcher(ProgramDataFilesPath, "Shortcuts.txt")
        AddHandler ShortcutsWatcher.Changed, Sub() ReadShortcutsFile()
        AddHandler ShortcutsWatcher.Created, Sub() ReadShortcutsFile()
        ShortcutsWatcher.EnableRaisingEvents = True
        AddHandler fMain.Shown, Sub()
                                    ProgramFinishedLoading = True
                                    RS_SetViewSize()
                                End Sub
        Return True
    End Function

    ''' <summary>True when a registration is held; PSS accepts none, so this stays False.</summary>
    Public Function IsRegistered() As Boolean
        Return Registered = PSS.a17("gqedfvhcuioh") AndAlso PSS.GetRegistrationValid = RegistrationValid
    End Function

    ''' <summary>Reads the option values kept by SaveOptions; a value that is missing keeps its default.</summary>
    Public Sub LoadOptions()
        Dim FileName As String = ProgramDataFilesPath & OptionsFileName
        If Not File.Exists(FileName) Then Exit Sub
        Dim Doc As XDocument = XDocument.Load(FileName)
        For Each Name As String In OptionNames
            Dim Element As XElement = Doc.Root.Element(Name)
            Dim Field As Reflection.FieldInfo = GetType(Main).GetField(Name)
            If Element Is Nothing OrElse Field Is Nothing Then Continue For
            Try
                If Field.FieldType Is GetType(List(Of String)) Then
                    Field.SetValue(Nothing, Element.Elements("Item").Select(Function(x) x.Value).ToList)
                ElseIf Field.FieldType Is GetType(List(Of String())) Then
                    Field.SetValue(Nothing, Element.Elements("Item").Select(Function(x) x.Elements("Value").Select(Function(v) v.Value).ToArray).ToList)
                Else
                    Field.SetValue(Nothing, ComponentModel.TypeDescriptor.GetConverter(Field.FieldType).ConvertFromInvariantString(Element.Value))
                End If
            Catch ex As Exception
                ' A value that no longer converts keeps its default.
            End Try
        Next
    End Sub

    ''' <summary>Writes every option value to OptionsFileName in ProgramDataFilesPath.</summary>
    Public Sub SaveOptions()
        If String.IsNullOrEmpty(ProgramDataFilesPath) Then Exit Sub
        Dim Root As New XElement("Options")
        For Each Name As String In OptionNames
            Dim Field As Reflection.FieldInfo = GetType(Main).GetField(Name)
            Dim Value As Object = Field.GetValue(Nothing)
            If TypeOf Value Is List(Of String) Then
                Root.Add(New XElement(Name, CType(Value, List(Of String)).Select(Function(x) New XElement("Item", x))))
            ElseIf TypeOf Value Is List(Of String()) Then
                Root.Add(New XElement(Name, CType(Value, List(Of String())).Select(Function(x) New XElement("Item", x.Select(Function(v) New XElement("Value", v))))))
            ElseIf Value IsNot Nothing Then
                Root.Add(New XElement(Name, ComponentModel.TypeDescriptor.GetConverter(Field.FieldType).ConvertToInvariantString(Value)))
            End If
        Next
        Directory.CreateDirectory(ProgramDataFilesPath)
        Root.Save(ProgramDataFilesPath & OptionsFileName)
    End Sub

    ''' <summary>Writes a trace line, as Test.d does.</summary>
    Public Sub d(ByVal Text As String)
        Test.d(Text)
    End Sub

    ''' <summary>Text read from a database cell: Nothing and DBNull give an empty string.</summary>
    Public Function DBStringNullCheck(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return String.Empty
        Return CStr(Value)
    End Function

    ''' <summary>
    ''' A frequency as the scanners' commands take it: eight digits in 100 Hz steps, so "154.43"
    ''' gives "01544300". A whole number of 10,000 or more is taken as steps already; text that
    ''' is no number comes back trimmed.
    ''' </summary>
    Public Function FormatFreq2(ByVal Freq As Object) As String
        Dim Text As String = DBStringNullCheck(Freq).Trim
        Dim Value As Double
        If Not Double.TryParse(Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Value) Then Return Text
        If Text.Contains(".") OrElse Value < 10000 Then Value *= 10000
        Return Math.Round(Value).ToString("00000000", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The scanner's code for an analog tone shown as Text in the class-5 editor (the first entry of the DynDB_D.AnalogCodes pair whose second entry is Text), also as the imports write a CTCSS tone ("CTCSS 67.0 Hz").</summary>
    Public Function FindAnalogCodesBy2nd(ByVal Text As String) As String
        Return General.FindValueByValueInList(DynDB_D.AnalogCodes, Text.Replace("CTCSS ", String.Empty))
    End Function

    ''' <summary>The scanner's code for a digital code shown as Text, from DynDB_D.DigitalCodes.</summary>
    Public Function FindDigitalCodesBy2nd(ByVal Text As String) As String
        Return General.FindValueByValueInList(DynDB_D.DigitalCodes, Text)
    End Function

End Module

''' <summary>
''' The latest state the scanner reported: what it receives, where, and the display mode.
''' </summary>
Public Class ScannerData
    Public Activity As Boolean
    Public AlertColor As String = String.Empty
    Public AlertColor1 As String = String.Empty
    Public Bank As String = String.Empty
    Public Channel As String = String.Empty
    Public ChannelName As String = String.Empty
    Public DigitalStatus As String = String.Empty
    Public DisplayedSystemType As String = String.Empty
    Public DMRSlot As String = String.Empty
    Public FavoriteName As String = String.Empty
    Public Frequency As String = String.Empty
    Public FTOA As String = String.Empty
    Public FTOB As String = String.Empty
    Public GroupName As String = String.Empty
    Public InfoMode As String = String.Empty
    Public LO As Boolean
    Public Modulation As String = String.Empty
    Public Rssi1 As String = String.Empty
    Public Rssi2 As String = String.Empty
    Public ScanSearchDownDirection As Boolean
    Public ServiceColor As String = String.Empty
    Public ServiceType As String = String.Empty
    Public SiteName As String = String.Empty
    Public SystemName As String = String.Empty
    Public TalkGroup As String = String.Empty
    Public Tone As String = String.Empty
    Public UID1 As String = String.Empty
    Public UID2 As String = String.Empty
    Public UID3 As String = String.Empty
    Public WaterfallBand_Lower As Integer
    Public WaterfallBand_Step As Double
    Public WaterfallBand_Upper As Integer
    Public WaterfallSettings_MF As Double
End Class

''' <summary>
''' One trunk bank's settings of a class-1 scanner, held in Main.TBS(0 to 9).
''' </summary>
Public Class TBS_A
    Public TrunkType As String = String.Empty
    Public ICall As String = String.Empty
    Public Delay As String = String.Empty
    Public CCPlan As String = String.Empty
    Public FleetMap As String = String.Empty
    Public BaseFreq1 As String = String.Empty
    Public UpperFreq1 As String = String.Empty
    Public SpaceFreq1 As String = String.Empty
    Public OffsetChan1 As String = String.Empty
    Public BaseFreq2 As String = String.Empty
    Public UpperFreq2 As String = String.Empty
    Public SpaceFreq2 As String = String.Empty
    Public OffsetChan2 As String = String.Empty
    Public BaseFreq3 As String = String.Empty
    Public UpperFreq3 As String = String.Empty
    Public SpaceFreq3 As String = String.Empty
    Public OffsetChan3 As String = String.Empty
    Public BaseFreq4 As String = String.Empty
    Public UpperFreq4 As String = String.Empty
    Public SpaceFreq4 As String = String.Empty
    Public OffsetChan4 As String = String.Empty
    Public BaseFreq5 As String = String.Empty
    Public UpperFreq5 As String = String.Empty
    Public SpaceFreq5 As String = String.Empty
    Public OffsetChan5 As String = String.Empty
    Public BaseFreq6 As String = String.Empty
    Public UpperFreq6 As String = String.Empty
    Public SpaceFreq6 As String = String.Empty
    Public OffsetChan6 As String = String.Empty
    Public BlockSize1 As String = String.Empty
    Public BlockSize2 As String = String.Empty
    Public BlockSize3 As String = String.Empty
    Public BlockSize4 As String = String.Empty
    Public BlockSize5 As String = String.Empty
    Public BlockSize6 As String = String.Empty
    Public BlockSize7 As String = String.Empty
    Public BlockSize8 As String = String.Empty
    Public Record As Boolean
    Public Sbit As Boolean
    Public EndCode As Boolean
    Public AFS As Boolean
    Public Emergency As Boolean
    Public ActivityID As Boolean
End Class
