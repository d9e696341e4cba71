Partial Public Class AudioControl
    Inherits UserControl

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        TabControl1 = New DMTabControl()
        TabPage1 = New TabPage()
        CheckBox102 = New DMCheckBox()
        Button102 = New DMButton()
        Label116 = New DMLabel()
        Label115 = New DMLabel()
        Label113 = New DMLabel()
        AudioScope101 = New AudioScope()
        Label112 = New DMLabel()
        Label111 = New DMLabel()
        ComboBox104 = New DMComboBox()
        Label105 = New DMLabel()
        ComboBox105 = New DMComboBox()
        Label100 = New DMLabel()
        Label104 = New DMLabel()
        Label102 = New DMLabel()
        ComboBox102 = New DMComboBox()
        ComboBox103 = New DMComboBox()
        Label103 = New DMLabel()
        Label101 = New DMLabel()
        ComboBox101 = New DMComboBox()
        AudioMeter102 = New AudioMeterHort()
        AudioMeter101 = New AudioMeterHort()
        TrackBar102 = New MyTrackBarAudioHortizontal()
        TrackBar101 = New MyTrackBarAudioHortizontal()
        TabPage4 = New TabPage()
        CheckBox402 = New DMCheckBox()
        Button402 = New DMButton()
        Label416 = New DMLabel()
        Label415 = New DMLabel()
        Label413 = New DMLabel()
        Label412 = New DMLabel()
        Label411 = New DMLabel()
        Label400 = New DMLabel()
        Label406 = New DMLabel()
        Label405 = New DMLabel()
        Label404 = New DMLabel()
        ComboBox404 = New DMComboBox()
        Label403 = New DMLabel()
        ComboBox403 = New DMComboBox()
        Label402 = New DMLabel()
        ComboBox402 = New DMComboBox()
        Label401 = New DMLabel()
        ComboBox401 = New DMComboBox()
        AudioScope401 = New AudioScope()
        AudioMeter402 = New AudioMeterHort()
        AudioMeter401 = New AudioMeterHort()
        TrackBar402 = New MyTrackBarAudioHortizontal()
        TrackBar401 = New MyTrackBarAudioHortizontal()
        TabPage3 = New TabPage()
        CheckBox302 = New DMCheckBox()
        Button302 = New DMButton()
        Label316 = New DMLabel()
        Label315 = New DMLabel()
        Label313 = New DMLabel()
        Label312 = New DMLabel()
        Label311 = New DMLabel()
        Label300 = New DMLabel()
        Label306 = New DMLabel()
        Label305 = New DMLabel()
        Label304 = New DMLabel()
        ComboBox304 = New DMComboBox()
        Label303 = New DMLabel()
        ComboBox303 = New DMComboBox()
        Label302 = New DMLabel()
        ComboBox302 = New DMComboBox()
        Label301 = New DMLabel()
        ComboBox301 = New DMComboBox()
        AudioScope301 = New AudioScope()
        AudioMeter302 = New AudioMeterHort()
        AudioMeter301 = New AudioMeterHort()
        TrackBar302 = New MyTrackBarAudioHortizontal()
        TrackBar301 = New MyTrackBarAudioHortizontal()
        TabPage2 = New TabPage()
        Label206 = New DMLabel()
        Label229 = New DMLabel()
        CheckBox202 = New DMCheckBox()
        Button202 = New DMButton()
        Label228 = New DMLabel()
        Label227 = New DMLabel()
        Label226 = New DMLabel()
        Label225 = New DMLabel()
        Label224 = New DMLabel()
        Label222 = New DMLabel()
        Label220 = New DMLabel()
        Label218 = New DMLabel()
        Label223 = New DMLabel()
        Label221 = New DMLabel()
        Label217 = New DMLabel()
        Label219 = New DMLabel()
        Label215 = New DMLabel()
        Label209 = New DMLabel()
        ComboBox206 = New DMComboBox()
        ComboBox202 = New DMComboBox()
        ComboBox203 = New DMComboBox()
        Label205 = New DMLabel()
        ComboBox205 = New DMComboBox()
        Label214 = New DMLabel()
        Label213 = New DMLabel()
        Label212 = New DMLabel()
        Label211 = New DMLabel()
        Label200 = New DMLabel()
        Label204 = New DMLabel()
        Label202 = New DMLabel()
        Button203 = New DMButton()
        CheckBox201 = New DMCheckBox()
        Label203 = New DMLabel()
        Label201 = New DMLabel()
        ComboBox201 = New DMComboBox()
        AudioScope201 = New AudioScope()
        AudioMeter204 = New AudioMeterHort()
        AudioMeter203 = New AudioMeterHort()
        AudioMeter202 = New AudioMeterHort()
        AudioMeter201 = New AudioMeterHort()
        TrackBar204 = New MyTrackBarAudioHortizontal()
        TrackBar203 = New MyTrackBarAudioHortizontal()
        TrackBar202 = New MyTrackBarAudioHortizontal()
        TrackBar201 = New MyTrackBarAudioHortizontal()
        TabPage5 = New TabPage()
        GroupBox503 = New DMGroupBox()
        RadioButton505 = New DMRadioButton()
        RadioButton504 = New DMRadioButton()
        RadioButton506 = New DMRadioButton()
        RadioButton508 = New DMRadioButton()
        RadioButton507 = New DMRadioButton()
        GroupBox504 = New DMGroupBox()
        RadioButton510 = New DMRadioButton()
        RadioButton509 = New DMRadioButton()
        RadioButton511 = New DMRadioButton()
        RadioButton513 = New DMRadioButton()
        RadioButton512 = New DMRadioButton()
        Label524 = New DMLabel()
        Label523 = New DMLabel()
        Label522 = New DMLabel()
        Label521 = New DMLabel()
        Button502 = New DMButton()
        Label520 = New DMLabel()
        Label519 = New DMLabel()
        Label504 = New DMLabel()
        GroupBox501 = New DMGroupBox()
        Label517 = New DMLabel()
        Label505 = New DMLabel()
        TrackBar507 = New MyTrackBarAudioHortizontal()
        Label507 = New DMLabel()
        Label518 = New DMLabel()
        ComboBox502 = New DMComboBox()
        CheckBox501 = New DMCheckBox()
        TrackBar505 = New MyTrackBarAudioHortizontal()
        TrackBar506 = New MyTrackBarAudioHortizontal()
        Label516 = New DMLabel()
        CheckBox503 = New DMCheckBox()
        Label515 = New DMLabel()
        Label502 = New DMLabel()
        Label503 = New DMLabel()
        Button501 = New DMButton()
        CheckBox504 = New DMCheckBox()
        Label514 = New DMLabel()
        Label513 = New DMLabel()
        Label512 = New DMLabel()
        Label511 = New DMLabel()
        CheckBox502 = New DMCheckBox()
        Label501 = New DMLabel()
        ComboBox501 = New DMComboBox()
        AudioScope501 = New AudioScope()
        AudioMeter504 = New AudioMeterHort()
        AudioMeter503 = New AudioMeterHort()
        AudioMeter502 = New AudioMeterHort()
        AudioMeter501 = New AudioMeterHort()
        TrackBar504 = New MyTrackBarAudioHortizontal()
        TrackBar503 = New MyTrackBarAudioHortizontal()
        TrackBar502 = New MyTrackBarAudioHortizontal()
        TrackBar501 = New MyTrackBarAudioHortizontal()
        TabPage6 = New TabPage()
        Label604 = New DMLabel()
        RadioButton605 = New DMRadioButton()
        RadioButton604 = New DMRadioButton()
        RadioButton603 = New DMRadioButton()
        RadioButton602 = New DMRadioButton()
        Label603 = New DMLabel()
        RadioButton601 = New DMRadioButton()
        Label602 = New DMLabel()
        Label601 = New DMLabel()
        ComboBox601 = New DMComboBox()
        CheckBox602 = New DMCheckBox()
        CheckBox601 = New DMCheckBox()
        Label605 = New DMLabel()
        Label606 = New DMLabel()
        TrackBar601 = New MyTrackBarAudioHortizontal()
        AudioScope601 = New AudioScope()
        Label508 = New DMLabel()
        ComboBox506 = New DMComboBox()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        TabPage4.SuspendLayout()
        TabPage3.SuspendLayout()
        TabPage2.SuspendLayout()
        TabPage5.SuspendLayout()
        GroupBox503.SuspendLayout()
        GroupBox504.SuspendLayout()
        GroupBox501.SuspendLayout()
        TabPage6.SuspendLayout()
        SuspendLayout()
        ' TabControl1
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage4)
        TabControl1.Controls.Add(TabPage3)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Controls.Add(TabPage5)
        TabControl1.Controls.Add(TabPage6)
        TabControl1.Dock = DockStyle.Fill
        TabControl1.Location = New Point(0, 0)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New Size(885, 552)
        TabControl1.TabIndex = 0
        ' TabPage1
        TabPage1.Controls.Add(CheckBox102)
        TabPage1.Controls.Add(Button102)
        TabPage1.Controls.Add(Label116)
        TabPage1.Controls.Add(Label115)
        TabPage1.Controls.Add(Label113)
        TabPage1.Controls.Add(AudioScope101)
        TabPage1.Controls.Add(Label112)
        TabPage1.Controls.Add(Label111)
        TabPage1.Controls.Add(ComboBox104)
        TabPage1.Controls.Add(Label105)
        TabPage1.Controls.Add(ComboBox105)
        TabPage1.Controls.Add(Label100)
        TabPage1.Controls.Add(Label104)
        TabPage1.Controls.Add(Label102)
        TabPage1.Controls.Add(ComboBox102)
        TabPage1.Controls.Add(ComboBox103)
        TabPage1.Controls.Add(Label103)
        TabPage1.Controls.Add(Label101)
        TabPage1.Controls.Add(ComboBox101)
        TabPage1.Controls.Add(AudioMeter102)
        TabPage1.Controls.Add(AudioMeter101)
        TabPage1.Controls.Add(TrackBar102)
        TabPage1.Controls.Add(TrackBar101)
        TabPage1.Location = New Point(4, 25)
        TabPage1.Name = "TabPage1"
        TabPage1.Size = New Size(877, 523)
        TabPage1.TabIndex = 4
        TabPage1.Text = "Recorders"
        ' CheckBox102
        CheckBox102.AutoSize = True
        CheckBox102.Location = New Point(148, 165)
        CheckBox102.Name = "CheckBox102"
        CheckBox102.Size = New Size(133, 17)
        CheckBox102.TabIndex = 48
        CheckBox102.Text = "LAN Audio Gain 15 dB"
        CheckBox102.UseVisualStyleBackColor = True
        ' Button102
        Button102.ImeMode = ImeMode.NoControl
        Button102.Location = New Point(225, 192)
        Button102.Name = "Button102"
        Button102.Size = New Size(81, 20)
        Button102.TabIndex = 47
        Button102.Text = "URL Setup"
        Button102.UseVisualStyleBackColor = True
        ' Label116
        Label116.AutoSize = True
        Label116.BackColor = SystemColors.Control
        Label116.Location = New Point(296, 139)
        Label116.Name = "Label116"
        Label116.Size = New Size(38, 13)
        Label116.TabIndex = 34
        Label116.Text = "-90 dB"
        Label116.TextAlign = ContentAlignment.MiddleLeft
        ' Label115
        Label115.AutoSize = True
        Label115.BackColor = SystemColors.Control
        Label115.Location = New Point(296, 83)
        Label115.Name = "Label115"
        Label115.Size = New Size(38, 13)
        Label115.TabIndex = 33
        Label115.Text = "-90 dB"
        Label115.TextAlign = ContentAlignment.MiddleLeft
        ' Label113
        Label113.AutoSize = True
        Label113.BackColor = SystemColors.Control
        Label113.ForeColor = Color.Blue
        Label113.Location = New Point(313, 254)
        Label113.Name = "Label113"
        Label113.Size = New Size(187, 13)
        Label113.TabIndex = 20
        Label113.Text = "Double Click To Change Scope Mode"
        Label113.TextAlign = ContentAlignment.MiddleLeft
        ' AudioScope101
        AudioScope101.AutoValidate = AutoValidate.Disable
        AudioScope101.BackColor = SystemColors.Control
        AudioScope101.BorderStyle = BorderStyle.Fixed3D
        AudioScope101.BrushBlend = False
        AudioScope101.CausesValidation = False
        AudioScope101.FrequencyMarker = 0
        AudioScope101.LargeSize = False
        AudioScope101.LineColor = Color.LimeGreen
        AudioScope101.Location = New Point(316, 174)
        AudioScope101.Name = "AudioScope101"
        AudioScope101.ScaleAmplitude = False
        AudioScope101.Size = New Size(196, 80)
        AudioScope101.TabIndex = 19
        ' Label112
        Label112.AutoSize = True
        Label112.BackColor = SystemColors.Control
        Label112.Location = New Point(291, 96)
        Label112.Name = "Label112"
        Label112.Size = New Size(29, 13)
        Label112.TabIndex = 18
        Label112.Text = "0 dB"
        Label112.TextAlign = ContentAlignment.MiddleLeft
        ' Label111
        Label111.AutoSize = True
        Label111.BackColor = SystemColors.Control
        Label111.Location = New Point(291, 40)
        Label111.Name = "Label111"
        Label111.Size = New Size(29, 13)
        Label111.TabIndex = 17
        Label111.Text = "0 dB"
        Label111.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox104
        ComboBox104.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox104.FormattingEnabled = True
        ComboBox104.Items.AddRange(New Object() {"WAV", "MP3"})
        ComboBox104.Location = New Point(16, 280)
        ComboBox104.Name = "ComboBox104"
        ComboBox104.Size = New Size(102, 21)
        ComboBox104.TabIndex = 9
        ' Label105
        Label105.AutoSize = True
        Label105.BackColor = SystemColors.Control
        Label105.Location = New Point(140, 263)
        Label105.Name = "Label105"
        Label105.Size = New Size(94, 13)
        Label105.TabIndex = 13
        Label105.Text = "MP3 Bitrate (kbps)"
        Label105.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox105
        ComboBox105.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox105.FormattingEnabled = True
        ComboBox105.Location = New Point(140, 280)
        ComboBox105.Name = "ComboBox105"
        ComboBox105.Size = New Size(102, 21)
        ComboBox105.TabIndex = 14
        ' Label100
        Label100.AutoSize = True
        Label100.BackColor = SystemColors.Control
        Label100.ForeColor = Color.Blue
        Label100.Location = New Point(54, 332)
        Label100.Name = "Label100"
        Label100.Size = New Size(292, 13)
        Label100.TabIndex = 10
        Label100.Text = "Turn Off Recorder && UID Recorder To Make Audio Changes"
        Label100.TextAlign = ContentAlignment.MiddleLeft
        ' Label104
        Label104.AutoSize = True
        Label104.BackColor = SystemColors.Control
        Label104.Location = New Point(16, 263)
        Label104.Name = "Label104"
        Label104.Size = New Size(39, 13)
        Label104.TabIndex = 8
        Label104.Text = "Format"
        Label104.TextAlign = ContentAlignment.MiddleLeft
        ' Label102
        Label102.AutoSize = True
        Label102.BackColor = SystemColors.Control
        Label102.Location = New Point(16, 219)
        Label102.Name = "Label102"
        Label102.Size = New Size(34, 13)
        Label102.TabIndex = 6
        Label102.Text = "Mode"
        Label102.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox102
        ComboBox102.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox102.FormattingEnabled = True
        ComboBox102.Items.AddRange(New Object() {"Mono", "Stereo"})
        ComboBox102.Location = New Point(16, 236)
        ComboBox102.Name = "ComboBox102"
        ComboBox102.Size = New Size(102, 21)
        ComboBox102.TabIndex = 7
        ' ComboBox103
        ComboBox103.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox103.FormattingEnabled = True
        ComboBox103.Items.AddRange(New Object() {"8000", "11025", "16000", "22050", "44100", "48000"})
        ComboBox103.Location = New Point(140, 236)
        ComboBox103.Name = "ComboBox103"
        ComboBox103.Size = New Size(106, 21)
        ComboBox103.TabIndex = 12
        ' Label103
        Label103.AutoSize = True
        Label103.BackColor = SystemColors.Control
        Label103.Location = New Point(140, 219)
        Label103.Name = "Label103"
        Label103.Size = New Size(106, 13)
        Label103.TabIndex = 11
        Label103.Text = "Samples Per Second"
        Label103.TextAlign = ContentAlignment.MiddleLeft
        ' Label101
        Label101.AutoSize = True
        Label101.BackColor = SystemColors.Control
        Label101.Location = New Point(16, 175)
        Label101.Name = "Label101"
        Label101.Size = New Size(102, 13)
        Label101.TabIndex = 4
        Label101.Text = "Input Sound Device"
        Label101.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox101
        ComboBox101.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox101.FormattingEnabled = True
        ComboBox101.Location = New Point(16, 192)
        ComboBox101.Name = "ComboBox101"
        ComboBox101.Size = New Size(200, 21)
        ComboBox101.TabIndex = 5
        ' AudioMeter102
        AudioMeter102.BackColor = Color.Black
        AudioMeter102.Location = New Point(112, 142)
        AudioMeter102.Name = "AudioMeter102"
        AudioMeter102.Size = New Size(178, 10)
        AudioMeter102.TabIndex = 3
        AudioMeter102.Value = 0
        ' AudioMeter101
        AudioMeter101.BackColor = Color.Black
        AudioMeter101.Location = New Point(112, 86)
        AudioMeter101.Name = "AudioMeter101"
        AudioMeter101.Size = New Size(178, 10)
        AudioMeter101.TabIndex = 1
        AudioMeter101.Value = 0
        ' TrackBar102
        TrackBar102.BackColor = SystemColors.Control
        TrackBar102.ButtonBorderRadius = 3
        TrackBar102.ButtonColor1 = Color.LightBlue
        TrackBar102.ButtonColor2 = Color.CornflowerBlue
        TrackBar102.ButtonColorBorder = Color.CornflowerBlue
        TrackBar102.ButtonColorIcon = Color.WhiteSmoke
        TrackBar102.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar102.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar102.Center = False
        TrackBar102.Location = New Point(112, 107)
        TrackBar102.Maximum = 1
        TrackBar102.Name = "TrackBar102"
        TrackBar102.Size = New Size(178, 32)
        TrackBar102.SmallChangePercent = 1
        TrackBar102.TabIndex = 2
        TrackBar102.UnLocked = True
        TrackBar102.Value = 0
        ' TrackBar101
        TrackBar101.BackColor = SystemColors.Control
        TrackBar101.ButtonBorderRadius = 3
        TrackBar101.ButtonColor1 = Color.LightBlue
        TrackBar101.ButtonColor2 = Color.CornflowerBlue
        TrackBar101.ButtonColorBorder = Color.CornflowerBlue
        TrackBar101.ButtonColorIcon = Color.WhiteSmoke
        TrackBar101.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar101.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar101.Center = False
        TrackBar101.Location = New Point(112, 51)
        TrackBar101.Maximum = 1
        TrackBar101.Name = "TrackBar101"
        TrackBar101.Size = New Size(178, 32)
        TrackBar101.SmallChangePercent = 1
        TrackBar101.TabIndex = 0
        TrackBar101.UnLocked = True
        TrackBar101.Value = 0
        ' TabPage4
        TabPage4.Controls.Add(CheckBox402)
        TabPage4.Controls.Add(Button402)
        TabPage4.Controls.Add(Label416)
        TabPage4.Controls.Add(Label415)
        TabPage4.Controls.Add(Label413)
        TabPage4.Controls.Add(Label412)
        TabPage4.Controls.Add(Label411)
        TabPage4.Controls.Add(Label400)
        TabPage4.Controls.Add(Label406)
        TabPage4.Controls.Add(Label405)
        TabPage4.Controls.Add(Label404)
        TabPage4.Controls.Add(ComboBox404)
        TabPage4.Controls.Add(Label403)
        TabPage4.Controls.Add(ComboBox403)
        TabPage4.Controls.Add(Label402)
        TabPage4.Controls.Add(ComboBox402)
        TabPage4.Controls.Add(Label401)
        TabPage4.Controls.Add(ComboBox401)
        TabPage4.Controls.Add(AudioScope401)
        TabPage4.Controls.Add(AudioMeter402)
        TabPage4.Controls.Add(AudioMeter401)
        TabPage4.Controls.Add(TrackBar402)
        TabPage4.Controls.Add(TrackBar401)
        TabPage4.Location = New Point(4, 25)
        TabPage4.Name = "TabPage4"
        TabPage4.Size = New Size(877, 523)
        TabPage4.TabIndex = 3
        TabPage4.Text = "Source Client"
        ' CheckBox402
        CheckBox402.AutoSize = True
        CheckBox402.Location = New Point(148, 165)
        CheckBox402.Name = "CheckBox402"
        CheckBox402.Size = New Size(133, 17)
        CheckBox402.TabIndex = 49
        CheckBox402.Text = "LAN Audio Gain 15 dB"
        CheckBox402.UseVisualStyleBackColor = True
        ' Button402
        Button402.ImeMode = ImeMode.NoControl
        Button402.Location = New Point(225, 192)
        Button402.Name = "Button402"
        Button402.Size = New Size(81, 20)
        Button402.TabIndex = 46
        Button402.Text = "URL Setup"
        Button402.UseVisualStyleBackColor = True
        ' Label416
        Label416.AutoSize = True
        Label416.BackColor = SystemColors.Control
        Label416.Location = New Point(296, 139)
        Label416.Name = "Label416"
        Label416.Size = New Size(38, 13)
        Label416.TabIndex = 36
        Label416.Text = "-90 dB"
        Label416.TextAlign = ContentAlignment.MiddleLeft
        ' Label415
        Label415.AutoSize = True
        Label415.BackColor = SystemColors.Control
        Label415.Location = New Point(296, 83)
        Label415.Name = "Label415"
        Label415.Size = New Size(38, 13)
        Label415.TabIndex = 35
        Label415.Text = "-90 dB"
        Label415.TextAlign = ContentAlignment.MiddleLeft
        ' Label413
        Label413.AutoSize = True
        Label413.BackColor = SystemColors.Control
        Label413.ForeColor = Color.Blue
        Label413.Location = New Point(313, 254)
        Label413.Name = "Label413"
        Label413.Size = New Size(187, 13)
        Label413.TabIndex = 27
        Label413.Text = "Double Click To Change Scope Mode"
        Label413.TextAlign = ContentAlignment.MiddleLeft
        ' Label412
        Label412.AutoSize = True
        Label412.BackColor = SystemColors.Control
        Label412.Location = New Point(291, 96)
        Label412.Name = "Label412"
        Label412.Size = New Size(29, 13)
        Label412.TabIndex = 20
        Label412.Text = "0 dB"
        Label412.TextAlign = ContentAlignment.MiddleLeft
        ' Label411
        Label411.AutoSize = True
        Label411.BackColor = SystemColors.Control
        Label411.Location = New Point(291, 40)
        Label411.Name = "Label411"
        Label411.Size = New Size(29, 13)
        Label411.TabIndex = 19
        Label411.Text = "0 dB"
        Label411.TextAlign = ContentAlignment.MiddleLeft
        ' Label400
        Label400.AutoSize = True
        Label400.BackColor = SystemColors.Control
        Label400.ForeColor = Color.Blue
        Label400.Location = New Point(54, 332)
        Label400.Name = "Label400"
        Label400.Size = New Size(233, 13)
        Label400.TabIndex = 10
        Label400.Text = "Turn Off Source Client To Make Audio Changes"
        Label400.TextAlign = ContentAlignment.MiddleLeft
        Label400.Visible = False
        ' Label406
        Label406.AutoSize = True
        Label406.BackColor = SystemColors.Control
        Label406.Location = New Point(16, 282)
        Label406.Name = "Label406"
        Label406.Size = New Size(29, 13)
        Label406.TabIndex = 9
        Label406.Text = "MP3"
        Label406.TextAlign = ContentAlignment.MiddleLeft
        ' Label405
        Label405.AutoSize = True
        Label405.BackColor = SystemColors.Control
        Label405.Location = New Point(16, 263)
        Label405.Name = "Label405"
        Label405.Size = New Size(39, 13)
        Label405.TabIndex = 8
        Label405.Text = "Format"
        Label405.TextAlign = ContentAlignment.MiddleLeft
        ' Label404
        Label404.AutoSize = True
        Label404.BackColor = SystemColors.Control
        Label404.Location = New Point(140, 263)
        Label404.Name = "Label404"
        Label404.Size = New Size(94, 13)
        Label404.TabIndex = 13
        Label404.Text = "MP3 Bitrate (kbps)"
        Label404.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox404
        ComboBox404.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox404.FormattingEnabled = True
        ComboBox404.Location = New Point(140, 280)
        ComboBox404.Name = "ComboBox404"
        ComboBox404.Size = New Size(102, 21)
        ComboBox404.TabIndex = 14
        ' Label403
        Label403.AutoSize = True
        Label403.BackColor = SystemColors.Control
        Label403.Location = New Point(140, 219)
        Label403.Name = "Label403"
        Label403.Size = New Size(106, 13)
        Label403.TabIndex = 11
        Label403.Text = "Samples Per Second"
        Label403.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox403
        ComboBox403.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox403.FormattingEnabled = True
        ComboBox403.Items.AddRange(New Object() {"8000", "11025", "16000", "22050", "44100"})
        ComboBox403.Location = New Point(140, 236)
        ComboBox403.Name = "ComboBox403"
        ComboBox403.Size = New Size(106, 21)
        ComboBox403.TabIndex = 12
        ' Label402
        Label402.AutoSize = True
        Label402.BackColor = SystemColors.Control
        Label402.Location = New Point(16, 219)
        Label402.Name = "Label402"
        Label402.Size = New Size(34, 13)
        Label402.TabIndex = 6
        Label402.Text = "Mode"
        Label402.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox402
        ComboBox402.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox402.FormattingEnabled = True
        ComboBox402.Items.AddRange(New Object() {"Mono", "Stereo"})
        ComboBox402.Location = New Point(16, 236)
        ComboBox402.Name = "ComboBox402"
        ComboBox402.Size = New Size(102, 21)
        ComboBox402.TabIndex = 7
        ' Label401
        Label401.AutoSize = True
        Label401.BackColor = SystemColors.Control
        Label401.Location = New Point(16, 175)
        Label401.Name = "Label401"
        Label401.Size = New Size(102, 13)
        Label401.TabIndex = 4
        Label401.Text = "Input Sound Device"
        Label401.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox401
        ComboBox401.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox401.FormattingEnabled = True
        ComboBox401.Location = New Point(16, 192)
        ComboBox401.Name = "ComboBox401"
        ComboBox401.Size = New Size(200, 21)
        ComboBox401.TabIndex = 5
        ' AudioScope401
        AudioScope401.AutoValidate = AutoValidate.Disable
        AudioScope401.BackColor = SystemColors.Control
        AudioScope401.BorderStyle = BorderStyle.Fixed3D
        AudioScope401.BrushBlend = False
        AudioScope401.CausesValidation = False
        AudioScope401.FrequencyMarker = 0
        AudioScope401.LargeSize = False
        AudioScope401.LineColor = Color.LimeGreen
        AudioScope401.Location = New Point(316, 174)
        AudioScope401.Name = "AudioScope401"
        AudioScope401.ScaleAmplitude = False
        AudioScope401.Size = New Size(196, 80)
        AudioScope401.TabIndex = 26
        ' AudioMeter402
        AudioMeter402.BackColor = Color.Black
        AudioMeter402.Location = New Point(112, 142)
        AudioMeter402.Name = "AudioMeter402"
        AudioMeter402.Size = New Size(178, 10)
        AudioMeter402.TabIndex = 3
        AudioMeter402.Value = 0
        ' AudioMeter401
        AudioMeter401.BackColor = Color.Black
        AudioMeter401.Location = New Point(112, 86)
        AudioMeter401.Name = "AudioMeter401"
        AudioMeter401.Size = New Size(178, 10)
        AudioMeter401.TabIndex = 1
        AudioMeter401.Value = 0
        ' TrackBar402
        TrackBar402.BackColor = SystemColors.Control
        TrackBar402.ButtonBorderRadius = 3
        TrackBar402.ButtonColor1 = Color.LightBlue
        TrackBar402.ButtonColor2 = Color.CornflowerBlue
        TrackBar402.ButtonColorBorder = Color.CornflowerBlue
        TrackBar402.ButtonColorIcon = Color.WhiteSmoke
        TrackBar402.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar402.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar402.Center = False
        TrackBar402.Location = New Point(112, 107)
        TrackBar402.Maximum = 1
        TrackBar402.Name = "TrackBar402"
        TrackBar402.Size = New Size(178, 32)
        TrackBar402.SmallChangePercent = 1
        TrackBar402.TabIndex = 2
        TrackBar402.UnLocked = True
        TrackBar402.Value = 0
        ' TrackBar401
        TrackBar401.BackColor = SystemColors.Control
        TrackBar401.ButtonBorderRadius = 3
        TrackBar401.ButtonColor1 = Color.LightBlue
        TrackBar401.ButtonColor2 = Color.CornflowerBlue
        TrackBar401.ButtonColorBorder = Color.CornflowerBlue
        TrackBar401.ButtonColorIcon = Color.WhiteSmoke
        TrackBar401.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar401.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar401.Center = False
        TrackBar401.Location = New Point(112, 51)
        TrackBar401.Maximum = 1
        TrackBar401.Name = "TrackBar401"
        TrackBar401.Size = New Size(178, 32)
        TrackBar401.SmallChangePercent = 1
        TrackBar401.TabIndex = 0
        TrackBar401.UnLocked = True
        TrackBar401.Value = 0
        ' TabPage3
        TabPage3.Controls.Add(CheckBox302)
        TabPage3.Controls.Add(Button302)
        TabPage3.Controls.Add(Label316)
        TabPage3.Controls.Add(Label315)
        TabPage3.Controls.Add(Label313)
        TabPage3.Controls.Add(Label312)
        TabPage3.Controls.Add(Label311)
        TabPage3.Controls.Add(Label300)
        TabPage3.Controls.Add(Label306)
        TabPage3.Controls.Add(Label305)
        TabPage3.Controls.Add(Label304)
        TabPage3.Controls.Add(ComboBox304)
        TabPage3.Controls.Add(Label303)
        TabPage3.Controls.Add(ComboBox303)
        TabPage3.Controls.Add(Label302)
        TabPage3.Controls.Add(ComboBox302)
        TabPage3.Controls.Add(Label301)
        TabPage3.Controls.Add(ComboBox301)
        TabPage3.Controls.Add(AudioScope301)
        TabPage3.Controls.Add(AudioMeter302)
        TabPage3.Controls.Add(AudioMeter301)
        TabPage3.Controls.Add(TrackBar302)
        TabPage3.Controls.Add(TrackBar301)
        TabPage3.Location = New Point(4, 25)
        TabPage3.Name = "TabPage3"
        TabPage3.Size = New Size(877, 523)
        TabPage3.TabIndex = 2
        TabPage3.Text = "Web Server"
        ' CheckBox302
        CheckBox302.AutoSize = True
        CheckBox302.Location = New Point(148, 165)
        CheckBox302.Name = "CheckBox302"
        CheckBox302.Size = New Size(133, 17)
        CheckBox302.TabIndex = 51
        CheckBox302.Text = "LAN Audio Gain 15 dB"
        CheckBox302.UseVisualStyleBackColor = True
        ' Button302
        Button302.ImeMode = ImeMode.NoControl
        Button302.Location = New Point(225, 192)
        Button302.Name = "Button302"
        Button302.Size = New Size(81, 20)
        Button302.TabIndex = 47
        Button302.Text = "URL Setup"
        Button302.UseVisualStyleBackColor = True
        ' Label316
        Label316.AutoSize = True
        Label316.BackColor = SystemColors.Control
        Label316.Location = New Point(296, 139)
        Label316.Name = "Label316"
        Label316.Size = New Size(38, 13)
        Label316.TabIndex = 36
        Label316.Text = "-90 dB"
        Label316.TextAlign = ContentAlignment.MiddleLeft
        ' Label315
        Label315.AutoSize = True
        Label315.BackColor = SystemColors.Control
        Label315.Location = New Point(296, 83)
        Label315.Name = "Label315"
        Label315.Size = New Size(38, 13)
        Label315.TabIndex = 35
        Label315.Text = "-90 dB"
        Label315.TextAlign = ContentAlignment.MiddleLeft
        ' Label313
        Label313.AutoSize = True
        Label313.BackColor = SystemColors.Control
        Label313.ForeColor = Color.Blue
        Label313.Location = New Point(313, 254)
        Label313.Name = "Label313"
        Label313.Size = New Size(187, 13)
        Label313.TabIndex = 28
        Label313.Text = "Double Click To Change Scope Mode"
        Label313.TextAlign = ContentAlignment.MiddleLeft
        ' Label312
        Label312.AutoSize = True
        Label312.BackColor = SystemColors.Control
        Label312.Location = New Point(291, 96)
        Label312.Name = "Label312"
        Label312.Size = New Size(29, 13)
        Label312.TabIndex = 20
        Label312.Text = "0 dB"
        Label312.TextAlign = ContentAlignment.MiddleLeft
        ' Label311
        Label311.AutoSize = True
        Label311.BackColor = SystemColors.Control
        Label311.Location = New Point(291, 40)
        Label311.Name = "Label311"
        Label311.Size = New Size(29, 13)
        Label311.TabIndex = 19
        Label311.Text = "0 dB"
        Label311.TextAlign = ContentAlignment.MiddleLeft
        ' Label300
        Label300.AutoSize = True
        Label300.BackColor = SystemColors.Control
        Label300.ForeColor = Color.Blue
        Label300.Location = New Point(54, 332)
        Label300.Name = "Label300"
        Label300.Size = New Size(227, 13)
        Label300.TabIndex = 10
        Label300.Text = "Turn Off Web Server To Make Audio Changes"
        Label300.TextAlign = ContentAlignment.MiddleLeft
        Label300.Visible = False
        ' Label306
        Label306.AutoSize = True
        Label306.BackColor = SystemColors.Control
        Label306.Location = New Point(16, 282)
        Label306.Name = "Label306"
        Label306.Size = New Size(29, 13)
        Label306.TabIndex = 9
        Label306.Text = "MP3"
        Label306.TextAlign = ContentAlignment.MiddleLeft
        ' Label305
        Label305.AutoSize = True
        Label305.BackColor = SystemColors.Control
        Label305.Location = New Point(16, 263)
        Label305.Name = "Label305"
        Label305.Size = New Size(39, 13)
        Label305.TabIndex = 8
        Label305.Text = "Format"
        Label305.TextAlign = ContentAlignment.MiddleLeft
        ' Label304
        Label304.AutoSize = True
        Label304.BackColor = SystemColors.Control
        Label304.Location = New Point(140, 263)
        Label304.Name = "Label304"
        Label304.Size = New Size(94, 13)
        Label304.TabIndex = 13
        Label304.Text = "MP3 Bitrate (kbps)"
        Label304.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox304
        ComboBox304.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox304.FormattingEnabled = True
        ComboBox304.Location = New Point(140, 280)
        ComboBox304.Name = "ComboBox304"
        ComboBox304.Size = New Size(102, 21)
        ComboBox304.TabIndex = 14
        ' Label303
        Label303.AutoSize = True
        Label303.BackColor = SystemColors.Control
        Label303.Location = New Point(140, 219)
        Label303.Name = "Label303"
        Label303.Size = New Size(106, 13)
        Label303.TabIndex = 11
        Label303.Text = "Samples Per Second"
        Label303.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox303
        ComboBox303.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox303.FormattingEnabled = True
        ComboBox303.Items.AddRange(New Object() {"8000", "11025", "16000", "22050", "44100"})
        ComboBox303.Location = New Point(140, 236)
        ComboBox303.Name = "ComboBox303"
        ComboBox303.Size = New Size(106, 21)
        ComboBox303.TabIndex = 12
        ' Label302
        Label302.AutoSize = True
        Label302.BackColor = SystemColors.Control
        Label302.Location = New Point(16, 219)
        Label302.Name = "Label302"
        Label302.Size = New Size(34, 13)
        Label302.TabIndex = 6
        Label302.Text = "Mode"
        Label302.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox302
        ComboBox302.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox302.FormattingEnabled = True
        ComboBox302.Items.AddRange(New Object() {"Mono", "Stereo"})
        ComboBox302.Location = New Point(16, 236)
        ComboBox302.Name = "ComboBox302"
        ComboBox302.Size = New Size(102, 21)
        ComboBox302.TabIndex = 7
        ' Label301
        Label301.AutoSize = True
        Label301.BackColor = SystemColors.Control
        Label301.Location = New Point(16, 175)
        Label301.Name = "Label301"
        Label301.Size = New Size(102, 13)
        Label301.TabIndex = 4
        Label301.Text = "Input Sound Device"
        Label301.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox301
        ComboBox301.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox301.FormattingEnabled = True
        ComboBox301.Location = New Point(16, 192)
        ComboBox301.Name = "ComboBox301"
        ComboBox301.Size = New Size(200, 21)
        ComboBox301.TabIndex = 5
        ' AudioScope301
        AudioScope301.AutoValidate = AutoValidate.Disable
        AudioScope301.BackColor = SystemColors.Control
        AudioScope301.BorderStyle = BorderStyle.Fixed3D
        AudioScope301.BrushBlend = False
        AudioScope301.CausesValidation = False
        AudioScope301.FrequencyMarker = 0
        AudioScope301.LargeSize = False
        AudioScope301.LineColor = Color.LimeGreen
        AudioScope301.Location = New Point(316, 174)
        AudioScope301.Name = "AudioScope301"
        AudioScope301.ScaleAmplitude = False
        AudioScope301.Size = New Size(196, 80)
        AudioScope301.TabIndex = 24
        ' AudioMeter302
        AudioMeter302.BackColor = Color.Black
        AudioMeter302.Location = New Point(112, 142)
        AudioMeter302.Name = "AudioMeter302"
        AudioMeter302.Size = New Size(178, 10)
        AudioMeter302.TabIndex = 3
        AudioMeter302.Value = 0
        ' AudioMeter301
        AudioMeter301.BackColor = Color.Black
        AudioMeter301.Location = New Point(112, 86)
        AudioMeter301.Name = "AudioMeter301"
        AudioMeter301.Size = New Size(178, 10)
        AudioMeter301.TabIndex = 1
        AudioMeter301.Value = 0
        ' TrackBar302
        TrackBar302.BackColor = SystemColors.Control
        TrackBar302.ButtonBorderRadius = 3
        TrackBar302.ButtonColor1 = Color.LightBlue
        TrackBar302.ButtonColor2 = Color.CornflowerBlue
        TrackBar302.ButtonColorBorder = Color.CornflowerBlue
        TrackBar302.ButtonColorIcon = Color.WhiteSmoke
        TrackBar302.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar302.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar302.Center = False
        TrackBar302.Location = New Point(112, 107)
        TrackBar302.Maximum = 1
        TrackBar302.Name = "TrackBar302"
        TrackBar302.Size = New Size(178, 32)
        TrackBar302.SmallChangePercent = 1
        TrackBar302.TabIndex = 2
        TrackBar302.UnLocked = True
        TrackBar302.Value = 0
        ' TrackBar301
        TrackBar301.BackColor = SystemColors.Control
        TrackBar301.ButtonBorderRadius = 3
        TrackBar301.ButtonColor1 = Color.LightBlue
        TrackBar301.ButtonColor2 = Color.CornflowerBlue
        TrackBar301.ButtonColorBorder = Color.CornflowerBlue
        TrackBar301.ButtonColorIcon = Color.WhiteSmoke
        TrackBar301.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar301.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar301.Center = False
        TrackBar301.Location = New Point(112, 51)
        TrackBar301.Maximum = 1
        TrackBar301.Name = "TrackBar301"
        TrackBar301.Size = New Size(178, 32)
        TrackBar301.SmallChangePercent = 1
        TrackBar301.TabIndex = 0
        TrackBar301.UnLocked = True
        TrackBar301.Value = 0
        ' TabPage2
        TabPage2.Controls.Add(Label206)
        TabPage2.Controls.Add(Label229)
        TabPage2.Controls.Add(CheckBox202)
        TabPage2.Controls.Add(Button202)
        TabPage2.Controls.Add(Label228)
        TabPage2.Controls.Add(Label227)
        TabPage2.Controls.Add(Label226)
        TabPage2.Controls.Add(Label225)
        TabPage2.Controls.Add(Label224)
        TabPage2.Controls.Add(Label222)
        TabPage2.Controls.Add(Label220)
        TabPage2.Controls.Add(Label218)
        TabPage2.Controls.Add(Label223)
        TabPage2.Controls.Add(Label221)
        TabPage2.Controls.Add(Label217)
        TabPage2.Controls.Add(Label219)
        TabPage2.Controls.Add(Label215)
        TabPage2.Controls.Add(Label209)
        TabPage2.Controls.Add(ComboBox206)
        TabPage2.Controls.Add(ComboBox202)
        TabPage2.Controls.Add(ComboBox203)
        TabPage2.Controls.Add(Label205)
        TabPage2.Controls.Add(ComboBox205)
        TabPage2.Controls.Add(Label214)
        TabPage2.Controls.Add(Label213)
        TabPage2.Controls.Add(Label212)
        TabPage2.Controls.Add(Label211)
        TabPage2.Controls.Add(Label200)
        TabPage2.Controls.Add(Label204)
        TabPage2.Controls.Add(Label202)
        TabPage2.Controls.Add(Button203)
        TabPage2.Controls.Add(CheckBox201)
        TabPage2.Controls.Add(Label203)
        TabPage2.Controls.Add(Label201)
        TabPage2.Controls.Add(ComboBox201)
        TabPage2.Controls.Add(AudioScope201)
        TabPage2.Controls.Add(AudioMeter204)
        TabPage2.Controls.Add(AudioMeter203)
        TabPage2.Controls.Add(AudioMeter202)
        TabPage2.Controls.Add(AudioMeter201)
        TabPage2.Controls.Add(TrackBar204)
        TabPage2.Controls.Add(TrackBar203)
        TabPage2.Controls.Add(TrackBar202)
        TabPage2.Controls.Add(TrackBar201)
        TabPage2.Location = New Point(4, 25)
        TabPage2.Name = "TabPage2"
        TabPage2.Padding = New Padding(3)
        TabPage2.Size = New Size(877, 523)
        TabPage2.TabIndex = 1
        TabPage2.Text = "Remote Scanner Over IP"
        ' Label206
        Label206.AutoSize = True
        Label206.BackColor = SystemColors.Control
        Label206.Location = New Point(16, 282)
        Label206.Name = "Label206"
        Label206.Size = New Size(29, 13)
        Label206.TabIndex = 58
        Label206.Text = "MP3"
        Label206.TextAlign = ContentAlignment.MiddleLeft
        ' Label229
        Label229.AutoSize = True
        Label229.BackColor = SystemColors.Control
        Label229.ForeColor = Color.Blue
        Label229.Location = New Point(563, 159)
        Label229.Name = "Label229"
        Label229.Size = New Size(313, 13)
        Label229.TabIndex = 57
        Label229.Text = "Turn Off Loopback In The Monitor && Test Tab To Receive Audio"
        Label229.TextAlign = ContentAlignment.MiddleLeft
        ' CheckBox202
        CheckBox202.AutoSize = True
        CheckBox202.Location = New Point(148, 165)
        CheckBox202.Name = "CheckBox202"
        CheckBox202.Size = New Size(133, 17)
        CheckBox202.TabIndex = 56
        CheckBox202.Text = "LAN Audio Gain 15 dB"
        CheckBox202.UseVisualStyleBackColor = True
        ' Button202
        Button202.ImeMode = ImeMode.NoControl
        Button202.Location = New Point(225, 192)
        Button202.Name = "Button202"
        Button202.Size = New Size(81, 20)
        Button202.TabIndex = 53
        Button202.Text = "URL Setup"
        Button202.UseVisualStyleBackColor = True
        ' Label228
        Label228.AutoSize = True
        Label228.BackColor = SystemColors.Control
        Label228.Location = New Point(747, 139)
        Label228.Name = "Label228"
        Label228.Size = New Size(29, 13)
        Label228.TabIndex = 51
        Label228.Text = "0 dB"
        Label228.TextAlign = ContentAlignment.MiddleLeft
        ' Label227
        Label227.AutoSize = True
        Label227.BackColor = SystemColors.Control
        Label227.Location = New Point(747, 83)
        Label227.Name = "Label227"
        Label227.Size = New Size(29, 13)
        Label227.TabIndex = 50
        Label227.Text = "0 dB"
        Label227.TextAlign = ContentAlignment.MiddleLeft
        ' Label226
        Label226.AutoSize = True
        Label226.BackColor = SystemColors.Control
        Label226.ForeColor = SystemColors.ControlText
        Label226.Location = New Point(296, 139)
        Label226.Name = "Label226"
        Label226.Size = New Size(38, 13)
        Label226.TabIndex = 49
        Label226.Text = "-90 dB"
        Label226.TextAlign = ContentAlignment.MiddleLeft
        ' Label225
        Label225.AutoSize = True
        Label225.BackColor = SystemColors.Control
        Label225.ForeColor = SystemColors.ControlText
        Label225.Location = New Point(296, 83)
        Label225.Name = "Label225"
        Label225.Size = New Size(38, 13)
        Label225.TabIndex = 48
        Label225.Text = "-90 dB"
        Label225.TextAlign = ContentAlignment.MiddleLeft
        ' Label224
        Label224.AutoSize = True
        Label224.BackColor = SystemColors.Control
        Label224.Location = New Point(693, 282)
        Label224.Name = "Label224"
        Label224.Size = New Size(0, 13)
        Label224.TabIndex = 47
        Label224.TextAlign = ContentAlignment.MiddleLeft
        ' Label222
        Label222.AutoSize = True
        Label222.BackColor = SystemColors.Control
        Label222.Location = New Point(563, 282)
        Label222.Name = "Label222"
        Label222.Size = New Size(0, 13)
        Label222.TabIndex = 46
        Label222.TextAlign = ContentAlignment.MiddleLeft
        ' Label220
        Label220.AutoSize = True
        Label220.BackColor = SystemColors.Control
        Label220.Location = New Point(693, 238)
        Label220.Name = "Label220"
        Label220.Size = New Size(0, 13)
        Label220.TabIndex = 45
        Label220.TextAlign = ContentAlignment.MiddleLeft
        ' Label218
        Label218.AutoSize = True
        Label218.BackColor = SystemColors.Control
        Label218.Location = New Point(563, 238)
        Label218.Name = "Label218"
        Label218.Size = New Size(0, 13)
        Label218.TabIndex = 44
        Label218.TextAlign = ContentAlignment.MiddleLeft
        ' Label223
        Label223.AutoSize = True
        Label223.BackColor = SystemColors.Control
        Label223.Location = New Point(693, 263)
        Label223.Name = "Label223"
        Label223.Size = New Size(94, 13)
        Label223.TabIndex = 42
        Label223.Text = "MP3 Bitrate (kbps)"
        Label223.TextAlign = ContentAlignment.MiddleLeft
        ' Label221
        Label221.AutoSize = True
        Label221.BackColor = SystemColors.Control
        Label221.Location = New Point(563, 263)
        Label221.Name = "Label221"
        Label221.Size = New Size(39, 13)
        Label221.TabIndex = 38
        Label221.Text = "Format"
        Label221.TextAlign = ContentAlignment.MiddleLeft
        ' Label217
        Label217.AutoSize = True
        Label217.BackColor = SystemColors.Control
        Label217.Location = New Point(563, 219)
        Label217.Name = "Label217"
        Label217.Size = New Size(34, 13)
        Label217.TabIndex = 36
        Label217.Text = "Mode"
        Label217.TextAlign = ContentAlignment.MiddleLeft
        ' Label219
        Label219.AutoSize = True
        Label219.BackColor = SystemColors.Control
        Label219.Location = New Point(693, 219)
        Label219.Name = "Label219"
        Label219.Size = New Size(106, 13)
        Label219.TabIndex = 40
        Label219.Text = "Samples Per Second"
        Label219.TextAlign = ContentAlignment.MiddleLeft
        ' Label215
        Label215.AutoSize = True
        Label215.BackColor = SystemColors.Control
        Label215.ForeColor = Color.Blue
        Label215.Location = New Point(313, 254)
        Label215.Name = "Label215"
        Label215.Size = New Size(187, 13)
        Label215.TabIndex = 34
        Label215.Text = "Double Click To Change Scope Mode"
        Label215.TextAlign = ContentAlignment.MiddleLeft
        ' Label209
        Label209.AutoSize = True
        Label209.BackColor = SystemColors.Control
        Label209.Location = New Point(563, 175)
        Label209.Name = "Label209"
        Label209.Size = New Size(107, 13)
        Label209.TabIndex = 31
        Label209.Text = "Ouput Sound Device"
        Label209.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox206
        ComboBox206.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox206.FormattingEnabled = True
        ComboBox206.Location = New Point(563, 192)
        ComboBox206.Name = "ComboBox206"
        ComboBox206.Size = New Size(280, 21)
        ComboBox206.TabIndex = 32
        ' ComboBox202
        ComboBox202.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox202.FormattingEnabled = True
        ComboBox202.Items.AddRange(New Object() {"Mono", "Stereo"})
        ComboBox202.Location = New Point(16, 236)
        ComboBox202.Name = "ComboBox202"
        ComboBox202.Size = New Size(102, 21)
        ComboBox202.TabIndex = 26
        ' ComboBox203
        ComboBox203.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox203.FormattingEnabled = True
        ComboBox203.Items.AddRange(New Object() {"8000", "11025", "16000", "22050", "44100"})
        ComboBox203.Location = New Point(140, 236)
        ComboBox203.Name = "ComboBox203"
        ComboBox203.Size = New Size(106, 21)
        ComboBox203.TabIndex = 27
        ' Label205
        Label205.AutoSize = True
        Label205.BackColor = SystemColors.Control
        Label205.Location = New Point(140, 263)
        Label205.Name = "Label205"
        Label205.Size = New Size(94, 13)
        Label205.TabIndex = 24
        Label205.Text = "MP3 Bitrate (kbps)"
        Label205.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox205
        ComboBox205.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox205.FormattingEnabled = True
        ComboBox205.Location = New Point(140, 280)
        ComboBox205.Name = "ComboBox205"
        ComboBox205.Size = New Size(102, 21)
        ComboBox205.TabIndex = 25
        ' Label214
        Label214.AutoSize = True
        Label214.BackColor = SystemColors.Control
        Label214.Location = New Point(742, 96)
        Label214.Name = "Label214"
        Label214.Size = New Size(29, 13)
        Label214.TabIndex = 22
        Label214.Text = "0 dB"
        Label214.TextAlign = ContentAlignment.MiddleLeft
        ' Label213
        Label213.AutoSize = True
        Label213.BackColor = SystemColors.Control
        Label213.Location = New Point(742, 40)
        Label213.Name = "Label213"
        Label213.Size = New Size(29, 13)
        Label213.TabIndex = 21
        Label213.Text = "0 dB"
        Label213.TextAlign = ContentAlignment.MiddleLeft
        ' Label212
        Label212.AutoSize = True
        Label212.BackColor = SystemColors.Control
        Label212.Location = New Point(291, 96)
        Label212.Name = "Label212"
        Label212.Size = New Size(29, 13)
        Label212.TabIndex = 20
        Label212.Text = "0 dB"
        Label212.TextAlign = ContentAlignment.MiddleLeft
        ' Label211
        Label211.AutoSize = True
        Label211.BackColor = SystemColors.Control
        Label211.ForeColor = SystemColors.ControlText
        Label211.Location = New Point(291, 40)
        Label211.Name = "Label211"
        Label211.Size = New Size(29, 13)
        Label211.TabIndex = 19
        Label211.Text = "0 dB"
        Label211.TextAlign = ContentAlignment.MiddleLeft
        ' Label200
        Label200.AutoSize = True
        Label200.BackColor = SystemColors.Control
        Label200.ForeColor = Color.Blue
        Label200.Location = New Point(54, 332)
        Label200.Name = "Label200"
        Label200.Size = New Size(323, 13)
        Label200.TabIndex = 10
        Label200.Text = "Turn Off Remote Scanner Over IP Server To Make Audio Changes"
        Label200.TextAlign = ContentAlignment.MiddleLeft
        Label200.Visible = False
        ' Label204
        Label204.AutoSize = True
        Label204.BackColor = SystemColors.Control
        Label204.Location = New Point(16, 263)
        Label204.Name = "Label204"
        Label204.Size = New Size(39, 13)
        Label204.TabIndex = 8
        Label204.Text = "Format"
        Label204.TextAlign = ContentAlignment.MiddleLeft
        ' Label202
        Label202.AutoSize = True
        Label202.BackColor = SystemColors.Control
        Label202.Location = New Point(16, 219)
        Label202.Name = "Label202"
        Label202.Size = New Size(34, 13)
        Label202.TabIndex = 6
        Label202.Text = "Mode"
        Label202.TextAlign = ContentAlignment.MiddleLeft
        ' Button203
        Button203.ImeMode = ImeMode.NoControl
        Button203.Location = New Point(563, 300)
        Button203.Name = "Button203"
        Button203.Size = New Size(178, 23)
        Button203.TabIndex = 17
        Button203.Text = "Center  Left And Right Controls"
        Button203.UseVisualStyleBackColor = True
        ' CheckBox201
        CheckBox201.AutoSize = True
        CheckBox201.ImeMode = ImeMode.NoControl
        CheckBox201.Location = New Point(563, 330)
        CheckBox201.Name = "CheckBox201"
        CheckBox201.Size = New Size(204, 17)
        CheckBox201.TabIndex = 18
        CheckBox201.Text = "Move Left And Right Sliders Together"
        CheckBox201.UseVisualStyleBackColor = True
        ' Label203
        Label203.AutoSize = True
        Label203.BackColor = SystemColors.Control
        Label203.Location = New Point(140, 219)
        Label203.Name = "Label203"
        Label203.Size = New Size(106, 13)
        Label203.TabIndex = 11
        Label203.Text = "Samples Per Second"
        Label203.TextAlign = ContentAlignment.MiddleLeft
        ' Label201
        Label201.AutoSize = True
        Label201.BackColor = SystemColors.Control
        Label201.Location = New Point(16, 175)
        Label201.Name = "Label201"
        Label201.Size = New Size(102, 13)
        Label201.TabIndex = 4
        Label201.Text = "Input Sound Device"
        Label201.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox201
        ComboBox201.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox201.FormattingEnabled = True
        ComboBox201.Location = New Point(16, 192)
        ComboBox201.Name = "ComboBox201"
        ComboBox201.Size = New Size(200, 21)
        ComboBox201.TabIndex = 5
        ' AudioScope201
        AudioScope201.AutoValidate = AutoValidate.Disable
        AudioScope201.BackColor = SystemColors.Control
        AudioScope201.BorderStyle = BorderStyle.Fixed3D
        AudioScope201.BrushBlend = False
        AudioScope201.CausesValidation = False
        AudioScope201.FrequencyMarker = 0
        AudioScope201.LargeSize = False
        AudioScope201.LineColor = Color.LimeGreen
        AudioScope201.Location = New Point(316, 174)
        AudioScope201.Name = "AudioScope201"
        AudioScope201.ScaleAmplitude = False
        AudioScope201.Size = New Size(196, 80)
        AudioScope201.TabIndex = 33
        ' AudioMeter204
        AudioMeter204.BackColor = Color.Black
        AudioMeter204.Location = New Point(563, 142)
        AudioMeter204.Name = "AudioMeter204"
        AudioMeter204.Size = New Size(178, 10)
        AudioMeter204.TabIndex = 16
        AudioMeter204.Value = 0
        ' AudioMeter203
        AudioMeter203.BackColor = Color.Black
        AudioMeter203.Location = New Point(563, 87)
        AudioMeter203.Name = "AudioMeter203"
        AudioMeter203.Size = New Size(178, 10)
        AudioMeter203.TabIndex = 14
        AudioMeter203.Value = 0
        ' AudioMeter202
        AudioMeter202.BackColor = Color.Black
        AudioMeter202.Location = New Point(112, 142)
        AudioMeter202.Name = "AudioMeter202"
        AudioMeter202.Size = New Size(178, 10)
        AudioMeter202.TabIndex = 3
        AudioMeter202.Value = 0
        ' AudioMeter201
        AudioMeter201.BackColor = Color.Black
        AudioMeter201.Location = New Point(112, 86)
        AudioMeter201.Name = "AudioMeter201"
        AudioMeter201.Size = New Size(178, 10)
        AudioMeter201.TabIndex = 1
        AudioMeter201.Value = 0
        ' TrackBar204
        TrackBar204.BackColor = SystemColors.Control
        TrackBar204.ButtonBorderRadius = 3
        TrackBar204.ButtonColor1 = Color.LightBlue
        TrackBar204.ButtonColor2 = Color.CornflowerBlue
        TrackBar204.ButtonColorBorder = Color.CornflowerBlue
        TrackBar204.ButtonColorIcon = Color.WhiteSmoke
        TrackBar204.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar204.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar204.Center = False
        TrackBar204.Location = New Point(563, 107)
        TrackBar204.Maximum = 1
        TrackBar204.Name = "TrackBar204"
        TrackBar204.Size = New Size(178, 32)
        TrackBar204.SmallChangePercent = 1
        TrackBar204.TabIndex = 15
        TrackBar204.UnLocked = True
        TrackBar204.Value = 0
        ' TrackBar203
        TrackBar203.BackColor = SystemColors.Control
        TrackBar203.ButtonBorderRadius = 3
        TrackBar203.ButtonColor1 = Color.LightBlue
        TrackBar203.ButtonColor2 = Color.CornflowerBlue
        TrackBar203.ButtonColorBorder = Color.CornflowerBlue
        TrackBar203.ButtonColorIcon = Color.WhiteSmoke
        TrackBar203.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar203.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar203.Center = False
        TrackBar203.Location = New Point(563, 51)
        TrackBar203.Maximum = 1
        TrackBar203.Name = "TrackBar203"
        TrackBar203.Size = New Size(178, 32)
        TrackBar203.SmallChangePercent = 1
        TrackBar203.TabIndex = 13
        TrackBar203.UnLocked = True
        TrackBar203.Value = 0
        ' TrackBar202
        TrackBar202.BackColor = SystemColors.Control
        TrackBar202.ButtonBorderRadius = 3
        TrackBar202.ButtonColor1 = Color.LightBlue
        TrackBar202.ButtonColor2 = Color.CornflowerBlue
        TrackBar202.ButtonColorBorder = Color.CornflowerBlue
        TrackBar202.ButtonColorIcon = Color.WhiteSmoke
        TrackBar202.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar202.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar202.Center = False
        TrackBar202.Location = New Point(112, 107)
        TrackBar202.Maximum = 1
        TrackBar202.Name = "TrackBar202"
        TrackBar202.Size = New Size(178, 32)
        TrackBar202.SmallChangePercent = 1
        TrackBar202.TabIndex = 2
        TrackBar202.UnLocked = True
        TrackBar202.Value = 0
        ' TrackBar201
        TrackBar201.BackColor = SystemColors.Control
        TrackBar201.ButtonBorderRadius = 3
        TrackBar201.ButtonColor1 = Color.LightBlue
        TrackBar201.ButtonColor2 = Color.CornflowerBlue
        TrackBar201.ButtonColorBorder = Color.CornflowerBlue
        TrackBar201.ButtonColorIcon = Color.WhiteSmoke
        TrackBar201.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar201.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar201.Center = False
        TrackBar201.Location = New Point(112, 51)
        TrackBar201.Maximum = 1
        TrackBar201.Name = "TrackBar201"
        TrackBar201.Size = New Size(178, 32)
        TrackBar201.SmallChangePercent = 1
        TrackBar201.TabIndex = 0
        TrackBar201.UnLocked = True
        TrackBar201.Value = 0
        ' TabPage5
        TabPage5.Controls.Add(Label508)
        TabPage5.Controls.Add(ComboBox506)
        TabPage5.Controls.Add(GroupBox503)
        TabPage5.Controls.Add(GroupBox504)
        TabPage5.Controls.Add(Label524)
        TabPage5.Controls.Add(Label523)
        TabPage5.Controls.Add(Label522)
        TabPage5.Controls.Add(Label521)
        TabPage5.Controls.Add(Button502)
        TabPage5.Controls.Add(Label520)
        TabPage5.Controls.Add(Label519)
        TabPage5.Controls.Add(Label504)
        TabPage5.Controls.Add(GroupBox501)
        TabPage5.Controls.Add(Button501)
        TabPage5.Controls.Add(CheckBox504)
        TabPage5.Controls.Add(Label514)
        TabPage5.Controls.Add(Label513)
        TabPage5.Controls.Add(Label512)
        TabPage5.Controls.Add(Label511)
        TabPage5.Controls.Add(CheckBox502)
        TabPage5.Controls.Add(Label501)
        TabPage5.Controls.Add(ComboBox501)
        TabPage5.Controls.Add(AudioScope501)
        TabPage5.Controls.Add(AudioMeter504)
        TabPage5.Controls.Add(AudioMeter503)
        TabPage5.Controls.Add(AudioMeter502)
        TabPage5.Controls.Add(AudioMeter501)
        TabPage5.Controls.Add(TrackBar504)
        TabPage5.Controls.Add(TrackBar503)
        TabPage5.Controls.Add(TrackBar502)
        TabPage5.Controls.Add(TrackBar501)
        TabPage5.Location = New Point(4, 25)
        TabPage5.Name = "TabPage5"
        TabPage5.Padding = New Padding(3)
        TabPage5.Size = New Size(877, 523)
        TabPage5.TabIndex = 5
        TabPage5.Text = "Monitor & Test"
        ' GroupBox503
        GroupBox503.Controls.Add(RadioButton505)
        GroupBox503.Controls.Add(RadioButton504)
        GroupBox503.Controls.Add(RadioButton506)
        GroupBox503.Controls.Add(RadioButton508)
        GroupBox503.Controls.Add(RadioButton507)
        GroupBox503.Location = New Point(8, 388)
        GroupBox503.Name = "GroupBox503"
        GroupBox503.Size = New Size(150, 134)
        GroupBox503.TabIndex = 28
        GroupBox503.TabStop = False
        GroupBox503.Text = "Level Meters"
        ' RadioButton505
        RadioButton505.AutoSize = True
        RadioButton505.Checked = True
        RadioButton505.Location = New Point(16, 39)
        RadioButton505.Name = "RadioButton505"
        RadioButton505.Size = New Size(117, 17)
        RadioButton505.TabIndex = 1
        RadioButton505.TabStop = True
        RadioButton505.Text = ".5 Second Average"
        RadioButton505.UseVisualStyleBackColor = True
        ' RadioButton504
        RadioButton504.AutoSize = True
        RadioButton504.Location = New Point(16, 16)
        RadioButton504.Name = "RadioButton504"
        RadioButton504.Size = New Size(57, 17)
        RadioButton504.TabIndex = 0
        RadioButton504.Text = "Instant"
        RadioButton504.UseVisualStyleBackColor = True
        ' RadioButton506
        RadioButton506.AutoSize = True
        RadioButton506.Location = New Point(16, 62)
        RadioButton506.Name = "RadioButton506"
        RadioButton506.Size = New Size(114, 17)
        RadioButton506.TabIndex = 2
        RadioButton506.Text = "1 Second Average"
        RadioButton506.UseVisualStyleBackColor = True
        ' RadioButton508
        RadioButton508.AutoSize = True
        RadioButton508.Location = New Point(16, 108)
        RadioButton508.Name = "RadioButton508"
        RadioButton508.Size = New Size(120, 17)
        RadioButton508.TabIndex = 4
        RadioButton508.Text = "10 Minutes Average"
        RadioButton508.UseVisualStyleBackColor = True
        ' RadioButton507
        RadioButton507.AutoSize = True
        RadioButton507.Location = New Point(16, 85)
        RadioButton507.Name = "RadioButton507"
        RadioButton507.Size = New Size(119, 17)
        RadioButton507.TabIndex = 3
        RadioButton507.Text = "5 Seconds Average"
        RadioButton507.UseVisualStyleBackColor = True
        ' GroupBox504
        GroupBox504.Controls.Add(RadioButton510)
        GroupBox504.Controls.Add(RadioButton509)
        GroupBox504.Controls.Add(RadioButton511)
        GroupBox504.Controls.Add(RadioButton513)
        GroupBox504.Controls.Add(RadioButton512)
        GroupBox504.Location = New Point(170, 388)
        GroupBox504.Name = "GroupBox504"
        GroupBox504.Size = New Size(150, 134)
        GroupBox504.TabIndex = 29
        GroupBox504.TabStop = False
        GroupBox504.Text = "Level Indicators"
        ' RadioButton510
        RadioButton510.AutoSize = True
        RadioButton510.Checked = True
        RadioButton510.Location = New Point(16, 39)
        RadioButton510.Name = "RadioButton510"
        RadioButton510.Size = New Size(117, 17)
        RadioButton510.TabIndex = 1
        RadioButton510.TabStop = True
        RadioButton510.Text = ".5 Second Average"
        RadioButton510.UseVisualStyleBackColor = True
        ' RadioButton509
        RadioButton509.AutoSize = True
        RadioButton509.Location = New Point(16, 16)
        RadioButton509.Name = "RadioButton509"
        RadioButton509.Size = New Size(57, 17)
        RadioButton509.TabIndex = 0
        RadioButton509.Text = "Instant"
        RadioButton509.UseVisualStyleBackColor = True
        ' RadioButton511
        RadioButton511.AutoSize = True
        RadioButton511.Location = New Point(16, 62)
        RadioButton511.Name = "RadioButton511"
        RadioButton511.Size = New Size(114, 17)
        RadioButton511.TabIndex = 2
        RadioButton511.Text = "1 Second Average"
        RadioButton511.UseVisualStyleBackColor = True
        ' RadioButton513
        RadioButton513.AutoSize = True
        RadioButton513.Location = New Point(16, 108)
        RadioButton513.Name = "RadioButton513"
        RadioButton513.Size = New Size(120, 17)
        RadioButton513.TabIndex = 4
        RadioButton513.Text = "10 Minutes Average"
        RadioButton513.UseVisualStyleBackColor = True
        ' RadioButton512
        RadioButton512.AutoSize = True
        RadioButton512.Location = New Point(16, 85)
        RadioButton512.Name = "RadioButton512"
        RadioButton512.Size = New Size(119, 17)
        RadioButton512.TabIndex = 3
        RadioButton512.Text = "5 Seconds Average"
        RadioButton512.UseVisualStyleBackColor = True
        ' Label524
        Label524.AutoSize = True
        Label524.BackColor = SystemColors.Control
        Label524.Location = New Point(747, 139)
        Label524.Name = "Label524"
        Label524.Size = New Size(29, 13)
        Label524.TabIndex = 15
        Label524.Text = "0 dB"
        Label524.TextAlign = ContentAlignment.MiddleLeft
        ' Label523
        Label523.AutoSize = True
        Label523.BackColor = SystemColors.Control
        Label523.Location = New Point(747, 83)
        Label523.Name = "Label523"
        Label523.Size = New Size(29, 13)
        Label523.TabIndex = 11
        Label523.Text = "0 dB"
        Label523.TextAlign = ContentAlignment.MiddleLeft
        ' Label522
        Label522.AutoSize = True
        Label522.BackColor = SystemColors.Control
        Label522.Location = New Point(296, 139)
        Label522.Name = "Label522"
        Label522.Size = New Size(38, 13)
        Label522.TabIndex = 7
        Label522.Text = "-90 dB"
        Label522.TextAlign = ContentAlignment.MiddleLeft
        ' Label521
        Label521.AutoSize = True
        Label521.BackColor = SystemColors.Control
        Label521.Location = New Point(296, 83)
        Label521.Name = "Label521"
        Label521.Size = New Size(38, 13)
        Label521.TabIndex = 3
        Label521.Text = "-90 dB"
        Label521.TextAlign = ContentAlignment.MiddleLeft
        ' Button502
        Button502.ImeMode = ImeMode.NoControl
        Button502.Location = New Point(215, 192)
        Button502.Name = "Button502"
        Button502.Size = New Size(81, 20)
        Button502.TabIndex = 22
        Button502.Text = "Notch Filters"
        Button502.UseVisualStyleBackColor = True
        ' Label520
        Label520.AutoSize = True
        Label520.BackColor = SystemColors.Control
        Label520.ForeColor = SystemColors.ControlText
        Label520.Location = New Point(507, 253)
        Label520.Name = "Label520"
        Label520.Size = New Size(135, 13)
        Label520.TabIndex = 27
        Label520.Text = "Freq Response 0 To 4 kHz"
        Label520.TextAlign = ContentAlignment.MiddleLeft
        ' Label519
        Label519.AutoSize = True
        Label519.BackColor = SystemColors.Control
        Label519.ForeColor = Color.Blue
        Label519.Location = New Point(314, 253)
        Label519.Name = "Label519"
        Label519.Size = New Size(187, 13)
        Label519.TabIndex = 26
        Label519.Text = "Double Click To Change Scope Mode"
        Label519.TextAlign = ContentAlignment.MiddleLeft
        ' Label504
        Label504.AutoSize = True
        Label504.BackColor = SystemColors.Control
        Label504.ForeColor = Color.Red
        Label504.Location = New Point(16, 216)
        Label504.Name = "Label504"
        Label504.Size = New Size(136, 13)
        Label504.TabIndex = 25
        Label504.Text = "Check Input Sound Device"
        Label504.TextAlign = ContentAlignment.MiddleRight
        ' GroupBox501
        GroupBox501.Controls.Add(Label517)
        GroupBox501.Controls.Add(Label505)
        GroupBox501.Controls.Add(TrackBar507)
        GroupBox501.Controls.Add(Label507)
        GroupBox501.Controls.Add(Label518)
        GroupBox501.Controls.Add(ComboBox502)
        GroupBox501.Controls.Add(CheckBox501)
        GroupBox501.Controls.Add(TrackBar505)
        GroupBox501.Controls.Add(TrackBar506)
        GroupBox501.Controls.Add(Label516)
        GroupBox501.Controls.Add(CheckBox503)
        GroupBox501.Controls.Add(Label515)
        GroupBox501.Controls.Add(Label502)
        GroupBox501.Controls.Add(Label503)
        GroupBox501.Location = New Point(8, 267)
        GroupBox501.Name = "GroupBox501"
        GroupBox501.Size = New Size(776, 114)
        GroupBox501.TabIndex = 26
        GroupBox501.TabStop = False
        GroupBox501.Text = "Tone"
        ' Label517
        Label517.AutoSize = True
        Label517.BackColor = SystemColors.Control
        Label517.Location = New Point(688, 54)
        Label517.Name = "Label517"
        Label517.RightToLeft = RightToLeft.No
        Label517.Size = New Size(31, 13)
        Label517.TabIndex = 12
        Label517.Text = "4000"
        Label517.TextAlign = ContentAlignment.MiddleLeft
        ' Label505
        Label505.AutoSize = True
        Label505.BackColor = SystemColors.Control
        Label505.Location = New Point(504, 42)
        Label505.Name = "Label505"
        Label505.Size = New Size(164, 13)
        Label505.TabIndex = 10
        Label505.Text = "Frequency (0 - 4 kHz) 1 Hz Steps"
        Label505.TextAlign = ContentAlignment.MiddleLeft
        ' TrackBar507
        TrackBar507.BackColor = SystemColors.Control
        TrackBar507.ButtonBorderRadius = 3
        TrackBar507.ButtonColor1 = Color.LightBlue
        TrackBar507.ButtonColor2 = Color.CornflowerBlue
        TrackBar507.ButtonColorBorder = Color.CornflowerBlue
        TrackBar507.ButtonColorIcon = Color.WhiteSmoke
        TrackBar507.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar507.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar507.Center = False
        TrackBar507.Location = New Point(504, 59)
        TrackBar507.Maximum = 4000
        TrackBar507.Name = "TrackBar507"
        TrackBar507.Size = New Size(178, 32)
        TrackBar507.SmallChangePercent = 1
        TrackBar507.TabIndex = 11
        TrackBar507.UnLocked = True
        TrackBar507.Value = 0
        ' Label507
        Label507.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Label507.AutoSize = True
        Label507.BackColor = SystemColors.Control
        Label507.Font = New Font("Arial", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label507.ForeColor = Color.Red
        Label507.Location = New Point(11, 94)
        Label507.Name = "Label507"
        Label507.Size = New Size(750, 15)
        Label507.TabIndex = 13
        Label507.Text = "Caution:  Setting the tone level and speaker levels high can result in ear damage or blown speakers.  Tone will not stream to the internet."
        ' Label518
        Label518.AutoSize = True
        Label518.Location = New Point(16, 20)
        Label518.Name = "Label518"
        Label518.Size = New Size(31, 13)
        Label518.TabIndex = 1
        Label518.Text = "Type"
        ' ComboBox502
        ComboBox502.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox502.FormattingEnabled = True
        ComboBox502.Items.AddRange(New Object() {"Sine", "Square", "Triangular", "Sawtooth", "Noise", "DTMF 1", "DTMF 2", "DTMF 3", "DTMF A", "DTMF 4", "DTMF 5", "DTMF 6", "DTMF B", "DTMF 7", "DTMF 8", "DTMF 9", "DTMF C", "DTMF *", "DTMF 0", "DTMF #", "DTMF D"})
        ComboBox502.Location = New Point(56, 16)
        ComboBox502.Margin = New Padding(2)
        ComboBox502.Name = "ComboBox502"
        ComboBox502.Size = New Size(92, 21)
        ComboBox502.TabIndex = 0
        ' CheckBox501
        CheckBox501.AutoSize = True
        CheckBox501.BackColor = SystemColors.Control
        CheckBox501.ImeMode = ImeMode.NoControl
        CheckBox501.Location = New Point(275, 20)
        CheckBox501.Name = "CheckBox501"
        CheckBox501.Size = New Size(132, 17)
        CheckBox501.TabIndex = 5
        CheckBox501.Text = "Tone On Capture Side"
        CheckBox501.UseVisualStyleBackColor = True
        ' TrackBar505
        TrackBar505.BackColor = SystemColors.Control
        TrackBar505.ButtonBorderRadius = 3
        TrackBar505.ButtonColor1 = Color.LightBlue
        TrackBar505.ButtonColor2 = Color.CornflowerBlue
        TrackBar505.ButtonColorBorder = Color.CornflowerBlue
        TrackBar505.ButtonColorIcon = Color.WhiteSmoke
        TrackBar505.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar505.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar505.Center = False
        TrackBar505.Location = New Point(16, 59)
        TrackBar505.Maximum = 90
        TrackBar505.Name = "TrackBar505"
        TrackBar505.Size = New Size(178, 32)
        TrackBar505.SmallChangePercent = 1
        TrackBar505.TabIndex = 3
        TrackBar505.UnLocked = True
        TrackBar505.Value = 0
        ' TrackBar506
        TrackBar506.BackColor = SystemColors.Control
        TrackBar506.ButtonBorderRadius = 3
        TrackBar506.ButtonColor1 = Color.LightBlue
        TrackBar506.ButtonColor2 = Color.CornflowerBlue
        TrackBar506.ButtonColorBorder = Color.CornflowerBlue
        TrackBar506.ButtonColorIcon = Color.WhiteSmoke
        TrackBar506.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar506.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar506.Center = False
        TrackBar506.Location = New Point(260, 59)
        TrackBar506.Maximum = 79
        TrackBar506.Name = "TrackBar506"
        TrackBar506.Size = New Size(178, 32)
        TrackBar506.SmallChangePercent = 1
        TrackBar506.TabIndex = 7
        TrackBar506.UnLocked = True
        TrackBar506.Value = 0
        ' Label516
        Label516.AutoSize = True
        Label516.BackColor = SystemColors.Control
        Label516.Location = New Point(442, 54)
        Label516.Name = "Label516"
        Label516.RightToLeft = RightToLeft.No
        Label516.Size = New Size(31, 13)
        Label516.TabIndex = 9
        Label516.Text = "4000"
        Label516.TextAlign = ContentAlignment.MiddleLeft
        ' CheckBox503
        CheckBox503.AutoSize = True
        CheckBox503.BackColor = SystemColors.Control
        CheckBox503.ImeMode = ImeMode.NoControl
        CheckBox503.Location = New Point(431, 20)
        CheckBox503.Name = "CheckBox503"
        CheckBox503.Size = New Size(139, 17)
        CheckBox503.TabIndex = 8
        CheckBox503.Text = "Tone On Playback Side"
        CheckBox503.UseVisualStyleBackColor = True
        ' Label515
        Label515.AutoSize = True
        Label515.BackColor = SystemColors.Control
        Label515.Location = New Point(200, 54)
        Label515.Name = "Label515"
        Label515.RightToLeft = RightToLeft.No
        Label515.Size = New Size(38, 13)
        Label515.TabIndex = 4
        Label515.Text = "-30 dB"
        Label515.TextAlign = ContentAlignment.MiddleLeft
        ' Label502
        Label502.AutoSize = True
        Label502.BackColor = SystemColors.Control
        Label502.Location = New Point(16, 42)
        Label502.Name = "Label502"
        Label502.Size = New Size(33, 13)
        Label502.TabIndex = 2
        Label502.Text = "Level"
        Label502.TextAlign = ContentAlignment.MiddleLeft
        ' Label503
        Label503.AutoSize = True
        Label503.BackColor = SystemColors.Control
        Label503.Location = New Point(260, 42)
        Label503.Name = "Label503"
        Label503.Size = New Size(176, 13)
        Label503.TabIndex = 6
        Label503.Text = "Frequency (50 - 4 kHz) 50 Hz Steps"
        Label503.TextAlign = ContentAlignment.MiddleLeft
        ' Button501
        Button501.ImeMode = ImeMode.NoControl
        Button501.Location = New Point(563, 209)
        Button501.Name = "Button501"
        Button501.Size = New Size(178, 20)
        Button501.TabIndex = 18
        Button501.Text = "Center  Left And Right Controls"
        Button501.UseVisualStyleBackColor = True
        ' CheckBox504
        CheckBox504.AutoSize = True
        CheckBox504.ImeMode = ImeMode.NoControl
        CheckBox504.Location = New Point(563, 232)
        CheckBox504.Name = "CheckBox504"
        CheckBox504.Size = New Size(204, 17)
        CheckBox504.TabIndex = 19
        CheckBox504.Text = "Move Left And Right Sliders Together"
        CheckBox504.UseVisualStyleBackColor = True
        ' Label514
        Label514.AutoSize = True
        Label514.BackColor = SystemColors.Control
        Label514.Location = New Point(742, 96)
        Label514.Name = "Label514"
        Label514.Size = New Size(29, 13)
        Label514.TabIndex = 13
        Label514.Text = "0 dB"
        Label514.TextAlign = ContentAlignment.MiddleLeft
        ' Label513
        Label513.AutoSize = True
        Label513.BackColor = SystemColors.Control
        Label513.Location = New Point(742, 40)
        Label513.Name = "Label513"
        Label513.Size = New Size(29, 13)
        Label513.TabIndex = 9
        Label513.Text = "0 dB"
        Label513.TextAlign = ContentAlignment.MiddleLeft
        ' Label512
        Label512.AutoSize = True
        Label512.BackColor = SystemColors.Control
        Label512.Location = New Point(291, 96)
        Label512.Name = "Label512"
        Label512.Size = New Size(29, 13)
        Label512.TabIndex = 5
        Label512.Text = "0 dB"
        Label512.TextAlign = ContentAlignment.MiddleLeft
        ' Label511
        Label511.AutoSize = True
        Label511.BackColor = SystemColors.Control
        Label511.Location = New Point(291, 40)
        Label511.Name = "Label511"
        Label511.Size = New Size(29, 13)
        Label511.TabIndex = 1
        Label511.Text = "0 dB"
        Label511.TextAlign = ContentAlignment.MiddleLeft
        ' CheckBox502
        CheckBox502.AutoSize = True
        CheckBox502.BackColor = SystemColors.Control
        CheckBox502.ImeMode = ImeMode.NoControl
        CheckBox502.Location = New Point(389, 154)
        CheckBox502.Name = "CheckBox502"
        CheckBox502.Size = New Size(74, 17)
        CheckBox502.TabIndex = 23
        CheckBox502.Text = "Loopback"
        CheckBox502.UseVisualStyleBackColor = True
        ' Label501
        Label501.AutoSize = True
        Label501.BackColor = SystemColors.Control
        Label501.Location = New Point(16, 175)
        Label501.Name = "Label501"
        Label501.Size = New Size(113, 13)
        Label501.TabIndex = 20
        Label501.Text = "Capture Audio Service"
        Label501.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox501
        ComboBox501.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox501.FormattingEnabled = True
        ComboBox501.Location = New Point(16, 192)
        ComboBox501.Name = "ComboBox501"
        ComboBox501.Size = New Size(180, 21)
        ComboBox501.TabIndex = 21
        ' AudioScope501
        AudioScope501.AutoValidate = AutoValidate.Disable
        AudioScope501.BackColor = SystemColors.Control
        AudioScope501.BorderStyle = BorderStyle.Fixed3D
        AudioScope501.BrushBlend = False
        AudioScope501.CausesValidation = False
        AudioScope501.FrequencyMarker = 0
        AudioScope501.LargeSize = False
        AudioScope501.LineColor = Color.LimeGreen
        AudioScope501.Location = New Point(317, 173)
        AudioScope501.Name = "AudioScope501"
        AudioScope501.ScaleAmplitude = False
        AudioScope501.Size = New Size(196, 80)
        AudioScope501.TabIndex = 24
        ' AudioMeter504
        AudioMeter504.BackColor = Color.Black
        AudioMeter504.Location = New Point(563, 142)
        AudioMeter504.Name = "AudioMeter504"
        AudioMeter504.Size = New Size(178, 10)
        AudioMeter504.TabIndex = 14
        AudioMeter504.Value = 0
        ' AudioMeter503
        AudioMeter503.BackColor = Color.Black
        AudioMeter503.Location = New Point(563, 87)
        AudioMeter503.Name = "AudioMeter503"
        AudioMeter503.Size = New Size(178, 10)
        AudioMeter503.TabIndex = 10
        AudioMeter503.Value = 0
        ' AudioMeter502
        AudioMeter502.BackColor = Color.Black
        AudioMeter502.Location = New Point(112, 142)
        AudioMeter502.Name = "AudioMeter502"
        AudioMeter502.Size = New Size(178, 10)
        AudioMeter502.TabIndex = 6
        AudioMeter502.Value = 0
        ' AudioMeter501
        AudioMeter501.BackColor = Color.Black
        AudioMeter501.Location = New Point(112, 86)
        AudioMeter501.Name = "AudioMeter501"
        AudioMeter501.Size = New Size(178, 10)
        AudioMeter501.TabIndex = 2
        AudioMeter501.Value = 0
        ' TrackBar504
        TrackBar504.BackColor = SystemColors.Control
        TrackBar504.ButtonBorderRadius = 3
        TrackBar504.ButtonColor1 = Color.LightBlue
        TrackBar504.ButtonColor2 = Color.CornflowerBlue
        TrackBar504.ButtonColorBorder = Color.CornflowerBlue
        TrackBar504.ButtonColorIcon = Color.WhiteSmoke
        TrackBar504.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar504.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar504.Center = False
        TrackBar504.Location = New Point(563, 107)
        TrackBar504.Maximum = 1
        TrackBar504.Name = "TrackBar504"
        TrackBar504.Size = New Size(178, 32)
        TrackBar504.SmallChangePercent = 1
        TrackBar504.TabIndex = 12
        TrackBar504.UnLocked = True
        TrackBar504.Value = 0
        ' TrackBar503
        TrackBar503.BackColor = SystemColors.Control
        TrackBar503.ButtonBorderRadius = 3
        TrackBar503.ButtonColor1 = Color.LightBlue
        TrackBar503.ButtonColor2 = Color.CornflowerBlue
        TrackBar503.ButtonColorBorder = Color.CornflowerBlue
        TrackBar503.ButtonColorIcon = Color.WhiteSmoke
        TrackBar503.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar503.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar503.Center = False
        TrackBar503.Location = New Point(563, 51)
        TrackBar503.Maximum = 1
        TrackBar503.Name = "TrackBar503"
        TrackBar503.Size = New Size(178, 32)
        TrackBar503.SmallChangePercent = 1
        TrackBar503.TabIndex = 8
        TrackBar503.TabStop = False
        TrackBar503.UnLocked = True
        TrackBar503.Value = 0
        ' TrackBar502
        TrackBar502.BackColor = SystemColors.Control
        TrackBar502.ButtonBorderRadius = 3
        TrackBar502.ButtonColor1 = Color.LightBlue
        TrackBar502.ButtonColor2 = Color.CornflowerBlue
        TrackBar502.ButtonColorBorder = Color.CornflowerBlue
        TrackBar502.ButtonColorIcon = Color.WhiteSmoke
        TrackBar502.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar502.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar502.Center = False
        TrackBar502.Location = New Point(112, 107)
        TrackBar502.Maximum = 1
        TrackBar502.Name = "TrackBar502"
        TrackBar502.Size = New Size(178, 32)
        TrackBar502.SmallChangePercent = 1
        TrackBar502.TabIndex = 4
        TrackBar502.UnLocked = True
        TrackBar502.Value = 0
        ' TrackBar501
        TrackBar501.BackColor = SystemColors.Control
        TrackBar501.ButtonBorderRadius = 3
        TrackBar501.ButtonColor1 = Color.LightBlue
        TrackBar501.ButtonColor2 = Color.CornflowerBlue
        TrackBar501.ButtonColorBorder = Color.CornflowerBlue
        TrackBar501.ButtonColorIcon = Color.WhiteSmoke
        TrackBar501.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar501.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar501.Center = False
        TrackBar501.Location = New Point(112, 51)
        TrackBar501.Maximum = 1
        TrackBar501.Name = "TrackBar501"
        TrackBar501.Size = New Size(178, 32)
        TrackBar501.SmallChangePercent = 1
        TrackBar501.TabIndex = 0
        TrackBar501.UnLocked = True
        TrackBar501.Value = 0
        ' TabPage6
        TabPage6.Controls.Add(Label604)
        TabPage6.Controls.Add(RadioButton605)
        TabPage6.Controls.Add(RadioButton604)
        TabPage6.Controls.Add(RadioButton603)
        TabPage6.Controls.Add(RadioButton602)
        TabPage6.Controls.Add(Label603)
        TabPage6.Controls.Add(RadioButton601)
        TabPage6.Controls.Add(Label602)
        TabPage6.Controls.Add(Label601)
        TabPage6.Controls.Add(ComboBox601)
        TabPage6.Controls.Add(CheckBox602)
        TabPage6.Controls.Add(CheckBox601)
        TabPage6.Controls.Add(Label605)
        TabPage6.Controls.Add(Label606)
        TabPage6.Controls.Add(TrackBar601)
        TabPage6.Controls.Add(AudioScope601)
        TabPage6.Location = New Point(4, 25)
        TabPage6.Name = "TabPage6"
        TabPage6.Size = New Size(877, 523)
        TabPage6.TabIndex = 6
        TabPage6.Text = "Audio Scope"
        ' Label604
        Label604.AutoSize = True
        Label604.BackColor = SystemColors.Control
        Label604.Location = New Point(551, 209)
        Label604.Name = "Label604"
        Label604.Size = New Size(77, 13)
        Label604.TabIndex = 18
        Label604.Text = "Scope Options"
        Label604.TextAlign = ContentAlignment.MiddleLeft
        ' RadioButton605
        RadioButton605.AutoSize = True
        RadioButton605.Location = New Point(551, 179)
        RadioButton605.Name = "RadioButton605"
        RadioButton605.Size = New Size(149, 17)
        RadioButton605.TabIndex = 17
        RadioButton605.TabStop = True
        RadioButton605.Text = "Spectrum Analyzer - Block"
        RadioButton605.UseVisualStyleBackColor = True
        ' RadioButton604
        RadioButton604.AutoSize = True
        RadioButton604.Location = New Point(551, 159)
        RadioButton604.Name = "RadioButton604"
        RadioButton604.Size = New Size(134, 17)
        RadioButton604.TabIndex = 16
        RadioButton604.TabStop = True
        RadioButton604.Text = "Spectrum Analyzer - Fill"
        RadioButton604.UseVisualStyleBackColor = True
        ' RadioButton603
        RadioButton603.AutoSize = True
        RadioButton603.Location = New Point(551, 139)
        RadioButton603.Name = "RadioButton603"
        RadioButton603.Size = New Size(155, 17)
        RadioButton603.TabIndex = 15
        RadioButton603.TabStop = True
        RadioButton603.Text = "Spectrum Analyzer - Outline"
        RadioButton603.UseVisualStyleBackColor = True
        ' RadioButton602
        RadioButton602.AutoSize = True
        RadioButton602.Location = New Point(551, 119)
        RadioButton602.Name = "RadioButton602"
        RadioButton602.Size = New Size(85, 17)
        RadioButton602.TabIndex = 14
        RadioButton602.TabStop = True
        RadioButton602.Text = "Oscilloscope"
        RadioButton602.UseVisualStyleBackColor = True
        ' Label603
        Label603.AutoSize = True
        Label603.BackColor = SystemColors.Control
        Label603.Location = New Point(551, 81)
        Label603.Name = "Label603"
        Label603.Size = New Size(68, 13)
        Label603.TabIndex = 12
        Label603.Text = "Scope Mode"
        Label603.TextAlign = ContentAlignment.MiddleLeft
        ' RadioButton601
        RadioButton601.AutoSize = True
        RadioButton601.Location = New Point(551, 99)
        RadioButton601.Name = "RadioButton601"
        RadioButton601.Size = New Size(39, 17)
        RadioButton601.TabIndex = 13
        RadioButton601.TabStop = True
        RadioButton601.Text = "Off"
        RadioButton601.UseVisualStyleBackColor = True
        ' Label602
        Label602.AutoSize = True
        Label602.BackColor = SystemColors.Control
        Label602.ForeColor = Color.Red
        Label602.Location = New Point(547, 58)
        Label602.Name = "Label602"
        Label602.Size = New Size(136, 13)
        Label602.TabIndex = 11
        Label602.Text = "Check Input Sound Device"
        Label602.TextAlign = ContentAlignment.MiddleRight
        ' Label601
        Label601.AutoSize = True
        Label601.BackColor = SystemColors.Control
        Label601.Location = New Point(551, 16)
        Label601.Name = "Label601"
        Label601.Size = New Size(113, 13)
        Label601.TabIndex = 9
        Label601.Text = "Capture Audio Service"
        Label601.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox601
        ComboBox601.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox601.FormattingEnabled = True
        ComboBox601.Location = New Point(551, 34)
        ComboBox601.Name = "ComboBox601"
        ComboBox601.Size = New Size(236, 21)
        ComboBox601.TabIndex = 10
        ' CheckBox602
        CheckBox602.AutoSize = True
        CheckBox602.Location = New Point(551, 248)
        CheckBox602.Name = "CheckBox602"
        CheckBox602.Size = New Size(170, 17)
        CheckBox602.TabIndex = 8
        CheckBox602.Text = "Spectrum Analyzer Red Peaks"
        CheckBox602.UseVisualStyleBackColor = True
        ' CheckBox601
        CheckBox601.AutoSize = True
        CheckBox601.BackColor = SystemColors.Control
        CheckBox601.ImeMode = ImeMode.NoControl
        CheckBox601.Location = New Point(551, 227)
        CheckBox601.Name = "CheckBox601"
        CheckBox601.Size = New Size(110, 17)
        CheckBox601.TabIndex = 7
        CheckBox601.Text = "Auto Scale Y-Axis"
        CheckBox601.UseVisualStyleBackColor = True
        ' Label605
        Label605.AutoSize = True
        Label605.BackColor = SystemColors.Control
        Label605.Location = New Point(551, 276)
        Label605.Name = "Label605"
        Label605.Size = New Size(93, 13)
        Label605.TabIndex = 5
        Label605.Text = "Frequency Marker"
        Label605.TextAlign = ContentAlignment.MiddleLeft
        ' Label606
        Label606.AutoSize = True
        Label606.BackColor = SystemColors.Control
        Label606.ForeColor = SystemColors.ControlText
        Label606.Location = New Point(225, 328)
        Label606.Name = "Label606"
        Label606.Size = New Size(135, 13)
        Label606.TabIndex = 4
        Label606.Text = "Freq Response 0 To 4 kHz"
        Label606.TextAlign = ContentAlignment.MiddleLeft
        ' TrackBar601
        TrackBar601.BackColor = SystemColors.Control
        TrackBar601.ButtonBorderRadius = 3
        TrackBar601.ButtonColor1 = Color.LightBlue
        TrackBar601.ButtonColor2 = Color.CornflowerBlue
        TrackBar601.ButtonColorBorder = Color.CornflowerBlue
        TrackBar601.ButtonColorIcon = Color.WhiteSmoke
        TrackBar601.ButtonControlType = MyButtons.ControlType.Standard
        TrackBar601.ButtonStyleType = MyButtons.StyleType.Glass
        TrackBar601.Center = False
        TrackBar601.Location = New Point(551, 294)
        TrackBar601.Maximum = -1
        TrackBar601.Name = "TrackBar601"
        TrackBar601.Size = New Size(331, 32)
        TrackBar601.SmallChangePercent = 1
        TrackBar601.TabIndex = 6
        TrackBar601.UnLocked = True
        TrackBar601.Value = 0
        ' AudioScope601
        AudioScope601.AutoValidate = AutoValidate.Disable
        AudioScope601.BackColor = SystemColors.Control
        AudioScope601.BorderStyle = BorderStyle.Fixed3D
        AudioScope601.BrushBlend = False
        AudioScope601.CausesValidation = False
        AudioScope601.FrequencyMarker = 0
        AudioScope601.LargeSize = True
        AudioScope601.LineColor = Color.LimeGreen
        AudioScope601.Location = New Point(16, 16)
        AudioScope601.Name = "AudioScope601"
        AudioScope601.ScaleAmplitude = False
        AudioScope601.Size = New Size(519, 310)
        AudioScope601.TabIndex = 2
        ' Label508
        Label508.AutoSize = True
        Label508.BackColor = SystemColors.Control
        Label508.Location = New Point(563, 164)
        Label508.Name = "Label508"
        Label508.Size = New Size(107, 13)
        Label508.TabIndex = 16
        Label508.Text = "Ouput Sound Device"
        Label508.TextAlign = ContentAlignment.MiddleLeft
        ' ComboBox506
        ComboBox506.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox506.FormattingEnabled = True
        ComboBox506.Location = New Point(563, 181)
        ComboBox506.Name = "ComboBox506"
        ComboBox506.Size = New Size(280, 21)
        ComboBox506.TabIndex = 17
        ' AudioControl
        AutoScaleDimensions = New SizeF(6.0F, 13.0F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(TabControl1)
        Name = "AudioControl"
        Size = New Size(885, 552)
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        TabPage1.PerformLayout()
        TabPage4.ResumeLayout(False)
        TabPage4.PerformLayout()
        TabPage3.ResumeLayout(False)
        TabPage3.PerformLayout()
        TabPage2.ResumeLayout(False)
        TabPage2.PerformLayout()
        TabPage5.ResumeLayout(False)
        TabPage5.PerformLayout()
        GroupBox503.ResumeLayout(False)
        GroupBox503.PerformLayout()
        GroupBox504.ResumeLayout(False)
        GroupBox504.PerformLayout()
        GroupBox501.ResumeLayout(False)
        GroupBox501.PerformLayout()
        TabPage6.ResumeLayout(False)
        TabPage6.PerformLayout()
        ResumeLayout(False)
    End Sub

End Class
