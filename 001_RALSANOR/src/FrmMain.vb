Option Compare Text

Imports System.IO
Imports System.Threading

''' <summary>
''' The main window: the virtual scanner docked under the menu, the tab pages that the radio
''' specific code fills, the status strip, and the link to the scanner (polling and the
''' download/upload commands).
''' </summary>
Public Class FrmMain

    Public Event DarkModeChangeEvent()

    Public WithEvents WebServer1 As WebServer
    Public WithEvents SOIP_S1 As SOIP_Server
    Public SOIP_C1 As Object
    Public WithEvents SourceClient1 As SourceClient
    Public URLAudioClient1 As IDisposable
    Public WithEvents WaveInRec As PlaybackProcesser
    Public WithEvents WaveInSC As PlaybackProcesser
    Public WithEvents WaveInWS As PlaybackProcesser
    Public WithEvents WaveInSOIP As PlaybackProcesser
    Public WithEvents PlaybackProcesser1 As PlaybackProcesser
    ''' <summary>The recorder of the Recordings tab, made when its Record box is first checked.</summary>
    Public Recorder1 As Recorder
    ''' <summary>The recorder of the unit ID tab, made when its Record box is first checked.</summary>
    Public RecorderUID1 As RecorderUID
    ''' <summary>Fills the History and FTO grids and keeps the four log grids (sort, copies, auto delete).</summary>
    Public LogGrids1 As LogGrids

    ''' <summary>The last reply to a poll, parsed by ProcessRXData.</summary>
    Public rxReturnPoll As String = String.Empty

    ''' <summary>The command levels this program may use; it holds every level.</summary>
    Public Permissions As Integer = -1

    ''' <summary>
    ''' The views that show the scanner in its own window. RS_SetViewSize lays out the docked scanner
    ''' for 0 to 6 (1 is display only), so these take values it leaves alone.
    ''' </summary>
    Private Const ViewWindow As Integer = 7, ViewSizableWindow As Integer = 8

    ''' <summary>Serial ports are opened at this rate; a UDP link ignores it.</summary>
    Private Const CommBaudRate As Integer = 115200

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub RaiseEvent_DarkModeChangeEvent()
        RaiseEvent DarkModeChangeEvent()
    End Sub

    ''' <summary>The scanner mode text shown in the status strip.</summary>
    Public ReadOnly Property GetScannerModeText As String
        Get
            Return StatusStrip1.Items(1).Text
        End Get
    End Property

    ''' <summary>
    ''' True when this program holds every bit of the command level asked for.
    ''' </summary>
    Public Function Allow(ByVal Level As Integer, ByVal Sender As Object) As Boolean
        Return (Permissions And Level) = Level
    End Function

#Region "Start and close"

    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        If VirtualScanner1 Is Nothing OrElse VirtualScanner1.IsDisposed Then VirtualScanner1 = New VirtualScanner
        SuspendLayout()
        Controls.Add(VirtualScanner1)
        VirtualScanner1.Dock = DockStyle.Top
        ' The last control sent to the back docks first: the menu above the virtual scanner.
        VirtualScanner1.SendToBack()
        MenuStrip1.SendToBack()
        ResumeLayout()
        TopMost = OnTop
        SetupLogGrid(DataGridView6, GetType(HistoryData))
        SetupLogGrid(DataGridView9, GetType(RecordingData))
        SetupLogGrid(DataGridView16, GetType(UIDData))
        SetupLogGrid(DataGridView17, GetType(FTOData))
        Dim LogGridMenu As New DMContextMenuStrip
        LogGridMenu.Items.Add("Find && Replace", Nothing, AddressOf LogGridFindReplace_Click)
        Dim ImportItem As ToolStripItem = LogGridMenu.Items.Add("Import Selected Rows To Editor", Nothing, AddressOf LogGridImport_Click)
        AddHandler LogGridMenu.Opening, Sub() ImportItem.Visible = LogGridMenu.SourceControl IsNot DataGridView9 AndAlso ScannerClass <> 2
        For Each Grid As DataGridView In {DataGridView6, DataGridView9, DataGridView16, DataGridView17}
            Grid.ContextMenuStrip = LogGridMenu
        Next
        For Each Bar As MyTrackBarAudioHortizontal In {TrackBar3, TrackBar1}
            AddHandler Bar.Button1.MouseDown, AddressOf PositionBar_MouseDown
            AddHandler Bar.Button1.MouseUp, AddressOf PositionBar_MouseUp
        Next
        AudioControl1.SetupAudioControl()
        LogGrids1 = New LogGrids
        ShowLogControls()

        SerialPortOpen()
        Dim Model As Main.RadioType
        If [Enum].TryParse(AskModel(), True, Model) Then _RadioType = Model
        RS_InitRadioType()
        ShowCommPorts()
        CheckMenuView()
        ' The view saved at the last close opens again.
        If ViewType = ViewWindow Then ViewVirtualScannerToolStripMenuItem_Click(Me, EventArgs.Empty)
        If ViewType = ViewSizableWindow Then ViewVirtualScannerSizableToolStripMenuItem_Click(Me, EventArgs.Empty)
        StatusBarDatabase()
        TimerPollStart()
        ' Turn Off C-CH Output as the program starts talking to the scanner; Minimize On Startup
        ' (Taskbar, or Notification Area, where the program has no icon).
        If ChangeCCLoad AndAlso DynCCH IsNot Nothing AndAlso Not DynCCH.IsDisposed Then DynCCH.TurnOff()
        If MinimizeStartup > 0 Then WindowState = FormWindowState.Minimized
        If WaitInternetConnection AndAlso (WSAutoStart OrElse SOIP_S_AutoStart OrElse SCAutoStart) AndAlso Not NetworkConnected() Then
            StartServersOnceOnline()
        Else
            StartServers()
        End If
    End Sub

    ''' <summary>
    ''' Wait For Internet Connection: the servers set to start wait for a network, five minutes at
    ''' most, then start.
    ''' </summary>
    Private Sub StartServersOnceOnline()
        Dim Waited As Stopwatch = Stopwatch.StartNew
        Dim Waiter As New Windows.Forms.Timer With {.Interval = 1000}
        StatusStrip1.Items(1).Text = "Waiting For Internet Connection"
        AddHandler Waiter.Tick, Sub()
                                    If Not ProgramClosing AndAlso Not NetworkConnected() AndAlso Waited.Elapsed.TotalMinutes < 5 Then Exit Sub
                                    Waiter.Dispose()
                                    StatusStrip1.Items(1).Text = String.Empty
                                    If Not ProgramClosing Then StartServers()
                                End Sub
        Waiter.Start()
    End Sub

    ''' <summary>True while a network interface other than the loopback is up.</summary>
    Private Shared Function NetworkConnected() As Boolean
        Return Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces.Any(Function(n) n.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up AndAlso
                                                                                   n.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Loopback)
    End Function

    ''' <summary>
    ''' Loading has finished: the floating control box, kept hidden while the model was set up,
    ''' shows beside the window.
    ''' </summary>
    Private Sub FrmMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ProgramFinishedLoading2 = True
        If ScannerControl1 IsNot Nothing AndAlso Not ScannerControl1.IsDisposed AndAlso ScannerControl1.Owner Is Me Then
            ScannerControl1.Visible = True
            SetScannerControl_ABC_Location()
        End If
        ' Load Database: the database last opened opens again; classes 3 to 5 open it in their editor.
        If LoadDBStartUp Then
            Select Case ScannerClass
                Case 1 : DynDB_A.OpenDBFile(True)
                Case 2 : DynDB_B.OpenDBFile()
                Case 3, 4 : If MRUList_C.Count > 0 Then DBFile_C = MRUList_C(0) : FavoritesEditorToolStripMenuItem.PerformClick()
                Case 5 : If MRUList_D.Count > 0 Then DBFile_D = MRUList_D(0) : FavoritesEditorToolStripMenuItem.PerformClick()
            End Select
        End If
        If LoadPEStartUp AndAlso ProfileEditorToolStripMenuItem.Available Then ProfileEditorToolStripMenuItem.PerformClick()
    End Sub

    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing stops the web server and scanner over IP: with listeners or clients connected the
        ' user is asked first, unless the options say not to.
        If Not ProgramClosing AndAlso Not DontShowClientsConnectedMessage AndAlso ((WebServer1 IsNot Nothing AndAlso CurrentListenersWS > 0) OrElse (SOIP_S1 IsNot Nothing AndAlso ListBox1.Items.Count > 0)) AndAlso
            MyMessageBox.Show(Me, "Clients Connected" & vbCr & vbCr & "Stop The Servers And Close?", "Clients Connected", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            e.Cancel = True
            Exit Sub
        End If
        ' File > Exit and the close box ask to save a changed DMA database; Cancel keeps the program open.
        If Not ProgramClosing AndAlso DynDB_B IsNot Nothing AndAlso DynDB_B.CloseDBFile() Then
            e.Cancel = True
            Exit Sub
        End If
        ' The favourites and class-5 editors ask to save as they close, which Mono skips when the
        ' program ends with them open: they are closed first, and one kept open keeps the program.
        For Each Editor As Form In New Form() {DynDB_C, DynDB_D}
            If ProgramClosing OrElse Editor Is Nothing OrElse Editor.IsDisposed OrElse Not Editor.Visible Then Continue For
            Editor.Close()
            If Not Editor.IsDisposed AndAlso Editor.Visible Then
                e.Cancel = True
                Exit Sub
            End If
        Next
        ' The C-CH Output choice on exit: Off, On, or On with Extended Data.
        If ChangeCCExit > 0 AndAlso DynCCH IsNot Nothing AndAlso Not DynCCH.IsDisposed Then
            If ChangeCCExit = 1 Then
                DynCCH.TurnOff()
            Else
                Dim Extended As Boolean = CCHExtendendData
                DynCCH.CheckBox1.Checked = ChangeCCExit = 3
                DynCCH.TurnOn()
                CCHExtendendData = Extended
            End If
        End If
        ProgramClosing = True
        SerialPortClose()
        StopServers()
        If LogGrids1 IsNot Nothing Then LogGrids1.SaveGrids()
    End Sub

    ''' <summary>
    ''' A global hot key that the Shortcuts module registered on this window (WM_HOTKEY) runs its
    ''' shortcut, and the profile editor's FTP requests (WM_COPYDATA) are carried out.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = NativeMethods.WM_HOTKEY Then
            For Each Registered As String() In RegisterHotKeysList.ToArray
                If Registered(0) = m.WParam.ToString Then ExecuteShortcuts(Registered(1))
            Next
        End If
        If m.Msg = NativeMethods.WM_COPYDATA Then FTPReadWriteProfile.ReceiveFromProfileEditor(m.LParam)
        MyBase.WndProc(m)
    End Sub

    Public Sub WindowsShutdown()
        ProgramClosing = True
    End Sub

#End Region

#Region "Scanner link"

    ''' <summary>
    ''' Opens Main.SerialPort1 on Main.CommPort: a serial port, or UDP when the name is "URL".
    ''' "NONE" or no name leaves the port closed.
    ''' </summary>
    Private Sub SerialPortOpen()
        SerialPortClose()
        If String.IsNullOrEmpty(CommPort) OrElse CommPort = "NONE" Then
            StatusStrip1.Items(0).Text = "Not Connected"
            Exit Sub
        End If
        SerialPort1 = New MySerialPort With {.PortName = CommPort, .BaudRate = CommBaudRate, .Encoding = System.Text.Encoding.GetEncoding(28591),
            .ReadTimeout = 500, .WriteTimeout = 500, .DtrEnable = True, .RtsEnable = True}
        Try
            SerialPort1.Open()
            StatusStrip1.Items(0).Text = CommPort
        Catch ex As Exception
            StatusStrip1.Items(0).Text = CommPort & " - " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Asks the scanner for its model with MDL. Returns the model, or empty when no scanner
    ''' answers within 1.5 seconds.
    ''' </summary>
    Private Function AskModel() As String
        If SerialPort1 Is Nothing OrElse Not SerialPort1.IsOpen Then Return String.Empty
        Dim Reply As String = String.Empty
        SerialPort1.ReadExisting()
        SerialPort1.Write("MDL" & vbCr)
        Dim sw As Stopwatch = Stopwatch.StartNew
        Do While sw.ElapsedMilliseconds < 1500
            Thread.Sleep(50)
            Reply &= SerialPort1.ReadExisting
            If Reply.Contains("MDL,") AndAlso Reply.EndsWith(vbCr) Then Exit Do
        Loop
        Dim x As Integer = Reply.IndexOf("MDL,")
        If x < 0 Then Return String.Empty
        Return Reply.Substring(x + 4).Split(CChar(vbCr))(0).Trim
    End Function

    ''' <summary>
    ''' Lists the ports on the Main tab (None, the serial ports by number and, for the network
    ''' models, URL) with CommPort selected.
    ''' </summary>
    Private Sub ShowCommPorts() Handles ComboBoxCommPort.DropDown
        GetComPorts(ComboBoxCommPort)
        Dim Port As String = If(CommPort = "URL", CommPort, System.Text.RegularExpressions.Regex.Replace(If(CommPort, String.Empty), "[^0-9]", String.Empty))
        If ComboBoxCommPort.Items.Contains(Port) Then ComboBoxCommPort.SelectedItem = Port
    End Sub

    ''' <summary>
    ''' The port chosen on the Main tab becomes CommPort (a number is that COM port) and the link
    ''' opens again on it; the model then follows the scanner's MDL reply, as at the start.
    ''' </summary>
    Private Sub ComboBoxCommPort_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxCommPort.SelectionChangeCommitted
        Dim Port As String = CStr(ComboBoxCommPort.SelectedItem)
        CommPort = If(Port = "None", "NONE", If(Port = "URL", Port, "COM" & Port))
        SerialPortOpen()
        Dim Model As Main.RadioType
        If [Enum].TryParse(AskModel(), True, Model) AndAlso Model <> _RadioType Then
            _RadioType = Model
            RS_InitRadioType()
            CheckMenuView()
        End If
        ShowCommPorts()
        DisplayCustomCaption()
        TimerPollStart()
    End Sub

    Public Sub SerialPortClose()
        TimerPoll.Stop()
        If SerialPort1 IsNot Nothing Then
            SerialPort1.Close()
        End If
        If Not ProgramClosing Then StatusStrip1.Items(0).Text = "Not Connected"
    End Sub

    ''' <summary>
    ''' Sends a download/upload command and returns the scanner's reply.
    ''' </summary>
    Public Function TxrxSerialPortDLULModes(ByVal SendData As String) As String
        TimerPoll.Stop()
        Return SerialPortSendReceiveDLUL(SendData, False)
    End Function

    ''' <summary>
    ''' Leaves programming mode with EPG.
    ''' </summary>
    Public Sub TxrxSerialPortDLULModes_EPG_vbCr(ByVal FromBandScope As Boolean, ByVal ExtendedTimeout As Boolean)
        TimerPoll.Stop()
        SerialPortSendReceiveDLUL("EPG" & vbCr, ExtendedTimeout)
    End Sub

    ''' <summary>
    ''' Turns a number into the key presses that type it on a class 1 scanner: a digit d is
    ''' "KEY02 d" and the decimal point is KEY03.
    ''' </summary>
    Public Function InsertKey(ByVal Number As String) As String
        Dim sb As New System.Text.StringBuilder
        If Number Is Nothing Then Return String.Empty
        For Each c As Char In Number
            If Char.IsDigit(c) Then
                sb.Append("KEY02 " & c & vbCr)
            ElseIf c = "."c Then
                sb.Append("KEY03" & vbCr)
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Tells the clients of the scanner-over-IP server what the scanner is doing.
    ''' </summary>
    Public Sub TxServer(ByVal Command As String, ByVal Data As String)
        If SOIP_S1 Is Nothing Then Exit Sub
        SOIP_S1.SendDataClients(Command & If(String.IsNullOrEmpty(Data), String.Empty, " " & Data))
    End Sub

    Public Sub SendAudioMute()
        If Not VirtualScanner1.Mute_CheckBox.Checked Then TxrxSerialPortDLULModes("MUN" & vbCr)
    End Sub

    Public Sub SendAudioRestore()
        If Not VirtualScanner1.Mute_CheckBox.Checked Then TxrxSerialPortDLULModes("MUA" & vbCr)
    End Sub

    ''' <summary>
    ''' Goes back to polling, after the start or after a download/upload.
    ''' </summary>
    Public Sub TimerPollStart()
        OperationMode = 0
        VirtualScanner1.Panel1.Enabled = True
        TabControl1.Enabled = True
        TimerPoll.Start()
    End Sub

    ''' <summary>
    ''' One poll: the pending key press and the model's status queries go out, and the reply is
    ''' parsed. The timer is stopped while the poll waits, so polls never overlap.
    ''' </summary>
    Private Sub TimerPoll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerPoll.Tick
        TimerPoll.Stop()
        If ProgramClosing Then Exit Sub
        UpdateLogGridRows()
        If OperationMode <> 0 AndAlso OperationMode <> 2 Then Exit Sub
        If SerialPort1 IsNot Nothing AndAlso SerialPort1.IsOpen Then
            ' Update Scanner Clock: the HP and SDS scanners' clock is set with the first poll and once a day.
            Static ClockSet As Date
            If UpdateScannerClock AndAlso (ScannerClass = 3 OrElse ScannerClass = 4) AndAlso ClockSet <> Today Then
                ClockSet = Today
                KeyPressedFlag &= ClockCommand() & vbCr
            End If
            RS_NormPolls()
            KeyPressedFlag = String.Empty
            Dim Reply As String = SerialPortSendReceivePoll(txPoll.ToString)
            RadioResponding = Reply <> String.Empty
            If RadioResponding Then
                WriteScannerData(Reply)
                rxReturnPoll = Reply
                ProcessRXData()
                TxServer("PS31," & Reply, String.Empty)
            End If
            ' A port chosen while the poll waited has closed this link and started the polls again.
            If ProgramClosing OrElse Not SerialPort1.IsOpen Then Exit Sub
            StatusStrip1.Items(0).Text = CommPort & If(RadioResponding, String.Empty, " - No Reply")
        End If
        If Not ProgramClosing AndAlso (OperationMode = 0 OrElse OperationMode = 2) Then TimerPoll.Start()
    End Sub

    ''' <summary>The DTM command that sets the scanner's clock to this computer's: daylight saving, date and time.</summary>
    Public Shared Function ClockCommand() As String
        Return "DTM," & If(TimeZoneInfo.Local.IsDaylightSavingTime(Now), "1", "0") & "," & Now.ToString("yyyy,MM,dd,HH,mm,ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Scanner Data To "Scanner Data.txt" File: each poll's reply is added, All Data after a START
    ''' line as the test replay (Test_Run_Scanner_Data) reads it, With ASCII Codes each control
    ''' character as its code in angle brackets, GLG Only its GLG lines.
    ''' </summary>
    Private Shared Sub WriteScannerData(ByVal Reply As String)
        Dim Text As String
        Select Case WriteScannerDataToFile
            Case 1 : Text = "START" & vbCrLf & Reply.Replace(vbCr, vbCrLf)
            Case 2 : Text = "START" & vbCrLf & String.Concat(Reply.Select(Function(c) If(AscW(c) < 32, "<" & AscW(c) & ">" & If(c = vbCr, vbCrLf, String.Empty), c.ToString)))
            Case 3 : Text = String.Concat(Reply.Split(CChar(vbCr)).Where(Function(Line) Line.StartsWith("GLG")).Select(Function(Line) Line & vbCrLf))
            Case Else : Exit Sub
        End Select
        File.AppendAllText(ProgramDataFilesPath & "Scanner Data.txt", Text)
    End Sub

    ''' <summary>
    ''' A key held down past the timer's interval is sent as a hold.
    ''' </summary>
    Private Sub TimerKeyDown_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerKeyDown.Tick
        TimerKeyDown.Stop()
        If KeyDownType <> String.Empty Then KEYtxPoll(RS_Keypad(KeyDownType, True))
    End Sub

    Public Sub ClearScannerData()
        rxReturnPoll = String.Empty
        ScannerData1 = New ScannerData
        DisplayData = String.Empty
    End Sub

    ''' <summary>
    ''' Parses the reply to a poll (rxReturnPoll) into ScannerData1, the display and the knobs.
    ''' </summary>
    Public Sub ProcessRXData()
        If String.IsNullOrEmpty(rxReturnPoll) Then Exit Sub
        Dim Lines() As String = rxReturnPoll.Replace(vbLf, String.Empty).Split(CChar(vbCr))
        Dim Line1 As String = String.Empty
        ' Class 1: a poll whose RIF reply is not read, malformed or missing, carries no channel or frequency.
        If ScannerClass = 1 Then ScannerData1.Channel = String.Empty : ScannerData1.Frequency = String.Empty
        For Each Line As String In Lines
            If Line = String.Empty Then Continue For
            Dim f() As String = Line.Split(","c)
            Select Case Line.Split(","c, " "c)(0)
                Case "STS"
                    DisplayData = CommaParser(Line.Substring(4))
                    ' The status fields follow the display's text/attribute pairs; the sixth is the
                    ' signal meter's bars.
                    ScannerData1.Rssi2 = Field(f, 2 + 2 * Field(f, 1).Length + 5)
                    VirtualScanner1.Display1.Data = DisplayData
                Case "GLG"
                    ScannerData1.Frequency = Field(f, 1)
                    ScannerData1.Modulation = Field(f, 2)
                    ScannerData1.Tone = Field(f, 4)
                    ScannerData1.SystemName = Field(f, 5)
                    ScannerData1.GroupName = Field(f, 6)
                    ScannerData1.ChannelName = Field(f, 7)
                    ScannerData1.Activity = Field(f, 8) = "1"
                    If ScannerData1.Frequency.Contains(".") OrElse ScannerData1.Frequency = String.Empty Then
                        ScannerData1.TalkGroup = String.Empty
                        VirtualScanner1.FrequencyDisplay1.Value = ScannerData1.Frequency
                    Else
                        ScannerData1.TalkGroup = ScannerData1.Frequency
                    End If
                Case "VOL"
                    SetKnob(2, Field(f, 1))
                Case "SQL"
                    SetKnob(1, Field(f, 1))
                Case "PWR"
                    ScannerData1.Rssi1 = Field(f, 1)
                Case "GSI"
                    ' The ScannerInfo XML follows on the next lines of the reply.
                    Dim a As Integer = rxReturnPoll.IndexOf("<ScannerInfo"), b As Integer = rxReturnPoll.IndexOf("</ScannerInfo>")
                    If a >= 0 AndAlso b > a Then ProcessGSI(rxReturnPoll.Substring(a, b - a + 14))
                Case "LCD"
                    ' Class 1 scanners send the four rows and their attributes as eight bracketed
                    ' pieces, 128 characters together.
                    DisplayData = String.Concat(Bracketed(Line))
                    VirtualScanner1.Display1.Data = DisplayData
                Case "RIF"
                    ' Class 1: "RIF C001 F01544300", the channel and the frequency (as GLG gives it, 0154.4300).
                    Dim r() As String = Line.Split(" "c)
                    If r.Length > 2 AndAlso r(1).Length > 1 AndAlso r(2).Length = 9 AndAlso (r(1).Substring(1) & r(2).Substring(1)).All(AddressOf Char.IsDigit) Then
                        ScannerData1.Channel = r(1).Substring(1)
                        ScannerData1.Frequency = r(2).Substring(1).Insert(4, ".")
                    End If
                Case "SQ"
                    ' Class 1: "SQ 1" while the squelch is open, and "SG 4" the signal; with no channel
                    ' read from the poll's RIF, nothing was heard.
                    ScannerData1.Activity = Line = "SQ 1" AndAlso ScannerData1.Frequency <> String.Empty
                Case "SG"
                    ScannerData1.Rssi1 = Line.Substring(2).Trim
                Case "MOT", "EDW", "EDN", "LTR", "P25", "DMR"
                    ' Control-channel output goes to the C-CH Output tab while its output is on.
                    If DynCCH IsNot Nothing AndAlso DynCCH.IsOn Then DynCCH.AddCCHOutput(Line)
                Case "LINE1"
                    Line1 = String.Concat(Bracketed(Line))
                Case "LINE2"
                    ' The BC780XLT sends its screen as LINE1 and LINE2, 126 characters together.
                    DisplayData = Line1 & String.Concat(Bracketed(Line))
                    VirtualScanner1.Display1.Data = DisplayData
            End Select
        Next
        StatusStrip1.Items(1).Text = If(ScannerData1.InfoMode <> String.Empty, ScannerData1.InfoMode.ToUpper, String.Empty)
        ' The display takes its activity colours (alert light or service colour) from what was heard.
        VirtualScanner1.Display1.Activity = ScannerData1.Activity
        DisplayCustomCaption()
        ChannelHeard()
    End Sub

    ''' <summary>
    ''' After each poll the stream title is made again, and a channel that has just become active
    ''' is posted to the webhook.
    ''' </summary>
    Private Sub ChannelHeard()
        Static LastHeard As String = String.Empty
        Common_PS_RF.GetMetaData()
        Dim Heard As String = If(ScannerData1.Activity, ScannerData1.SystemName & "|" & ScannerData1.ChannelName & "|" & ScannerData1.Frequency, String.Empty)
        If WebhookEnable AndAlso Heard <> String.Empty AndAlso Heard <> LastHeard Then
            Dim Posting As Task = Webhook.SendHttpPostJsonChannelInfo()
        End If
        ' Write Current Channel Information: each channel heard replaces "Current Channel.txt".
        If WriteChannelInfo AndAlso Heard <> String.Empty AndAlso Heard <> LastHeard Then
            File.WriteAllLines(ProgramDataFilesPath & "Current Channel.txt", {"System: " & ScannerData1.SystemName, "Group: " & ScannerData1.GroupName,
                               "Channel: " & ScannerData1.ChannelName, "Frequency / TGID: " & Common_PS_RF.GetFreqTGID1()})
        End If
        ' In the channel and frequency modes each channel heard is recorded to a file of its own;
        ' VOX mode starts and stops on the audio level instead.
        If Recorder1 IsNot Nothing AndAlso RecorderCheckBox101.Checked AndAlso (RecorderMode = 1 OrElse RecorderMode = 2) AndAlso Heard <> LastHeard Then
            If Heard <> String.Empty Then Recorder1.StartRecordLogging(1, Now) Else Recorder1.StopRecordLogging(1)
        End If
        LastHeard = Heard
        ' Each unit ID heard is recorded and listed under its ID (class 2 keys on the ID before the
        ' look-up, classes 3 and 4 on the unit number); it stops when the unit is no longer heard.
        Static LastUID As String = String.Empty
        Dim UID As String = If(Not ScannerData1.Activity, String.Empty, If(ScannerClass = 2, ScannerData1.UID1, ScannerData1.UID3))
        If RecorderUID1 IsNot Nothing AndAlso RecorderUIDCheckBox101.Checked AndAlso UID <> LastUID Then
            If UID <> String.Empty Then RecorderUID1.StartRecordLogging(1, Now, UID) Else RecorderUID1.StopRecordLogging(1)
        End If
        LastUID = UID
        If LogGrids1 IsNot Nothing Then LogGrids1.Poll()
    End Sub

    ''' <summary>The texts between [ and ] in a class 1 reply.</summary>
    Private Shared Function Bracketed(ByVal Line As String) As List(Of String)
        Dim Pieces As New List(Of String)
        Dim a As Integer = Line.IndexOf("[")
        Do While a >= 0
            Dim b As Integer = Line.IndexOf("]", a + 1)
            If b < 0 Then Exit Do
            Pieces.Add(Line.Substring(a + 1, b - a - 1))
            a = Line.IndexOf("[", b + 1)
        Loop
        Return Pieces
    End Function

    Private Shared Function Field(ByVal f() As String, ByVal i As Integer) As String
        If i < f.Length Then Return f(i).Trim
        Return String.Empty
    End Function

    ''' <summary>Sets knob 1 (squelch) or 2 (volume) of the front panel from the scanner.</summary>
    Private Shared Sub SetKnob(ByVal Knob As Integer, ByVal Value As String)
        If Not IsNumeric(Value) Then Exit Sub
        Dim k As KnobType2 = Nothing
        If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
            k = If(Knob = 1, VirtualScanner1.FrontPanel_DMA1.ScannerKnob1, VirtualScanner1.FrontPanel_DMA1.ScannerKnob2)
        ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
            k = If(Knob = 1, VirtualScanner1.FrontPanel_HP1.ScannerKnob1, VirtualScanner1.FrontPanel_HP1.ScannerKnob2)
        ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
            k = If(Knob = 1, VirtualScanner1.FrontPanel_SDS1.ScannerKnob1, VirtualScanner1.FrontPanel_SDS1.ScannerKnob2)
        End If
        If k IsNot Nothing AndAlso k.Value1 <> CInt(Value) Then k.Value = CInt(Value)
    End Sub

    ''' <summary>
    ''' The GSI reply of the HP and SDS scanners: ScannerInfo XML with the mode and what is
    ''' received.
    ''' </summary>
    Private Shared Sub ProcessGSI(ByVal Xml As String)
        Dim Info As XElement
        Try
            Info = XDocument.Parse(Xml).Root
        Catch ex As Exception
            Exit Sub
        End Try
        ScannerData1.InfoMode = CStr(Info.Attribute("Mode"))
        Dim Item = Function(Name As String) As String
                       Dim el As XElement = Info.Element(Name)
                       If el Is Nothing OrElse el.Attribute("Name") Is Nothing Then Return String.Empty
                       Return el.Attribute("Name").Value
                   End Function
        ScannerData1.FavoriteName = Item("MonitorList")
        ScannerData1.SystemName = Item("System")
        ScannerData1.GroupName = Item("Department")
        ScannerData1.ChannelName = If(Item("TGID") <> String.Empty, Item("TGID"), Item("ConvFrequency"))
        ScannerData1.SiteName = Item("Site")
        Dim t As XElement = Info.Element("TGID")
        If t IsNot Nothing AndAlso t.Attribute("TGID") IsNot Nothing Then ScannerData1.TalkGroup = t.Attribute("TGID").Value
        Dim c As XElement = Info.Element("ConvFrequency")
        If c IsNot Nothing AndAlso c.Attribute("Freq") IsNot Nothing Then
            ScannerData1.Frequency = c.Attribute("Freq").Value.Replace("MHz", String.Empty).Trim
            VirtualScanner1.FrequencyDisplay1.Value = ScannerData1.Frequency
        End If
        Dim p As XElement = Info.Element("Property")
        If p IsNot Nothing AndAlso p.Attribute("Rssi") IsNot Nothing Then ScannerData1.Rssi1 = p.Attribute("Rssi").Value
        ' A channel is heard while the signal meter shows a bar, as GLG's squelch field tells.
        ScannerData1.Activity = p IsNot Nothing AndAlso Val(CStr(p.Attribute("Sig"))) > 0
        ' The unit heard on a trunked system: its number, and the name the scanner looked up.
        Dim u As XElement = Info.Element("UnitID")
        ScannerData1.UID3 = If(u Is Nothing, String.Empty, If(CStr(u.Attribute("U_Id")), String.Empty).Trim)
        ScannerData1.UID1 = ScannerData1.UID3
        ScannerData1.UID2 = If(u Is Nothing OrElse CStr(u.Attribute("Name")) = String.Empty, ScannerData1.UID3, CStr(u.Attribute("Name")))
        ' The channel's service type (with the colour the options give it) and avoid state, the
        ' system's type, and from the properties the digital status, TDMA slot, alert light and
        ' signal bars. An alert light that is off gives the display no colour.
        Dim Value = Function(el As XElement, Name As String) If(el Is Nothing, String.Empty, If(CStr(el.Attribute(Name)), String.Empty))
        Dim Channel As XElement = If(t, c)
        ScannerData1.ServiceType = Value(Channel, "SvcType")
        ScannerData1.ServiceColor = General.FindValueByKeyInList(ServicesCodesColorsList, ScannerData1.ServiceType)
        ScannerData1.LO = Value(Channel, "Avoid") <> String.Empty AndAlso Value(Channel, "Avoid") <> "Off"
        ScannerData1.DisplayedSystemType = Value(Info.Element("System"), "SystemType")
        ScannerData1.DigitalStatus = Value(p, "P25Status")
        ScannerData1.DMRSlot = If(IsNumeric(Value(p, "TdmaSlot")), "/" & Value(p, "TdmaSlot"), String.Empty)
        ScannerData1.AlertColor = Value(p, "A_Led")
        ScannerData1.AlertColor1 = If(ScannerData1.AlertColor = "Off", String.Empty, ScannerData1.AlertColor)
        ScannerData1.Rssi2 = Value(p, "Sig")
    End Sub

    ''' <summary>
    ''' The display part of an STS reply: the display form and its text/attribute pairs, without
    ''' the trailing status fields (squelch, mute, battery ...). The form has one digit per line.
    ''' </summary>
    Public Function CommaParser(ByVal Data As String) As String
        If Data Is Nothing Then Return String.Empty
        Data = Data.TrimEnd(CChar(vbCr))
        Dim f() As String = Data.Split(","c)
        Dim Count As Integer = 1 + 2 * f(0).Length
        If f.Length <= Count Then Return Data & ","
        Return String.Join(",", f, 0, Count) & ","
    End Function

#End Region

#Region "Window"

    ''' <summary>
    ''' A log grid gets one column for each field of its row type, sorted by LogGrids on a header
    ''' click; SetGridVisibles2 shows the columns the model lists. The grids show their lists
    ''' (LogList) in virtual mode.
    ''' </summary>
    Private Shared Sub SetupLogGrid(ByVal Grid As DataGridView, ByVal RowType As Type)
        For Each p As Reflection.PropertyInfo In RowType.GetProperties
            Grid.Columns.Add(New DataGridViewTextBoxColumn With {.Name = p.Name, .HeaderText = p.Name, .Tag = p, .SortMode = DataGridViewColumnSortMode.Programmatic, .Visible = False})
        Next
        Grid.VirtualMode = True
    End Sub

    ''' <summary>The rows a log grid shows: General.HistoryList, RecordList, UIDList or FTOList.</summary>
    Public Function LogList(ByVal Grid As DataGridView) As IList
        If Grid Is DataGridView6 Then Return General.HistoryList
        If Grid Is DataGridView9 Then Return General.RecordList
        If Grid Is DataGridView16 Then Return General.UIDList
        Return General.FTOList
    End Function

    ''' <summary>
    ''' Hide Controls Right Side of the options: the controls beside each log grid are hidden, or
    ''' shown again.
    ''' </summary>
    Public Sub ShowLogControls()
        For Each Page As KeyValuePair(Of TabPage, Boolean) In {New KeyValuePair(Of TabPage, Boolean)(TabPage13, HideHistoryLoggingControls), New KeyValuePair(Of TabPage, Boolean)(TabPage3, HideRecorderControls),
                                                               New KeyValuePair(Of TabPage, Boolean)(TabPage7, HideUIDRecorderControls), New KeyValuePair(Of TabPage, Boolean)(TabPage6, HideFTOLoggingControls)}
            For Each c As Control In Page.Key.Controls
                If Not TypeOf c Is DataGridView Then c.Visible = Not Page.Value
            Next
        Next
    End Sub

    ''' <summary>
    ''' The log grids' menu opens Find &amp; Replace, made again each time, on the grid of the page
    ''' shown.
    ''' </summary>
    Private Sub LogGridFindReplace_Click(ByVal sender As Object, ByVal e As EventArgs)
        If FrmFindReplace1 IsNot Nothing AndAlso Not FrmFindReplace1.IsDisposed Then FrmFindReplace1.Close()
        FrmFindReplace1 = New FrmFindReplace
        FrmFindReplace1.Show(Me)
    End Sub

    Private Sub LogGrid_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles DataGridView6.CellValueNeeded, DataGridView9.CellValueNeeded, DataGridView16.CellValueNeeded, DataGridView17.CellValueNeeded
        Dim Grid As DataGridView = DirectCast(sender, DataGridView)
        Dim List As IList = LogList(Grid)
        Dim p As Reflection.PropertyInfo = TryCast(Grid.Columns(e.ColumnIndex).Tag, Reflection.PropertyInfo)
        If p IsNot Nothing AndAlso e.RowIndex < List.Count Then e.Value = p.GetValue(List(e.RowIndex))
    End Sub

    ''' <summary>A value typed or replaced in a log grid goes to its row, but for the file name of a recording, which nothing renames.</summary>
    Private Sub LogGrid_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles DataGridView6.CellValuePushed, DataGridView9.CellValuePushed, DataGridView16.CellValuePushed, DataGridView17.CellValuePushed
        Dim Grid As DataGridView = DirectCast(sender, DataGridView)
        Dim p As Reflection.PropertyInfo = TryCast(Grid.Columns(e.ColumnIndex).Tag, Reflection.PropertyInfo)
        If p IsNot Nothing AndAlso p.Name <> "Filename" AndAlso e.RowIndex < LogList(Grid).Count Then p.SetValue(LogList(Grid)(e.RowIndex), CStr(e.Value))
    End Sub

    ''' <summary>Keeps the row counts of the virtual log grids, and the Recordings and UID counts, in step with their lists.</summary>
    Public Sub UpdateLogGridRows()
        For Each Grid As DataGridView In {DataGridView6, DataGridView9, DataGridView16, DataGridView17}
            If Grid.RowCount <> LogList(Grid).Count Then Grid.RowCount = LogList(Grid).Count
        Next
        If Label59.Text <> CStr(General.RecordList.Count) Then Label59.Text = CStr(General.RecordList.Count)
        If Label108.Text <> CStr(General.UIDList.Count) Then Label108.Text = CStr(General.UIDList.Count)
    End Sub

    ''' <summary>
    ''' Lays out the window after the virtual scanner, the view or the model changed: the window
    ''' grows to hold the virtual scanner and the database editor of TabPage11, which is then
    ''' fitted to its page.
    ''' </summary>
    Public Sub ReSize1(ByVal Code As Integer)
        If VirtualScanner1 Is Nothing OrElse WindowState = FormWindowState.Minimized Then Exit Sub
        If WindowState = FormWindowState.Normal Then
            Dim Content As Size = If(DynDB_A IsNot Nothing, DynDB_A.Size, New Size(600, 250))
            Dim Top As Integer = MenuStrip1.Height + Panel3.Height + StatusStrip1.Height + TabControl1.ItemSize.Height + 12
            If ViewType = 0 AndAlso VirtualScanner1.Parent Is Me Then Top += VirtualScanner1.Height
            Dim Width As Integer = Math.Max(ClientSize.Width, Math.Max(Content.Width + 60, If(VirtualScanner1.Parent Is Me, VirtualScanner1.Panel1.PreferredSize.Width, 0)))
            ClientSize = New Size(Width, Math.Max(ClientSize.Height, Top + Content.Height))
        End If
        If DynDB_A IsNot Nothing AndAlso DynDB_A.Parent IsNot Nothing AndAlso DynDB_A.Parent Is TabPage11 Then DynDB_A.ReSize1()
    End Sub

    ''' <summary>
    ''' The selected rows of the History, UID or FTO grid (the History grid's also from its Add
    ''' Selected Rows To Database button) go to the open editor's import of log rows: the class-1
    ''' database and the class-5 editor fill the bank shown from its first channel, the favorites
    ''' editor the favorites list of the selected node, else a new list.
    ''' </summary>
    Private Sub LogGridImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button53.Click
        Dim Grid As DataGridView = If(sender Is Button53, DataGridView6, TryCast(CType(CType(sender, ToolStripItem).Owner, ContextMenuStrip).SourceControl, DataGridView))
        Dim Editor As Control = If(ScannerClass = 1, CType(DynDB_A, Control), If(ScannerClass = 5, DynDB_D, If(ScannerClass = 2, Nothing, CType(DynDB_C, Control))))
        If Editor Is Nothing OrElse Editor.IsDisposed OrElse Not DBOpen Then
            If ScannerClass <> 2 Then Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If
        Dim Lines As ArrayList = LogRowLines(Grid, Editor Is DynDB_C)
        If Lines.Count = 0 Then Common_PS_RF.Message(Me, "Select At Least One Row", False) : Exit Sub
        If Editor Is DynDB_A Then
            Dim Bank As Integer = If(DynDB_A.TabControl2.SelectedTab Is DynDB_A.TabPage24, DynDB_A.TabControl3.SelectedIndex, DynDB_A.TabControl5.SelectedIndex) + 1
            DynDB_A.Import(4, Lines, Nothing, (Bank - 1) * (MaxChannels \ 11) + 1, General.GetEndingChannel_A_D(Bank), Bank, (Bank - 1) * 100 + 1, Bank * 100)
        ElseIf Editor Is DynDB_D Then
            DynDB_D.Import(4, Lines, Nothing, DynDB_D.TabControlChannels.SelectedIndex * DynDB_D.ChannelsPerBank + 1)
        Else
            Dim List As TreeNode = General.GetFirstLevelNode(DynDB_C.TreeView101.SelectedNode)
            DynDB_C.Import(Array.IndexOf({DataGridView6, DataGridView16, DataGridView17}, Grid) + 4, Lines, Nothing, String.Empty, If(List Is Nothing, String.Empty, CStr(List.GetHashCode)))
        End If
    End Sub

    ''' <summary>
    ''' The selected rows of a log grid in the line form the editors' imports read, the frequency
    ''' without its DMR slot and a tone code that means none left out: for the favorites editor
    ''' name, frequency or talk group, tone as its audio option, modulation and, from the UID grid,
    ''' unit ID and its name, tab-separated; else "CIN, frequency, tone" or, for a talk group,
    ''' "TIN, talk group", with the tone as the class-1 database reads it ("67.0", "023") or as
    ''' the class-5 editor reads it ("C 67.0", "D 023").
    ''' </summary>
    Private Shared Function LogRowLines(ByVal Grid As DataGridView, ByVal Favorites As Boolean) As ArrayList
        Dim Lines As New ArrayList
        If Grid Is Nothing Then Return Lines
        For Each Index As Integer In Grid.SelectedCells.Cast(Of DataGridViewCell).Select(Function(c) c.RowIndex).Distinct.OrderBy(Function(i) i)
            Dim Row As DataGridViewRow = Grid.Rows(Index)
            Dim Cell = Function(Column As String) If(Grid.Columns.Contains(Column), CStr(Row.Cells(Column).Value), String.Empty)
            Dim Name As String = If(Grid.Columns.Contains("Name"), Cell("Name"), Cell("ChannelTextTag"))
            Dim Frequency As String = RemoveSlot(Cell("Frequency")), Tone As String = LogGrids.ToneHeard(Cell("Tone"))
            Dim Shown As String = ImportValidationToneConversion_B(Tone)
            Dim Kind As String = If(Shown.EndsWith(" Hz"), "C", If(Shown.StartsWith("DCS "), "D", String.Empty)), Value As String = Shown.Replace(" Hz", String.Empty).Replace("DCS ", String.Empty)
            If Favorites Then
                Tone = If(Kind <> String.Empty, "TONE=" & Kind & Value, If(Shown = "Search", "TONE=Srch", Tone))
                Lines.Add(String.Join(vbTab, Name, If(Cell("TalkGroup") <> String.Empty, Cell("TalkGroup"), Frequency), Tone, Cell("Mod1"), If(Grid.Columns.Contains("UIDAfter"), Cell("UIDNumber") & vbTab & Cell("UIDAfter"), String.Empty)))
            ElseIf Cell("TalkGroup") <> String.Empty Then
                Lines.Add("TIN," & Cell("TalkGroup"))
            Else
                Lines.Add("CIN," & Frequency & "," & If(Kind = String.Empty, Tone, If(ScannerClass = 1, Value, Kind & " " & Value)))
            End If
        Next
        Return Lines
    End Function

    Private Sub FrmMain_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        If DynDB_A IsNot Nothing AndAlso DynDB_A.Parent IsNot Nothing AndAlso DynDB_A.Parent Is TabPage11 AndAlso Not NoResizeFlag Then DynDB_A.ReSize1()
    End Sub

    ''' <summary>
    ''' Builds the virtual scanner again for the current model, as a change of model or layout
    ''' in a virtual scanner window asks.
    ''' </summary>
    Public Sub ReloadVirtualScanner1(ByVal StartingScannerClass As Integer)
        If InvokeRequired Then
            BeginInvoke(Sub() ReloadVirtualScanner1(StartingScannerClass))
            Exit Sub
        End If
        If FrmVirtualScannerSizable1 IsNot Nothing Then FrmVirtualScannerSizable1.Close()
        RS_InitRadioType()
    End Sub

    ''' <summary>Keeps the positions of the virtual scanner windows for the next opening.</summary>
    Public Sub SelLocations()
        If FrmVirtualScanner1 IsNot Nothing AndAlso Not FrmVirtualScanner1.IsDisposed Then FrmVirtualScannerLocation = FrmVirtualScanner1.Location
        If FrmVirtualScannerSizable1 IsNot Nothing AndAlso Not FrmVirtualScannerSizable1.IsDisposed Then
            FrmVirtualScannerSizableLocation = FrmVirtualScannerSizable1.Location
            FrmVirtualScannerSizableSize = FrmVirtualScannerSizable1.Size
        End If
    End Sub

    ''' <summary>Checks the View menu item of the current view.</summary>
    Public Sub CheckMenuView()
        ViewNormalToolStripMenuItem.Checked = ViewType = 0
        ViewVirtualScannerToolStripMenuItem.Checked = ViewType = ViewWindow
        ViewVirtualScannerSizableToolStripMenuItem.Checked = ViewType = ViewSizableWindow
        ' Back in this window, the control box that belonged to a closed scanner window is made
        ' again beside this one.
        If ViewType = 0 AndAlso ScannerControl1 IsNot Nothing AndAlso (ScannerControl1.IsDisposed OrElse ScannerControl1.Owner IsNot Me) Then
            ScannerControl1.Close()
            ScannerControl1.Dispose()
            ScannerControl1 = New ScannerControl
            ScannerControl1.Show(Me)
            ScannerControl1.FullStyle = ControlBoxFullStyle
            ScannerControl_ABC_UserMoved = False
            SetScannerControl_ABC_Location()
        End If
    End Sub

    ''' <summary>
    ''' Places the floating control box beside its owner, unless the user moved it.
    ''' </summary>
    Public Sub SetScannerControl_ABC_Location()
        If ScannerControl1 Is Nothing OrElse ScannerControl_ABC_UserMoved Then Exit Sub
        Dim Owner1 As Form = If(ScannerControl1.Owner, Me)
        ScannerControl1.Location = New Point(Owner1.Right, Owner1.Top)
    End Sub

    Public Sub StatusBarDatabase()
        ' An editor closed after this window, as the program ends, finds no status bar.
        If IsDisposed Then Exit Sub
        Dim Text1 As String
        Select Case ScannerClass
            Case 1, 2
                Text1 = If(DBOpen, "Database: " & gsDBFile, "No Database Open")
            Case 3, 4
                Text1 = If(DBOpen, "Favorites: " & DBFile_C, "No Favorites File Open")
            Case 5
                Text1 = If(DBOpen, "Database: " & DBFile_D, "No Database Open")
            Case Else
                Text1 = String.Empty
        End Select
        StatusStrip1.Items(2).Text = Text1
    End Sub

    ''' <summary>Closes the dialogs that work on the open database.</summary>
    Public Sub CloseDataDialogs()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf f Is FrmFindReplace OrElse TypeOf f Is FrmCopyMove_A OrElse TypeOf f Is FrmDLUL_A OrElse TypeOf f Is FrmImport_A OrElse
               TypeOf f Is FrmExportPrint_A OrElse TypeOf f Is FrmImportClipboard_A_B_C_D Then f.Close()
        Next
    End Sub

    ''' <summary>
    ''' The window title: the model and port, or the custom format of the options (%ST scanner
    ''' type, %S system, %G group, %C channel, %F frequency).
    ''' </summary>
    Public Sub DisplayCustomCaption()
        Dim Caption As String
        If String.IsNullOrEmpty(CaptionCustomFormat) Then
            Caption = _RadioType.ToString & " - " & If(String.IsNullOrEmpty(CommPort), "NONE", CommPort)
        Else
            Caption = CaptionCustomFormat.Replace("%ST", _RadioType.ToString).Replace("%S", ScannerData1.SystemName).Replace("%G", ScannerData1.GroupName) _
                .Replace("%C", ScannerData1.ChannelName).Replace("%F", ScannerData1.Frequency)
        End If
        If Text <> Caption Then Text = Caption
    End Sub

    ''' <summary>
    ''' Shows the unit ID list again after the model changed: the grid reads its rows, with the
    ''' names looked up so far, from General.UIDList.
    ''' </summary>
    Public Sub InitiateUIDLookup()
        UpdateLogGridRows()
        DataGridView16.Invalidate()
    End Sub

    Public Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        Button5.Text = If(Button5.Text = "Start", "Stop", "Start")
    End Sub

    Public Sub DeleteHistoryRowsSelected(ByVal NoPrompt As Boolean)
        DeleteSelectedRows(DataGridView6, General.HistoryList, Nothing, NoPrompt)
    End Sub

    ''' <summary>
    ''' The log grids show their lists in virtual mode: the selected rows leave the list, and the
    ''' recording files of the recorder and unit ID rows are deleted with them (to the recycle bin
    ''' when the options say so).
    ''' </summary>
    Private Sub DeleteSelectedRows(Of T)(ByVal Grid As DataGridView, ByVal List As List(Of T), ByVal FileOf As Func(Of T, String), ByVal NoPrompt As Boolean)
        If Grid.SelectedRows.Count = 0 Then Exit Sub
        If Not NoPrompt AndAlso MessageBox.Show("Delete " & Grid.SelectedRows.Count & If(FileOf Is Nothing, " selected rows?", " selected recordings and their files?"), "Delete", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        ' An open cell edit goes to its own row before the rows below it move up.
        Grid.EndEdit()
        For i As Integer = Math.Min(Grid.RowCount, List.Count) - 1 To 0 Step -1
            If Grid.Rows(i).Selected Then
                If FileOf IsNot Nothing Then General.DeleteRecordingFile(FileOf(List(i)))
                List.RemoveAt(i)
            End If
        Next
        Grid.ClearSelection()
        UpdateLogGridRows()
        Grid.Invalidate()
    End Sub

    Public Sub DeleteRecordFilesSelected(ByVal NoPrompt As Boolean)
        DeleteSelectedRows(DataGridView9, General.RecordList, Function(r) r.Path & r.Filename, NoPrompt)
    End Sub

    Public Sub DeleteUIDRowsSelected(ByVal NoPrompt As Boolean)
        DeleteSelectedRows(DataGridView16, General.UIDList, Function(r) r.Path & r.Filename, NoPrompt)
    End Sub

    Public Sub DeleteFTORowsSelected(ByVal NoPrompt As Boolean)
        DeleteSelectedRows(DataGridView17, General.FTOList, Nothing, NoPrompt)
    End Sub

#End Region

#Region "Menu"

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsToolStripMenuItem.Click
        Using f As New FrmOptions
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub DatabaseNewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseNewToolStripMenuItem.Click
        If DynDB_A Is Nothing AndAlso DynDB_B Is Nothing Then Exit Sub
        Using d As New SaveFileDialog With {.Filter = "Database (*.xml)|*.xml", .FileName = Path.GetFileName(gsDBFile)}
            If d.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            If DynDB_B IsNot Nothing AndAlso DynDB_B.CloseDBFile() Then Exit Sub
            gsDBFile = d.FileName
        End Using
        If DynDB_B IsNot Nothing Then DynDB_B.CloseDBFile() : DynDB_B.CreateDBFile() Else DynDB_A.CloseDBFile() : DynDB_A.CreateDBFile()
        TabControl1.SelectedTab = TabPage11
    End Sub

    Private Sub DatabaseOpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseOpenToolStripMenuItem.Click
        If DynDB_A Is Nothing AndAlso DynDB_B Is Nothing Then Exit Sub
        Using d As New OpenFileDialog With {.Filter = "Database (*.xml)|*.xml", .FileName = Path.GetFileName(gsDBFile)}
            If d.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            If DynDB_B IsNot Nothing AndAlso DynDB_B.CloseDBFile() Then Exit Sub
            gsDBFile = d.FileName
        End Using
        If DynDB_B IsNot Nothing Then DynDB_B.OpenDBFile() Else DynDB_A.OpenDBFile()
        TabControl1.SelectedTab = TabPage11
    End Sub

    Private Sub DatabaseSaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseSaveToolStripMenuItem.Click
        If DynDB_B IsNot Nothing AndAlso DBOpen Then DynDB_B.SaveDBFile()
        If DynDB_A IsNot Nothing AndAlso DBOpen Then DynDB_A.SaveDBFile()
    End Sub

    Private Sub DatabaseCloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseCloseToolStripMenuItem.Click
        If DynDB_B IsNot Nothing AndAlso DBOpen Then DynDB_B.CloseDBFile()
        If DynDB_A IsNot Nothing AndAlso DBOpen Then DynDB_A.CloseDBFile()
    End Sub

    Private Sub ProScanNonDMAToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProScanNonDMAToolStripMenuItem.Click
        If DynDB_A Is Nothing Then Exit Sub
        If Not DBOpen Then
            Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If
        Using d As New OpenFileDialog With {.Filter = "Database (*.xml)|*.xml"}
            If d.ShowDialog(Me) = DialogResult.OK Then DynDB_A.ImportXML(d.FileName, 1)
        End Using
    End Sub

    ''' <summary>Imports a DMA database file or a Sentinel export file into the DMA editor (class 2).</summary>
    Private Sub ProScanDMAToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProScanDMAToolStripMenuItem.Click, SentinelToolStripMenuItem.Click
        If DynDB_B Is Nothing Then Exit Sub
        If Not DBOpen Then
            Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If
        FrmImportTree_B.ShowImport(Me, If(sender Is SentinelToolStripMenuItem, "4", String.Empty))
    End Sub

    ''' <summary>
    ''' Offers Export / Print for the class-1 database and the text import for the DMA database
    ''' (class 2), the editors their forms work on.
    ''' </summary>
    Private Sub DatabaseToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseToolStripMenuItem.DropDownOpening
        ExportPrintToolStripMenuItem.Visible = ScannerClass = 1
        ImportTextToolStripMenuItem.Visible = ScannerClass = 2
    End Sub

    Private Sub ImportTextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportTextToolStripMenuItem.Click
        Dim f As New FrmImportCSV
        f.Show(Me)
    End Sub

    ''' <summary>The RadioReference import for the channel editors (classes 1 and 2).</summary>
    Private Sub ImportRRToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportRRToolStripMenuItem.Click
        If Not DBOpen Then
            Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If
        If FrmImportRR1 Is Nothing OrElse FrmImportRR1.IsDisposed Then FrmImportRR1 = New FrmImportRR_A_B_C_D
        FrmImportRR1.Show(Me)
        FrmImportRR1.Activate()
    End Sub

    Private Sub ExportPrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportPrintToolStripMenuItem.Click
        If Not DBOpen Then
            Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If
        Using f As New FrmExportPrint_A
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Opens the favorites editor (classes 3 and 4) or the database editor (class 5) in its own
    ''' window; the item stays checked while it is open.
    ''' </summary>
    Private Sub FavoritesEditorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FavoritesEditorToolStripMenuItem.Click
        Select Case ScannerClass
            Case 3, 4
                If DynDB_C Is Nothing OrElse DynDB_C.IsDisposed Then DynDB_C = New DynamicDatabase_C
                DynDB_C.Show()
                DynDB_C.Activate()
            Case 5
                If DynDB_D Is Nothing OrElse DynDB_D.IsDisposed Then DynDB_D = New DynamicDatabase_D
                DynDB_D.Show()
                DynDB_D.Activate()
            Case Else
                Exit Sub
        End Select
        FavoritesEditorToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' Starts the profile editor with this window's handle, the scanner type, the favorites
    ''' file, dark mode, the mass storage seconds and the icon.
    ''' </summary>
    Private Sub ProfileEditorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProfileEditorToolStripMenuItem.Click
        Dim Exe As String = Path.Combine(Application.StartupPath, "ProfileEditor.exe")
        If Not File.Exists(Exe) Then
            Common_PS_RF.Message(Me, "The Profile Editor was not found: " & Exe, False)
            Exit Sub
        End If
        Dim IconText As String = String.Empty
        If Icon IsNot Nothing Then
            Using ms As New MemoryStream
                Icon.ToBitmap.Save(ms, Imaging.ImageFormat.Png)
                IconText = Convert.ToBase64String(ms.ToArray)
            End Using
        End If
        Dim Args As String = String.Join(" ", {Handle.ToString, _RadioType.ToString, Quote(DBFile_C), IsDarkMode.ToString, SecondsMassStorageMode.ToString, IconText})
        Dim Start1 As New ProcessStartInfo(Exe, Args) With {.UseShellExecute = False}
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            Start1 = New ProcessStartInfo("mono", Quote(Exe) & " " & Args) With {.UseShellExecute = False}
        End If
        Process.Start(Start1)
    End Sub

    Private Shared Function Quote(ByVal s As String) As String
        Return """" & If(s, String.Empty) & """"
    End Function

    Private Sub ModifyHPDBToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModifyHPDBToolStripMenuItem.Click
        Dim f As New FrmModifyHPDB
        f.Show(Me)
    End Sub

    Private Sub ColorSelectorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ColorSelectorToolStripMenuItem.Click
        Dim f As New FrmColorSelector_C
        f.ShowDialog(Me)
    End Sub

    Private Sub LocationConverterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LocationConverterToolStripMenuItem.Click
        Dim f As New FrmLocationConverter
        f.ShowDialog(Me)
    End Sub

    Private Sub FCCCallsignToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FCCCallsignToolStripMenuItem.Click
        Dim f As New FrmFCCCallsign
        f.ShowDialog(Me)
    End Sub

    Private Sub ViewNormalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewNormalToolStripMenuItem.Click
        If FrmVirtualScanner1 IsNot Nothing AndAlso Not FrmVirtualScanner1.IsDisposed Then FrmVirtualScanner1.Close()
        If FrmVirtualScannerSizable1 IsNot Nothing AndAlso Not FrmVirtualScannerSizable1.IsDisposed Then FrmVirtualScannerSizable1.Close()
        ViewType = 0
        CheckMenuView()
    End Sub

    ''' <summary>Moves the virtual scanner into its own window.</summary>
    Private Sub ViewVirtualScannerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewVirtualScannerToolStripMenuItem.Click
        If ViewType <> 0 Then ViewNormalToolStripMenuItem_Click(sender, e)
        ViewType = ViewWindow
        FrmVirtualScanner1 = New FrmVirtualScanner
        Controls.Remove(VirtualScanner1)
        FrmVirtualScanner1.Controls.Add(VirtualScanner1)
        VirtualScanner1.Dock = DockStyle.Fill
        FrmVirtualScanner1.Show()
        CheckMenuView()
    End Sub

    Private Sub ViewVirtualScannerSizableToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewVirtualScannerSizableToolStripMenuItem.Click
        If ViewType <> 0 Then ViewNormalToolStripMenuItem_Click(sender, e)
        ViewType = ViewSizableWindow
        FrmVirtualScannerSizable1 = New FrmVirtualScannerSizable
        FrmVirtualScannerSizable1.Show()
        CheckMenuView()
    End Sub

    Private Sub KnobTestToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KnobTestToolStripMenuItem.Click
        Dim f As New FrmKnobTest
        f.Show(Me)
    End Sub

    Private Sub SystemColorsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SystemColorsToolStripMenuItem.Click
        Dim f As New FrmTestSystemColors
        f.ShowDialog(Me)
    End Sub

    Private Sub TestFormToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GraphsToolStripMenuItem.Click, ColorTest1ToolStripMenuItem.Click, ColorTest2ToolStripMenuItem.Click, ColorTest3ToolStripMenuItem.Click, ColorTest4ToolStripMenuItem.Click
        Dim f As Form
        Select Case True
            Case sender Is GraphsToolStripMenuItem : f = New FrmGraphs
            Case sender Is ColorTest1ToolStripMenuItem : f = New FrmColorTest1
            Case sender Is ColorTest2ToolStripMenuItem : f = New FrmColorTest2
            Case sender Is ColorTest3ToolStripMenuItem : f = New FrmColorTest3
            Case Else : f = New FrmColorTest4
        End Select
        f.Show(Me)
    End Sub

    Private Sub Test_CheckBox6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Test_CheckBox6.CheckedChanged
        Test_Run_Scanner_Data(Test_CheckBox6.Checked)
    End Sub

    Private Sub Test_CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Test_CheckBox1.CheckedChanged
        DisplayTestMode = False
        If Test_CheckBox1.Checked Then
            DisplaysOff()
            DisplaysOn()
            DisplayTestMode = True
        End If
    End Sub

#End Region

#Region "Audio"

    ''' <summary>
    ''' Starts the web server, the scanner-over-IP server and the source client whose AutoStart
    ''' option is on, with the settings kept in Options.xml.
    ''' </summary>
    Public Sub StartServers()
        If WSAutoStart AndAlso WebServer1 Is Nothing Then
            Dim [Error] As String = String.Empty
            WebServer1 = New WebServer(WSPort, False, False, WSServeFolder, WSTitle, WSStreamDesc, String.Empty, String.Empty,
                                       WSAudioStreamPassword, WSScannerMonitorPassword, WSScannerControlPassword, WSFileFolderPassword, WSMasterPassword,
                                       mp3BitRateWS, ChannelsWS, SampleRateWS, 0, WSStreamName, False, False, WSTitle, String.Empty, [Error])
            If [Error] <> String.Empty Then Common_PS_RF.Message(Me, [Error], False)
        End If
        If SOIP_S_AutoStart AndAlso SOIP_S1 Is Nothing Then SOIP_S1 = New SOIP_Server(SOIP_S_Port, SOIP_S_Password, 0)
        If SCAutoStart AndAlso SourceClient1 Is Nothing Then SourceClient1 = NewSourceClient() : TimerReconnectSC.Start()
        StartWaveInSC(False)
        StartWaveInWS(False)
        StartWaveInSOIP(False)
        CheckWaveInError()
    End Sub

    ''' <summary>A source client that connects with the settings kept in Options.xml.</summary>
    Private Function NewSourceClient() As SourceClient
        Return New SourceClient(SCServerType, SCAddress, WSTitle, WSStreamDesc, "Scanner", String.Empty, SCPort, SCPassword, SCMount, String.Empty,
                                False, mp3BitRateSC, ChannelsSC, SampleRateSC, False)
    End Function

    Public Sub StopServers()
        If WebServer1 IsNot Nothing Then
            WebServer1.StopServer(String.Empty)
            WebServer1.Dispose()
            WebServer1 = Nothing
        End If
        If SOIP_S1 IsNot Nothing Then
            SOIP_S1.StopServer(String.Empty)
            SOIP_S1.Dispose()
            SOIP_S1 = Nothing
        End If
        If SourceClient1 IsNot Nothing Then
            SourceClient1.Dispose()
            SourceClient1 = Nothing
        End If
        StartWaveInSC(True)
        StartWaveInWS(True)
        StartWaveInSOIP(True)
    End Sub

    ''' <summary>The servers' and the source client's messages (code 51: name and text) go to the status strip.</summary>
    Private Sub Servers_UpdateGUI(ByVal Code As Integer, ByVal Data As Object) Handles WebServer1.UpdateGUI, SOIP_S1.UpdateGUI, SourceClient1.UpdateGUI
        If Code <> 51 OrElse Not TypeOf Data Is String() OrElse ProgramClosing Then Exit Sub
        Dim Text1 As String = String.Join(": ", CType(Data, String()))
        BeginInvoke(Sub() StatusStrip1.Items(1).Text = Text1)
    End Sub

    ''' <summary>
    ''' The source client asks for a new client when its connection fails or drops (code 48,
    ''' "Reconnect"): after a pause a new one connects with the same settings, again each pause
    ''' until one logs in (code 50), as a new client's first failure can come before this handler
    ''' is attached to it; a client still connecting or logging in is left to finish. After "No
    ''' Reconnect" (a refused password or mount) it is left as it is.
    ''' </summary>
    Private Sub SourceClient1_UpdateGUI(ByVal Code As Integer, ByVal Data As Object) Handles SourceClient1.UpdateGUI
        If Code = 50 OrElse (Code = 48 AndAlso CStr(Data) = "No Reconnect") Then BeginInvoke(Sub() TimerReconnectSC.Stop())
        If Code <> 48 OrElse CStr(Data) <> "Reconnect" OrElse ProgramClosing Then Exit Sub
        Dim Failed As SourceClient = SourceClient1
        BeginInvoke(Sub() If SourceClient1 Is Failed Then TimerReconnectSC.Start())
    End Sub

    Private Sub TimerReconnectSC_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerReconnectSC.Tick
        If SourceClient1 Is Nothing OrElse ProgramClosing Then TimerReconnectSC.Stop() : Exit Sub
        If SourceClient1.Connecting Then Exit Sub
        SourceClient1.Dispose()
        SourceClient1 = NewSourceClient()
        StartWaveInSC(True)
    End Sub

    ''' <summary>
    ''' The web server's port-in-use text (code 39) is shown; a server that stopped listening (47)
    ''' is let go with its input, so that it can be started again.
    ''' </summary>
    Private Sub WebServer1_UpdateGUI(ByVal Code As Integer, ByVal Data As Object) Handles WebServer1.UpdateGUI
        If ProgramClosing Then Exit Sub
        Dim Stopped As WebServer = WebServer1
        Select Case Code
            Case 39 : BeginInvoke(Sub() Common_PS_RF.Message(Me, CStr(Data), False))
            Case 47 : BeginInvoke(Sub()
                                      If WebServer1 Is Nothing OrElse WebServer1 IsNot Stopped Then Exit Sub
                                      WebServer1.Dispose()
                                      WebServer1 = Nothing
                                      StartWaveInWS(True)
                                  End Sub)
        End Select
    End Sub

    ''' <summary>
    ''' The scanner-over-IP server's clients, listed on the Remote tab: code 5 adds "time, IP, M
    ''' (monitor) or C (control), instance", code 6 takes the instance away; code 12 tells why the
    ''' server could not listen.
    ''' </summary>
    Private Sub SOIP_S1_UpdateGUI(ByVal Code As Integer, ByVal Data As Object) Handles SOIP_S1.UpdateGUI
        If ProgramClosing OrElse Code = 51 Then Exit Sub
        Dim Text1 As String = CStr(Data)
        Select Case Code
            Case 5 : BeginInvoke(Sub() ListBox1.Items.Add(Text1))
            Case 6 : BeginInvoke(Sub() ListBox1.Items.Remove(ListBox1.Items.Cast(Of String).FirstOrDefault(Function(c) c.EndsWith("," & Text1))))
            Case 12 : BeginInvoke(Sub() If SOIP_S1 IsNot Nothing Then StatusStrip1.Items(1).Text = "SOIP_S: " & Text1)
        End Select
    End Sub

    ''' <summary>A control client's scanner commands go out with the next poll, whose reply goes back to the clients.</summary>
    Private Sub SOIP_S1_ConnectionDataReceived(ByVal Data As String) Handles SOIP_S1.ConnectionDataReceived
        BeginInvoke(Sub() KEYtxPoll(Data))
    End Sub

    ''' <summary>
    ''' A control client's download or upload: 4000 and 4001 stop the polls, 4005 to 4007 start them
    ''' again (4007 puts trunk mode back), 4002 shows its text and tells the clients; any other
    ''' command goes to the scanner and its reply back to the clients.
    ''' </summary>
    Private Sub SOIP_S1_DataReceivedDLUL(ByVal Data As String) Handles SOIP_S1.DataReceivedDLUL
        BeginInvoke(Sub()
                        Select Case Data.Split(" "c)(0)
                            Case "4000", "4001" : General.ChangeOperationModeDLUL()
                            Case "4005", "4006" : General.ChangeOperationModePoll()
                            Case "4007" : RS_SendTrunkMode_A() : General.ChangeOperationModePoll()
                            Case "4002" : DisplayMsg(Data.Substring(4).Trim) : TxServer(Data, String.Empty)
                            Case Else : TxServer("PS40," & TxrxSerialPortDLULModes(Data), String.Empty)
                        End Select
                    End Sub)
    End Sub

    ''' <summary>
    ''' While Record is checked the recorder's audio goes through WaveInRec to FileRecord1, made in
    ''' the record settings, and while the unit ID tab's Record is checked to FileRecordUID1; a
    ''' restart makes them again after the settings changed.
    ''' </summary>
    Public Sub StartAudioREC(ByVal Restart As Boolean)
        If Restart OrElse Not RecorderCheckBox101.Checked Then
            If Recorder1 IsNot Nothing Then Recorder1.StopRecordLogging(0)
            If FileRecord1 IsNot Nothing Then FileRecord1.Dispose() : FileRecord1 = Nothing
            If RecorderVOX1 IsNot Nothing Then RecorderVOX1.Dispose() : RecorderVOX1 = Nothing : VOX_IsVOXLatched = False
        End If
        If Restart OrElse Not RecorderUIDCheckBox101.Checked Then
            If RecorderUID1 IsNot Nothing Then RecorderUID1.StopRecordLogging(0)
            If FileRecordUID1 IsNot Nothing Then FileRecordUID1.Dispose() : FileRecordUID1 = Nothing
            If RecorderUIDVOX1 IsNot Nothing Then RecorderUIDVOX1.Dispose() : RecorderUIDVOX1 = Nothing : UIDVOX_IsVOXLatched = False
        End If
        ' The VOX modes (2 and 3, unit ID mode 2) latch on the recorder's audio level.
        If RecorderCheckBox101.Checked AndAlso RecorderMode > 1 AndAlso RecorderVOX1 Is Nothing Then RecorderVOX1 = New RecorderVOXUID
        If RecorderUIDCheckBox101.Checked AndAlso RecorderUIDMode = 2 AndAlso RecorderUIDVOX1 Is Nothing Then RecorderUIDVOX1 = New RecorderVOXUID
        If (Restart OrElse (FileRecord1 Is Nothing AndAlso FileRecordUID1 Is Nothing)) AndAlso WaveInRec IsNot Nothing Then WaveInRec.Dispose() : WaveInRec = Nothing : StartWaveIn("Recorder", Nothing, 0, String.Empty, String.Empty, 0)
        If RecorderCheckBox101.Checked AndAlso FileRecord1 Is Nothing Then FileRecord1 = New FileRecording(ChannelsRecord, SampleRateREC, AudioFormatREC)
        If RecorderUIDCheckBox101.Checked AndAlso FileRecordUID1 Is Nothing Then FileRecordUID1 = New FileRecording(ChannelsRecord, SampleRateREC, AudioFormatREC)
        If (FileRecord1 IsNot Nothing OrElse FileRecordUID1 IsNot Nothing) AndAlso WaveInRec Is Nothing Then WaveInRec = New PlaybackProcesser(ChannelsRecord, SampleRateREC) : StartWaveIn("Recorder", WaveInRec, PlaybackRecord.Radio, WaveInIDREC, ChannelsRecord, SampleRateREC)
        CheckWaveInError()
    End Sub

    ''' <summary>The Record box starts the recorder on its folder, and stops it.</summary>
    Private Sub RecorderCheckBox101_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RecorderCheckBox101.CheckedChanged
        If RecorderCheckBox101.Checked Then
            If Recorder1 Is Nothing Then Recorder1 = New Recorder
            Recorder1.CheckOrChangeFolderLocation()
        End If
        StartAudioREC(False)
    End Sub

    ''' <summary>The unit ID tab's Record box starts its recorder on the unit ID folder, and stops it.</summary>
    Private Sub RecorderUIDCheckBox101_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RecorderUIDCheckBox101.CheckedChanged
        If RecorderUIDCheckBox101.Checked Then
            If RecorderUID1 Is Nothing Then RecorderUID1 = New RecorderUID
            RecorderUID1.CheckOrChangeFolderLocation()
        End If
        StartAudioREC(False)
    End Sub

    ''' <summary>
    ''' The Play, Stop and Pause boxes of the Recordings and UID tabs play the selected rows of
    ''' their grid (Selector 1 play or stop, 2 stop, 3 pause).
    ''' </summary>
    Private Sub RecorderPlayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RecorderCheckBox103.Click, RecorderCheckBox104.Click, RecorderCheckBox105.Click
        If Recorder1 Is Nothing Then Recorder1 = New Recorder
        Recorder1.Selector(Array.IndexOf({RecorderCheckBox103, RecorderCheckBox104, RecorderCheckBox105}, sender) + 1)
    End Sub

    Private Sub RecorderUIDPlayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RecorderUIDCheckBox103.Click, RecorderUIDCheckBox104.Click, RecorderUIDCheckBox105.Click
        If RecorderUID1 Is Nothing Then RecorderUID1 = New RecorderUID
        RecorderUID1.Selector(Array.IndexOf({RecorderUIDCheckBox103, RecorderUIDCheckBox104, RecorderUIDCheckBox105}, sender) + 1)
    End Sub

    ''' <summary>
    ''' While a recording plays (its position bar unlocked), pressing the bar or its knob pauses it;
    ''' releasing it plays on from there.
    ''' </summary>
    Private Sub PositionBar_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TrackBar3.MouseDown, TrackBar1.MouseDown
        If TrackBar3.UnLocked AndAlso (sender Is TrackBar3 OrElse sender Is TrackBar3.Button1) Then Recorder1.TrackBarDown()
        If TrackBar1.UnLocked AndAlso (sender Is TrackBar1 OrElse sender Is TrackBar1.Button1) Then RecorderUID1.TrackBarDown()
    End Sub

    Private Sub PositionBar_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TrackBar3.MouseUp, TrackBar1.MouseUp
        If TrackBar3.UnLocked AndAlso (sender Is TrackBar3 OrElse sender Is TrackBar3.Button1) Then Recorder1.TrackBarUp()
        If TrackBar1.UnLocked AndAlso (sender Is TrackBar1 OrElse sender Is TrackBar1.Button1) Then RecorderUID1.TrackBarUp()
    End Sub

    ''' <summary>The capture of each service's input device, by the service's name.</summary>
    Private ReadOnly WaveInCaptures As New Dictionary(Of String, AudioCapture)

    ''' <summary>
    ''' Stops the named service's capture and, with a processor, captures its input device into
    ''' it. A "URL" input is the scanner's network audio, which no device gives.
    ''' </summary>
    Private Sub StartWaveIn(ByVal Service As String, ByVal Processer As PlaybackProcesser, ByVal Type As Integer, ByVal Device As String, ByVal Channels As String, ByVal SampleRate As Integer)
        If WaveInCaptures.ContainsKey(Service) Then WaveInCaptures(Service).Dispose() : WaveInCaptures.Remove(Service)
        If Processer IsNot Nothing AndAlso Device <> "URL" Then WaveInCaptures(Service) = New AudioCapture(Device, Channels, SampleRate, Type, Processer)
    End Sub

    ''' <summary>
    ''' While the source client runs, its input goes through WaveInSC to its stream in the source
    ''' client's settings; each call makes them again, after the settings changed.
    ''' </summary>
    Public Sub StartWaveInSC(ByVal Restart As Boolean)
        If WaveInSC IsNot Nothing Then WaveInSC.Dispose() : WaveInSC = Nothing
        If SourceClient1 IsNot Nothing Then WaveInSC = New PlaybackProcesser(ChannelsSC, SampleRateSC)
        StartWaveIn("Source Client", WaveInSC, PlaybackRecord.SourceClient, WaveInIDSC, ChannelsSC, SampleRateSC)
    End Sub

    ''' <summary>While the web server runs, its input goes through WaveInWS to its audio stream.</summary>
    Public Sub StartWaveInWS(ByVal Restart As Boolean)
        If WaveInWS IsNot Nothing Then WaveInWS.Dispose() : WaveInWS = Nothing
        If WebServer1 IsNot Nothing Then WaveInWS = New PlaybackProcesser(ChannelsWS, SampleRateWS)
        StartWaveIn("Web Server", WaveInWS, PlaybackRecord.WebServer, WaveInIDWS, ChannelsWS, SampleRateWS)
    End Sub

    ''' <summary>While the scanner-over-IP server runs, its input goes through WaveInSOIP to its clients.</summary>
    Public Sub StartWaveInSOIP(ByVal Restart As Boolean)
        If WaveInSOIP IsNot Nothing Then WaveInSOIP.Dispose() : WaveInSOIP = Nothing
        If SOIP_S1 IsNot Nothing Then WaveInSOIP = New PlaybackProcesser(ChannelsSOIP_S, SampleRateSOIP_S)
        StartWaveIn("Remote Scanner Over IP", WaveInSOIP, PlaybackRecord.SOIP, WaveInIDSOIP, ChannelsSOIP_S, SampleRateSOIP_S)
    End Sub

    ''' <summary>Shows, once, why a service's input device could not be opened.</summary>
    Public Sub CheckWaveInError()
        ' A copy: a server that stops while a message shows takes its capture out of the list.
        For Each Capture As KeyValuePair(Of String, AudioCapture) In WaveInCaptures.ToList
            If Capture.Value.ErrorText <> String.Empty Then
                Dim Text1 As String = Capture.Key & vbCr & vbCr & Capture.Value.ErrorText
                Capture.Value.ErrorText = String.Empty
                Common_PS_RF.Message(Me, Text1, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Plays blocks that come from elsewhere (decoded MP3, a loopback) through PlaybackProcesser1,
    ''' made again when the channels or the sample rate change.
    ''' </summary>
    Public Sub PlaybackProcessing(ByVal Type As Integer, ByVal Samples() As Short, ByVal Channels As Integer, ByVal SampleRate As Integer, ByVal Bitrate As Integer)
        Static Format As String = String.Empty
        If PlaybackProcesser1 Is Nothing OrElse Format <> Channels & "/" & SampleRate Then
            StopPlaybackProcessing(Type)
            PlaybackProcesser1 = New PlaybackProcesser(If(Channels = 2, "Stereo", "Mono"), SampleRate)
            Format = Channels & "/" & SampleRate
        End If
        PlaybackProcesser1.AudioIn(Type, Samples)
    End Sub

    Public Sub StopPlaybackProcessing(ByVal Type As Integer)
        If PlaybackProcesser1 IsNot Nothing Then PlaybackProcesser1.Dispose() : PlaybackProcesser1 = Nothing
    End Sub

    ''' <summary>
    ''' While Tone On Playback Side is checked, plays the Monitor &amp; Test tab's tone in blocks of
    ''' 25 ms through PlaybackProcesser1. It runs on its own thread.
    ''' </summary>
    Public Sub TestTonePlayback()
        Const TestToneSampleRate As Integer = 22050
        Dim Block((TestToneSampleRate \ 40) * 2 - 1) As Short
        Do While PlaybackTestToneOn AndAlso Not ProgramClosing
            DSP.ToneGenerator(TestToneType, Block, TestToneFrequency, TestToneLevel, TestToneSampleRate, False, 1, True)
            PlaybackProcessing(PlaybackRecord.Playback, Block, 2, TestToneSampleRate, 0)
            Thread.Sleep(25)
        Loop
        If Not AudioLoopback Then StopPlaybackProcessing(PlaybackRecord.Playback)
    End Sub

    ''' <summary>The processors' levels go to the Audio tabs' meters.</summary>
    Private Sub WaveInRec_UpdateGUI(ByVal Code As Integer, ByVal Data As Object) Handles WaveInRec.UpdateGUI
        AudioControl1.ProcesserUpdateGUI("Recorder", Code, Data)
    End Sub

    Private Sub WaveInSC_UpdateGUI(ByVal Code As Integer, ByVal Data As Object) Handles WaveInSC.UpdateGUI
        AudioControl1.ProcesserUpdateGUI("Source Client", Code, Data)
    End Sub

    Private Sub WaveInWS_UpdateGUI(ByVal Code As Integer, ByVal Data As Object) Handles WaveInWS.UpdateGUI
        AudioControl1.ProcesserUpdateGUI("Web Server", Code, Data)
    End Sub

    Private Sub WaveInSOIP_UpdateGUI(ByVal Code As Integer, ByVal Data As Object) Handles WaveInSOIP.UpdateGUI
        AudioControl1.ProcesserUpdateGUI("Remote Scanner Over IP", Code, Data)
    End Sub

    Private Sub PlaybackProcesser1_UpdateGUI(ByVal Code As Integer, ByVal Data As Object) Handles PlaybackProcesser1.UpdateGUI
        AudioControl1.ProcesserUpdateGUI("Playback", Code, Data)
    End Sub

    ''' <summary>
    ''' What the services ask of the window. Codes 35, 36 and 38 return the front panel, the
    ''' display and the frequency display of the virtual scanner as Base64 PNG text for the web
    ''' page; code 44 tells that the VOX recorders latched or let go: mode 2 writes only while
    ''' latched, mode 3 records each latch. Other codes have nothing to return.
    ''' </summary>
    Public Function UpdateGUI(ByVal Code As Integer, ByVal Data As Object) As Object
        If InvokeRequired Then Return Invoke(Function() UpdateGUI(Code, Data))
        If Code = 44 Then
            VOX_IsVOXLatched = UIDVOX_IsVOXLatched
            If Recorder1 IsNot Nothing AndAlso RecorderCheckBox101.Checked AndAlso RecorderMode = 3 Then
                If VOX_IsVOXLatched Then Recorder1.StartRecordLogging(3, Now) Else Recorder1.StopRecordLogging(3)
            End If
        End If
        Dim Source As Control = Nothing
        Select Case Code
            Case 35 : Source = VirtualScanner1
            Case 36 : If VirtualScanner1 IsNot Nothing Then Source = VirtualScanner1.Display1
            Case 38 : If VirtualScanner1 IsNot Nothing Then Source = VirtualScanner1.FrequencyDisplay1
        End Select
        If Source Is Nothing Then Return Nothing
        If Source.Width = 0 OrElse Source.Height = 0 Then Return String.Empty
        Using Image As New Bitmap(Source.Width, Source.Height), ms As New MemoryStream
            Source.DrawToBitmap(Image, New Rectangle(Point.Empty, Source.Size))
            Image.Save(ms, Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(ms.ToArray)
        End Using
    End Function

#End Region

End Class
