<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMain
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip1 As DMMenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatabaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatabaseNewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatabaseOpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatabaseSaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatabaseCloseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatabaseImportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProScanNonDMAToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProScanDMAToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SentinelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportRRToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportPrintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FavoritesEditorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProfileEditorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ModifyHPDBToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColorSelectorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LocationConverterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FCCCallsignToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewNormalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewVirtualScannerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewVirtualScannerSizableToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KnobTestToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SystemColorsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GraphsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColorTest1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColorTest2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColorTest3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColorTest4ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel3 As Panel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage12 As TabPage
    Friend WithEvents TabPage13 As TabPage
    Friend WithEvents TabPage11 As TabPage
    Friend WithEvents TabPage14 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage17 As TabPage
    Friend WithEvents TabPage22 As TabPage
    Friend WithEvents TabPage20 As TabPage
    Friend WithEvents TabPage21 As TabPage
    Friend WithEvents TabPage19 As TabPage
    Friend WithEvents TabPage18 As TabPage
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents DataGridView6 As DataGridView
    Friend WithEvents DataGridView9 As DataGridView
    Friend WithEvents DataGridView16 As DataGridView
    Friend WithEvents DataGridView17 As DataGridView
    Friend WithEvents Button49 As Button
    Friend WithEvents Button53 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents ButtonWinMixer As Button
    Friend WithEvents Test_Button22 As Button
    Friend WithEvents Test_Button23 As Button
    Friend WithEvents Test_CheckBox1 As CheckBox
    Friend WithEvents Test_CheckBox6 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents CheckBox12 As CheckBox
    Friend WithEvents CheckBox16 As CheckBox
    Friend WithEvents RecorderCheckBox101 As CheckBox
    Friend WithEvents RecorderCheckBox103 As CheckBox
    Friend WithEvents RecorderCheckBox104 As CheckBox
    Friend WithEvents RecorderCheckBox105 As CheckBox
    Friend WithEvents RecorderUIDCheckBox101 As CheckBox
    Friend WithEvents RecorderUIDCheckBox103 As CheckBox
    Friend WithEvents RecorderUIDCheckBox104 As CheckBox
    Friend WithEvents RecorderUIDCheckBox105 As CheckBox
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents ComboBox14 As ComboBox
    Friend WithEvents ComboBox15 As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label108 As Label
    Friend WithEvents Label115 As Label
    Friend WithEvents Label145 As Label
    Friend WithEvents Label180 As Label
    Friend WithEvents Label182 As Label
    Friend WithEvents Label183 As Label
    Friend WithEvents LabelFake As Label
    Friend WithEvents TrackBar1 As MyTrackBarAudioHortizontal
    Friend WithEvents TrackBar3 As MyTrackBarAudioHortizontal
    Friend WithEvents AudioControl1 As AudioControl
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents TimerPoll As Timer
    Friend WithEvents TimerKeyDown As Timer
    Friend WithEvents LabelCommPort As Label
    Friend WithEvents ComboBoxCommPort As ComboBox
    Friend WithEvents TimerReconnectSC As Timer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New DMMenuStrip()
        Me.FileToolStripMenuItem = New ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New ToolStripMenuItem()
        Me.DatabaseToolStripMenuItem = New ToolStripMenuItem()
        Me.DatabaseNewToolStripMenuItem = New ToolStripMenuItem()
        Me.DatabaseOpenToolStripMenuItem = New ToolStripMenuItem()
        Me.DatabaseSaveToolStripMenuItem = New ToolStripMenuItem()
        Me.DatabaseCloseToolStripMenuItem = New ToolStripMenuItem()
        Me.DatabaseImportToolStripMenuItem = New ToolStripMenuItem()
        Me.ProScanNonDMAToolStripMenuItem = New ToolStripMenuItem()
        Me.ProScanDMAToolStripMenuItem = New ToolStripMenuItem()
        Me.SentinelToolStripMenuItem = New ToolStripMenuItem()
        Me.ImportTextToolStripMenuItem = New ToolStripMenuItem()
        Me.ImportRRToolStripMenuItem = New ToolStripMenuItem()
        Me.ExportPrintToolStripMenuItem = New ToolStripMenuItem()
        Me.FavoritesEditorToolStripMenuItem = New ToolStripMenuItem()
        Me.ProfileEditorToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New ToolStripMenuItem()
        Me.ModifyHPDBToolStripMenuItem = New ToolStripMenuItem()
        Me.ColorSelectorToolStripMenuItem = New ToolStripMenuItem()
        Me.LocationConverterToolStripMenuItem = New ToolStripMenuItem()
        Me.FCCCallsignToolStripMenuItem = New ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New ToolStripMenuItem()
        Me.ViewNormalToolStripMenuItem = New ToolStripMenuItem()
        Me.ViewVirtualScannerToolStripMenuItem = New ToolStripMenuItem()
        Me.ViewVirtualScannerSizableToolStripMenuItem = New ToolStripMenuItem()
        Me.TestToolStripMenuItem = New ToolStripMenuItem()
        Me.KnobTestToolStripMenuItem = New ToolStripMenuItem()
        Me.SystemColorsToolStripMenuItem = New ToolStripMenuItem()
        Me.GraphsToolStripMenuItem = New ToolStripMenuItem()
        Me.ColorTest1ToolStripMenuItem = New ToolStripMenuItem()
        Me.ColorTest2ToolStripMenuItem = New ToolStripMenuItem()
        Me.ColorTest3ToolStripMenuItem = New ToolStripMenuItem()
        Me.ColorTest4ToolStripMenuItem = New ToolStripMenuItem()
        Me.Panel3 = New Panel()
        Me.TabControl1 = New TabControl()
        Me.TabPage12 = New TabPage()
        Me.TabPage13 = New TabPage()
        Me.TabPage11 = New TabPage()
        Me.TabPage14 = New TabPage()
        Me.TabPage3 = New TabPage()
        Me.TabPage1 = New TabPage()
        Me.TabPage17 = New TabPage()
        Me.TabPage22 = New TabPage()
        Me.TabPage19 = New TabPage()
        Me.TabPage18 = New TabPage()
        Me.TabPage6 = New TabPage()
        Me.TabPage7 = New TabPage()
        Me.DataGridView6 = New DataGridView()
        Me.DataGridView9 = New DataGridView()
        Me.DataGridView16 = New DataGridView()
        Me.DataGridView17 = New DataGridView()
        Me.Button49 = New Button()
        Me.Button53 = New Button()
        Me.Button5 = New Button()
        Me.ListBox1 = New ListBox()
        Me.ButtonWinMixer = New Button()
        Me.Test_Button22 = New Button()
        Me.Test_Button23 = New Button()
        Me.Test_CheckBox1 = New CheckBox()
        Me.Test_CheckBox6 = New CheckBox()
        Me.CheckBox5 = New CheckBox()
        Me.CheckBox12 = New CheckBox()
        Me.CheckBox16 = New CheckBox()
        Me.RecorderCheckBox101 = New CheckBox()
        Me.RecorderCheckBox103 = New CheckBox()
        Me.RecorderCheckBox104 = New CheckBox()
        Me.RecorderCheckBox105 = New CheckBox()
        Me.RecorderUIDCheckBox101 = New CheckBox()
        Me.RecorderUIDCheckBox103 = New CheckBox()
        Me.RecorderUIDCheckBox104 = New CheckBox()
        Me.RecorderUIDCheckBox105 = New CheckBox()
        Me.ComboBox4 = New ComboBox()
        Me.ComboBox14 = New ComboBox()
        Me.ComboBox15 = New ComboBox()
        Me.Label6 = New Label()
        Me.Label7 = New Label()
        Me.Label24 = New Label()
        Me.Label27 = New Label()
        Me.Label54 = New Label()
        Me.Label59 = New Label()
        Me.Label108 = New Label()
        Me.Label115 = New Label()
        Me.Label145 = New Label()
        Me.Label180 = New Label()
        Me.Label182 = New Label()
        Me.Label183 = New Label()
        Me.LabelFake = New Label()
        Me.TrackBar1 = New MyTrackBarAudioHortizontal()
        Me.TrackBar3 = New MyTrackBarAudioHortizontal()
        Me.AudioControl1 = New AudioControl()
        Me.StatusStrip1 = New StatusStrip()
        Me.ToolStripStatusLabel1 = New ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New ToolStripStatusLabel()
        Me.TimerPoll = New Timer(Me.components)
        Me.TimerKeyDown = New Timer(Me.components)
        Me.LabelCommPort = New Label()
        Me.ComboBoxCommPort = New ComboBox()
        Me.TimerReconnectSC = New Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem, Me.DatabaseToolStripMenuItem, Me.FavoritesEditorToolStripMenuItem,
                                     Me.ProfileEditorToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.ViewToolStripMenuItem, Me.TestToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Dock = DockStyle.Top
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.OptionsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Text = "&Options"
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "E&xit"
        Me.DatabaseToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.DatabaseNewToolStripMenuItem, Me.DatabaseOpenToolStripMenuItem,
                                     Me.DatabaseSaveToolStripMenuItem, Me.DatabaseCloseToolStripMenuItem, Me.DatabaseImportToolStripMenuItem, Me.ExportPrintToolStripMenuItem})
        Me.DatabaseToolStripMenuItem.Name = "DatabaseToolStripMenuItem"
        Me.DatabaseToolStripMenuItem.Text = "&Database"
        Me.DatabaseNewToolStripMenuItem.Name = "DatabaseNewToolStripMenuItem"
        Me.DatabaseNewToolStripMenuItem.Text = "&New"
        Me.DatabaseOpenToolStripMenuItem.Name = "DatabaseOpenToolStripMenuItem"
        Me.DatabaseOpenToolStripMenuItem.Text = "&Open"
        Me.DatabaseSaveToolStripMenuItem.Name = "DatabaseSaveToolStripMenuItem"
        Me.DatabaseSaveToolStripMenuItem.Text = "&Save"
        Me.DatabaseCloseToolStripMenuItem.Name = "DatabaseCloseToolStripMenuItem"
        Me.DatabaseCloseToolStripMenuItem.Text = "&Close"
        Me.DatabaseImportToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.ProScanNonDMAToolStripMenuItem, Me.ProScanDMAToolStripMenuItem,
                                     Me.SentinelToolStripMenuItem, Me.ImportTextToolStripMenuItem, Me.ImportRRToolStripMenuItem})
        Me.DatabaseImportToolStripMenuItem.Name = "DatabaseImportToolStripMenuItem"
        Me.DatabaseImportToolStripMenuItem.Text = "&Import"
        Me.ProScanNonDMAToolStripMenuItem.Name = "ProScanNonDMAToolStripMenuItem"
        Me.ProScanNonDMAToolStripMenuItem.Text = "Non-DMA Database File"
        Me.ProScanDMAToolStripMenuItem.Name = "ProScanDMAToolStripMenuItem"
        Me.ProScanDMAToolStripMenuItem.Text = "DMA Database File"
        Me.SentinelToolStripMenuItem.Name = "SentinelToolStripMenuItem"
        Me.SentinelToolStripMenuItem.Text = "Sentinel Export File"
        Me.ImportTextToolStripMenuItem.Name = "ImportTextToolStripMenuItem"
        Me.ImportTextToolStripMenuItem.Text = "Text (Tab and Comma Delimited)"
        Me.ImportRRToolStripMenuItem.Name = "ImportRRToolStripMenuItem"
        Me.ImportRRToolStripMenuItem.Text = "RadioReference Web (RR Subscription Required)"
        Me.ExportPrintToolStripMenuItem.Name = "ExportPrintToolStripMenuItem"
        Me.ExportPrintToolStripMenuItem.Text = "&Export / Print"
        Me.FavoritesEditorToolStripMenuItem.Name = "FavoritesEditorToolStripMenuItem"
        Me.FavoritesEditorToolStripMenuItem.Text = "    &Favorite Editor"
        Me.FavoritesEditorToolStripMenuItem.Visible = False
        Me.ProfileEditorToolStripMenuItem.Name = "ProfileEditorToolStripMenuItem"
        Me.ProfileEditorToolStripMenuItem.Text = "&Profile Editor"
        Me.ProfileEditorToolStripMenuItem.Visible = False
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.ModifyHPDBToolStripMenuItem, Me.ColorSelectorToolStripMenuItem,
                                     Me.LocationConverterToolStripMenuItem, Me.FCCCallsignToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        Me.ModifyHPDBToolStripMenuItem.Name = "ModifyHPDBToolStripMenuItem"
        Me.ModifyHPDBToolStripMenuItem.Text = "Modify Uniden (HPDB) Database"
        Me.ColorSelectorToolStripMenuItem.Name = "ColorSelectorToolStripMenuItem"
        Me.ColorSelectorToolStripMenuItem.Text = "Display Color Selector"
        Me.LocationConverterToolStripMenuItem.Name = "LocationConverterToolStripMenuItem"
        Me.LocationConverterToolStripMenuItem.Text = "Location Converter"
        Me.FCCCallsignToolStripMenuItem.Name = "FCCCallsignToolStripMenuItem"
        Me.FCCCallsignToolStripMenuItem.Text = "FCC Callsign Lookup"
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.ViewNormalToolStripMenuItem, Me.ViewVirtualScannerToolStripMenuItem,
                                     Me.ViewVirtualScannerSizableToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Text = "&View"
        Me.ViewNormalToolStripMenuItem.Name = "ViewNormalToolStripMenuItem"
        Me.ViewNormalToolStripMenuItem.Text = "Normal"
        Me.ViewVirtualScannerToolStripMenuItem.Name = "ViewVirtualScannerToolStripMenuItem"
        Me.ViewVirtualScannerToolStripMenuItem.Text = "Virtual Scanner Window"
        Me.ViewVirtualScannerSizableToolStripMenuItem.Name = "ViewVirtualScannerSizableToolStripMenuItem"
        Me.ViewVirtualScannerSizableToolStripMenuItem.Text = "Sizable Virtual Scanner Window"
        Me.TestToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.KnobTestToolStripMenuItem, Me.SystemColorsToolStripMenuItem, Me.GraphsToolStripMenuItem, Me.ColorTest1ToolStripMenuItem, Me.ColorTest2ToolStripMenuItem, Me.ColorTest3ToolStripMenuItem, Me.ColorTest4ToolStripMenuItem})
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Text = "T&est"
        Me.KnobTestToolStripMenuItem.Name = "KnobTestToolStripMenuItem"
        Me.KnobTestToolStripMenuItem.Text = "Knob Test"
        Me.SystemColorsToolStripMenuItem.Name = "SystemColorsToolStripMenuItem"
        Me.SystemColorsToolStripMenuItem.Text = "System Colors"
        Me.GraphsToolStripMenuItem.Name = "GraphsToolStripMenuItem"
        Me.GraphsToolStripMenuItem.Text = "Graphs"
        Me.ColorTest1ToolStripMenuItem.Name = "ColorTest1ToolStripMenuItem"
        Me.ColorTest1ToolStripMenuItem.Text = "Color Test 1"
        Me.ColorTest2ToolStripMenuItem.Name = "ColorTest2ToolStripMenuItem"
        Me.ColorTest2ToolStripMenuItem.Text = "Color Test 2"
        Me.ColorTest3ToolStripMenuItem.Name = "ColorTest3ToolStripMenuItem"
        Me.ColorTest3ToolStripMenuItem.Text = "Color Test 3"
        Me.ColorTest4ToolStripMenuItem.Name = "ColorTest4ToolStripMenuItem"
        Me.ColorTest4ToolStripMenuItem.Text = "Color Test 4"
        '
        'Panel3
        '
        Me.Panel3.Dock = DockStyle.Top
        Me.Panel3.Height = 24
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Controls.Add(Me.Label54)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Label54.AutoSize = True
        Me.Label54.Location = New Point(4, 5)
        Me.Label54.Name = "Label54"
        Me.Label24.AutoSize = True
        Me.Label24.Location = New Point(300, 5)
        Me.Label24.Name = "Label24"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage17)
        Me.TabControl1.Controls.Add(Me.TabPage22)
        Me.TabControl1.Controls.Add(Me.TabPage19)
        Me.TabControl1.Controls.Add(Me.TabPage18)
        Me.TabControl1.Dock = DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        SetupPage(Me.TabPage12, "TabPage12", "Main")
        SetupPage(Me.TabPage13, "TabPage13", "History Log")
        SetupPage(Me.TabPage3, "TabPage3", "Recordings")
        SetupPage(Me.TabPage1, "TabPage1", "Audio")
        SetupPage(Me.TabPage17, "TabPage17", "Scanner Data")
        SetupPage(Me.TabPage22, "TabPage22", "Remote")
        SetupPage(Me.TabPage19, "TabPage19", "Options")
        SetupPage(Me.TabPage18, "TabPage18", "Test")
        SetupPage(Me.TabPage6, "TabPage6", "Fire Tone Out Log")
        SetupPage(Me.TabPage7, "TabPage7", "UID Log")
        SetupGrid(Me.DataGridView6, "DataGridView6", Me.TabPage13)
        SetupGrid(Me.DataGridView9, "DataGridView9", Me.TabPage3)
        SetupGrid(Me.DataGridView16, "DataGridView16", Me.TabPage7)
        SetupGrid(Me.DataGridView17, "DataGridView17", Me.TabPage6)
        '
        'History log tab: buttons and counters under the grid
        '
        Dim HistoryPanel As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 32}
        Me.Button49.Name = "Button49"
        Me.Button49.AutoSize = True
        Me.Button49.Text = "Copy / Move Selected Rows To Database or Other File"
        Me.Button53.Name = "Button53"
        Me.Button53.AutoSize = True
        Me.Button53.Text = "Add Selected Rows To Database"
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Text = "Auto Scroll"
        Me.Label59.Name = "Label59"
        Me.Label59.AutoSize = True
        HistoryPanel.Controls.AddRange(New Control() {Me.Button49, Me.Button53, Me.CheckBox12})
        Me.TabPage13.Controls.Add(HistoryPanel)
        '
        'Recordings tab: player and recorder settings
        '
        Dim RecPanel As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 60}
        SetupCheck(Me.RecorderCheckBox101, "RecorderCheckBox101", "Record")
        SetupCheck(Me.RecorderCheckBox103, "RecorderCheckBox103", "Play")
        SetupCheck(Me.RecorderCheckBox104, "RecorderCheckBox104", "Stop")
        SetupCheck(Me.RecorderCheckBox105, "RecorderCheckBox105", "Pause")
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New Size(260, 24)
        Me.TrackBar3.UnLocked = False
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.DropDownStyle = ComboBoxStyle.DropDownList
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Label27.Name = "Label27"
        Me.Label27.AutoSize = True
        Me.Label145.Name = "Label145"
        Me.Label145.AutoSize = True
        RecPanel.Controls.AddRange(New Control() {Me.RecorderCheckBox101, Me.RecorderCheckBox103, Me.RecorderCheckBox104, Me.RecorderCheckBox105,
                                   Me.TrackBar3, Me.ComboBox14, Me.Label59, Me.Label6, Me.Label7, Me.Label27, Me.Label145})
        Me.TabPage3.Controls.Add(RecPanel)
        '
        'UID log tab: player and recorder settings
        '
        Dim UIDPanel As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 60}
        SetupCheck(Me.RecorderUIDCheckBox101, "RecorderUIDCheckBox101", "Record")
        SetupCheck(Me.RecorderUIDCheckBox103, "RecorderUIDCheckBox103", "Play")
        SetupCheck(Me.RecorderUIDCheckBox104, "RecorderUIDCheckBox104", "Stop")
        SetupCheck(Me.RecorderUIDCheckBox105, "RecorderUIDCheckBox105", "Pause")
        SetupCheck(Me.CheckBox5, "CheckBox5", "Auto Scroll")
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New Size(260, 24)
        Me.TrackBar1.UnLocked = False
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.DropDownStyle = ComboBoxStyle.DropDownList
        Me.Label108.Name = "Label108"
        Me.Label108.AutoSize = True
        Me.Label115.Name = "Label115"
        Me.Label115.AutoSize = True
        Me.Label180.Name = "Label180"
        Me.Label180.AutoSize = True
        Me.Label182.Name = "Label182"
        Me.Label182.AutoSize = True
        Me.Label183.Name = "Label183"
        Me.Label183.AutoSize = True
        UIDPanel.Controls.AddRange(New Control() {Me.RecorderUIDCheckBox101, Me.RecorderUIDCheckBox103, Me.RecorderUIDCheckBox104, Me.RecorderUIDCheckBox105,
                                   Me.CheckBox5, Me.TrackBar1, Me.ComboBox15, Me.Label108, Me.Label115, Me.Label180, Me.Label182, Me.Label183})
        Me.TabPage7.Controls.Add(UIDPanel)
        '
        'Audio tab
        '
        Me.AudioControl1.Name = "AudioControl1"
        Me.AudioControl1.Location = New Point(0, 0)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Text = "Link Channels"
        Me.CheckBox16.Location = New Point(10, 354)
        Me.ButtonWinMixer.Name = "ButtonWinMixer"
        Me.ButtonWinMixer.Text = "Mixer"
        Me.ButtonWinMixer.Location = New Point(395, 354)
        Me.LabelFake.Name = "LabelFake"
        Me.LabelFake.Size = New Size(1, 1)
        Me.LabelFake.Location = New Point(10, 377)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Items.AddRange(New Object() {"Broadcastify", "Icecast", "SHOUTcast"})
        Me.ComboBox4.Location = New Point(10, 400)
        Me.ComboBox4.Visible = False
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.AddRange(New Control() {Me.CheckBox16, Me.ButtonWinMixer, Me.LabelFake, Me.ComboBox4, Me.AudioControl1})
        '
        'Main tab: the scanner's port
        '
        Me.LabelCommPort.Name = "LabelCommPort"
        Me.LabelCommPort.AutoSize = True
        Me.LabelCommPort.Text = "Scanner Port"
        Me.LabelCommPort.Location = New Point(10, 13)
        Me.ComboBoxCommPort.Name = "ComboBoxCommPort"
        Me.ComboBoxCommPort.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxCommPort.Location = New Point(100, 10)
        Me.TabPage12.Controls.AddRange(New Control() {Me.LabelCommPort, Me.ComboBoxCommPort})
        '
        'Remote tab
        '
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Start"
        Me.Button5.Location = New Point(10, 10)
        Me.TabPage22.Controls.Add(Me.Button5)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Location = New Point(10, 45)
        Me.ListBox1.Size = New Size(420, 160)
        Me.TabPage22.Controls.Add(Me.ListBox1)
        '
        'Test tab
        '
        Dim TestPanel As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Me.Test_Button22.Name = "Test_Button22"
        Me.Test_Button22.AutoSize = True
        Me.Test_Button22.Text = "Test DMA Import"
        Me.Test_Button23.Name = "Test_Button23"
        Me.Test_Button23.AutoSize = True
        Me.Test_Button23.Text = "Test DMA Export"
        SetupCheck(Me.Test_CheckBox1, "Test_CheckBox1", "Display Test Mode")
        SetupCheck(Me.Test_CheckBox6, "Test_CheckBox6", "Run Scanner Test Data")
        TestPanel.Controls.AddRange(New Control() {Me.Test_Button22, Me.Test_Button23, Me.Test_CheckBox1, Me.Test_CheckBox6})
        Me.TabPage18.Controls.Add(TestPanel)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Spring = True
        Me.ToolStripStatusLabel3.TextAlign = ContentAlignment.MiddleLeft
        '
        'Timers
        '
        Me.TimerPoll.Interval = 100
        Me.TimerKeyDown.Interval = 500
        Me.TimerReconnectSC.Interval = 5000
        '
        'FrmMain
        '
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(760, 640)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmMain"
        Me.Text = "Scanner Control"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Shared Sub SetupPage(ByVal Page As TabPage, ByVal Name As String, ByVal Text As String)
        Page.Name = Name
        Page.Text = Text
        Page.UseVisualStyleBackColor = True
    End Sub

    Private Shared Sub SetupGrid(ByVal Grid As DataGridView, ByVal Name As String, ByVal Page As TabPage)
        Grid.Name = Name
        Grid.Dock = DockStyle.Fill
        Grid.AllowUserToAddRows = False
        Grid.RowHeadersWidth = 24
        Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Page.Controls.Add(Grid)
    End Sub

    Private Shared Sub SetupCheck(ByVal Box As CheckBox, ByVal Name As String, ByVal Text As String)
        Box.Name = Name
        Box.AutoSize = True
        Box.Text = Text
    End Sub

End Class
