Partial Class FrmModifyHPDB
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.RadioButtonTT3 = New DMRadioButton()
        Me.RadioButtonTT6 = New DMRadioButton()
        Me.RadioButtonTT5 = New DMRadioButton()
        Me.RadioButtonTT4 = New DMRadioButton()
        Me.RadioButtonTT2 = New DMRadioButton()
        Me.RadioButtonTT1 = New DMRadioButton()
        Me.Button4 = New DMButton()
        Me.LabelSD2 = New DMLabel()
        Me.LabelSD1 = New DMLabel()
        Me.GroupBoxSD = New DMGroupBox()
        Me.ButtonSD2 = New DMButton()
        Me.ButtonSD1 = New DMButton()
        Me.RadioButtonSD2 = New DMRadioButton()
        Me.RadioButtonSD1 = New DMRadioButton()
        Me.CheckBoxCP4 = New DMCheckBox()
        Me.CheckBoxCP6 = New DMCheckBox()
        Me.ComboBoxCP5 = New DMComboBox()
        Me.ComboBoxCP7 = New DMComboBox()
        Me.ComboBoxCP9 = New DMComboBox()
        Me.ComboBoxCP8 = New DMComboBox()
        Me.CheckBoxCP8 = New DMCheckBox()
        Me.CheckBoxCP7 = New DMCheckBox()
        Me.ComboBoxCP11 = New DMComboBox()
        Me.ComboBoxCP10 = New DMComboBox()
        Me.CheckBoxCP10 = New DMCheckBox()
        Me.CheckBoxCP9 = New DMCheckBox()
        Me.ComboBoxCP12 = New DMComboBox()
        Me.CheckBoxCP11 = New DMCheckBox()
        Me.ComboBoxCP4 = New DMComboBox()
        Me.CheckBoxCP3 = New DMCheckBox()
        Me.CheckBoxCP5 = New DMCheckBox()
        Me.ComboBoxCP6 = New DMComboBox()
        Me.CheckBoxCP2 = New DMCheckBox()
        Me.ComboBoxCP3 = New DMComboBox()
        Me.ComboBoxCP1 = New DMComboBox()
        Me.ButtonCP1 = New DMButton()
        Me.ButtonTT1 = New DMButton()
        Me.ComboBoxTT1 = New DMComboBox()
        Me.Button1 = New DMButton()
        Me.ComboBoxSP3 = New DMComboBox()
        Me.CheckBoxSP2 = New DMCheckBox()
        Me.CheckBoxSP1 = New DMCheckBox()
        Me.ComboBoxSP2 = New DMComboBox()
        Me.ButtonSP1 = New DMButton()
        Me.ComboBoxSP1 = New DMComboBox()
        Me.LabelSS1 = New DMLabel()
        Me.ComboBoxSS1 = New DMComboBox()
        Me.ContextMenuStrip1 = New DMContextMenuStrip()
        Me.CheckSystemAllDeptsAllChannelsInThisSystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckAllChannelsInThisSystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckAllChannelsInThisDeptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonFR1 = New DMButton()
        Me.LabelFR6 = New DMLabel()
        Me.LabelFR5 = New DMLabel()
        Me.ButtonFR3 = New DMButton()
        Me.ButtonFR2 = New DMButton()
        Me.ButtonFR4 = New DMButton()
        Me.CheckBoxFR6 = New DMCheckBox()
        Me.ComboBoxFR4 = New DMComboBox()
        Me.LabelFR4 = New DMLabel()
        Me.CheckBoxFR3 = New DMCheckBox()
        Me.LabelFR3 = New DMLabel()
        Me.CheckBoxFR4 = New DMCheckBox()
        Me.LabelFR1 = New DMLabel()
        Me.ComboBoxFR2 = New DMComboBox()
        Me.LabelFR2 = New DMLabel()
        Me.CheckBoxFR5 = New DMCheckBox()
        Me.ComboBoxFR3 = New DMComboBox()
        Me.CheckBoxFR2 = New DMCheckBox()
        Me.CheckBoxFR1 = New DMCheckBox()
        Me.CheckBoxFR7 = New DMCheckBox()
        Me.ComboBoxFR6 = New DMComboBox()
        Me.ComboBoxFR5 = New DMComboBox()
        Me.CheckBoxFR8 = New DMCheckBox()
        Me.ComboBoxFR8 = New DMComboBox()
        Me.ComboBoxFR7 = New DMComboBox()
        Me.ComboBoxFR1 = New DMComboBox()
        Me.Button2 = New DMButton()
        Me.TabControl1 = New DMTabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LabelSP9 = New DMLabel()
        Me.LabelSP8 = New DMLabel()
        Me.LabelSP2 = New DMLabel()
        Me.CheckBoxSP5 = New DMCheckBox()
        Me.CheckBoxSP9 = New DMCheckBox()
        Me.CheckBoxSP8 = New DMCheckBox()
        Me.LabelSP1 = New DMLabel()
        Me.CheckBoxSP7 = New DMCheckBox()
        Me.CheckBoxSP6 = New DMCheckBox()
        Me.CheckBoxSP4 = New DMCheckBox()
        Me.CheckBoxSP3 = New DMCheckBox()
        Me.LabelSP4 = New DMLabel()
        Me.LabelSP3 = New DMLabel()
        Me.ButtonSP2 = New DMButton()
        Me.LabelSP13 = New DMLabel()
        Me.LabelSP11 = New DMLabel()
        Me.LabelSP7 = New DMLabel()
        Me.LabelSP5 = New DMLabel()
        Me.LabelSP10 = New DMLabel()
        Me.LabelSP12 = New DMLabel()
        Me.LabelSP6 = New DMLabel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.CheckBoxCP1 = New DMCheckBox()
        Me.ComboBoxCP2 = New DMComboBox()
        Me.LabelCP5 = New DMLabel()
        Me.LabelCP4 = New DMLabel()
        Me.LabelCP27 = New DMLabel()
        Me.LabelCP25 = New DMLabel()
        Me.LabelCP23 = New DMLabel()
        Me.LabelCP21 = New DMLabel()
        Me.LabelCP19 = New DMLabel()
        Me.LabelCP17 = New DMLabel()
        Me.LabelCP15 = New DMLabel()
        Me.LabelCP13 = New DMLabel()
        Me.LabelCP11 = New DMLabel()
        Me.LabelCP9 = New DMLabel()
        Me.LabelCP7 = New DMLabel()
        Me.LabelCP3 = New DMLabel()
        Me.LabelCP1 = New DMLabel()
        Me.LabelCP6 = New DMLabel()
        Me.LabelCP20 = New DMLabel()
        Me.LabelCP24 = New DMLabel()
        Me.LabelCP22 = New DMLabel()
        Me.LabelCP18 = New DMLabel()
        Me.LabelCP16 = New DMLabel()
        Me.LabelCP10 = New DMLabel()
        Me.LabelCP14 = New DMLabel()
        Me.LabelCP12 = New DMLabel()
        Me.LabelCP26 = New DMLabel()
        Me.LabelCP8 = New DMLabel()
        Me.LabelCP2 = New DMLabel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LabelFR102 = New DMLabel()
        Me.LabelFR52 = New DMLabel()
        Me.Panel1 = New DMPanel()
        Me.TextBoxFR2 = New MyTextBox_C()
        Me.LabelFR113 = New DMLabel()
        Me.LabelFR112 = New DMLabel()
        Me.LabelFR111 = New DMLabel()
        Me.LabelFR110 = New DMLabel()
        Me.LabelFR109 = New DMLabel()
        Me.LabelFR108 = New DMLabel()
        Me.LabelFR107 = New DMLabel()
        Me.LabelFR106 = New DMLabel()
        Me.LabelFR105 = New DMLabel()
        Me.LabelFR104 = New DMLabel()
        Me.LabelFR103 = New DMLabel()
        Me.LabelFR101 = New DMLabel()
        Me.LabelFR11 = New DMLabel()
        Me.LabelFR53 = New DMLabel()
        Me.LabelFR60 = New DMLabel()
        Me.LabelFR62 = New DMLabel()
        Me.LabelFR61 = New DMLabel()
        Me.LabelFR59 = New DMLabel()
        Me.LabelFR58 = New DMLabel()
        Me.LabelFR55 = New DMLabel()
        Me.LabelFR57 = New DMLabel()
        Me.LabelFR56 = New DMLabel()
        Me.LabelFR63 = New DMLabel()
        Me.LabelFR54 = New DMLabel()
        Me.LabelFR51 = New DMLabel()
        Me.CheckBoxFR9 = New DMCheckBox()
        Me.TextBoxFR1 = New MyTextBox_C()
        Me.Button3 = New DMButton()
        Me.Button5 = New DMButton()
        Me.TreeView1 = New MixedCheckBoxesTreeView()
        Me.Button6 = New DMButton()
        Me.GroupBoxSD.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButtonTT3
        '
        Me.RadioButtonTT3.AutoSize = True
        Me.RadioButtonTT3.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButtonTT3.Location = New System.Drawing.Point(16, 111)
        Me.RadioButtonTT3.Name = "RadioButtonTT3"
        Me.RadioButtonTT3.Size = New System.Drawing.Size(224, 20)
        Me.RadioButtonTT3.TabIndex = 3
        Me.RadioButtonTT3.Text = "Center Justify 64 Characters Wide"
        Me.RadioButtonTT3.UseVisualStyleBackColor = False
        '
        'RadioButtonTT6
        '
        Me.RadioButtonTT6.AutoSize = True
        Me.RadioButtonTT6.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButtonTT6.Location = New System.Drawing.Point(270, 111)
        Me.RadioButtonTT6.Name = "RadioButtonTT6"
        Me.RadioButtonTT6.Size = New System.Drawing.Size(68, 20)
        Me.RadioButtonTT6.TabIndex = 6
        Me.RadioButtonTT6.Text = "abc def"
        Me.RadioButtonTT6.UseVisualStyleBackColor = False
        '
        'RadioButtonTT5
        '
        Me.RadioButtonTT5.AutoSize = True
        Me.RadioButtonTT5.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButtonTT5.Location = New System.Drawing.Point(270, 82)
        Me.RadioButtonTT5.Name = "RadioButtonTT5"
        Me.RadioButtonTT5.Size = New System.Drawing.Size(83, 20)
        Me.RadioButtonTT5.TabIndex = 5
        Me.RadioButtonTT5.Text = "ABC DEF"
        Me.RadioButtonTT5.UseVisualStyleBackColor = False
        '
        'RadioButtonTT4
        '
        Me.RadioButtonTT4.AutoSize = True
        Me.RadioButtonTT4.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButtonTT4.Location = New System.Drawing.Point(270, 53)
        Me.RadioButtonTT4.Name = "RadioButtonTT4"
        Me.RadioButtonTT4.Size = New System.Drawing.Size(72, 20)
        Me.RadioButtonTT4.TabIndex = 4
        Me.RadioButtonTT4.Text = "Abc Def"
        Me.RadioButtonTT4.UseVisualStyleBackColor = False
        '
        'RadioButtonTT2
        '
        Me.RadioButtonTT2.AutoSize = True
        Me.RadioButtonTT2.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButtonTT2.Location = New System.Drawing.Point(16, 74)
        Me.RadioButtonTT2.Name = "RadioButtonTT2"
        Me.RadioButtonTT2.Size = New System.Drawing.Size(222, 36)
        Me.RadioButtonTT2.TabIndex = 2
        Me.RadioButtonTT2.Text = "Center Justify BCD536HP Display" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "32 Characters Wide"
        Me.RadioButtonTT2.UseVisualStyleBackColor = False
        '
        'RadioButtonTT1
        '
        Me.RadioButtonTT1.AutoSize = True
        Me.RadioButtonTT1.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButtonTT1.Checked = True
        Me.RadioButtonTT1.Location = New System.Drawing.Point(16, 53)
        Me.RadioButtonTT1.Name = "RadioButtonTT1"
        Me.RadioButtonTT1.Size = New System.Drawing.Size(88, 20)
        Me.RadioButtonTT1.TabIndex = 1
        Me.RadioButtonTT1.TabStop = True
        Me.RadioButtonTT1.Text = "Left Justify"
        Me.RadioButtonTT1.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.Location = New System.Drawing.Point(1038, 540)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(107, 26)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'LabelSD2
        '
        Me.LabelSD2.AutoEllipsis = True
        Me.LabelSD2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSD2.Location = New System.Drawing.Point(127, 56)
        Me.LabelSD2.Name = "LabelSD2"
        Me.LabelSD2.Size = New System.Drawing.Size(270, 19)
        Me.LabelSD2.TabIndex = 4
        Me.LabelSD2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSD1
        '
        Me.LabelSD1.AutoEllipsis = True
        Me.LabelSD1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSD1.Location = New System.Drawing.Point(127, 23)
        Me.LabelSD1.Name = "LabelSD1"
        Me.LabelSD1.Size = New System.Drawing.Size(270, 19)
        Me.LabelSD1.TabIndex = 1
        Me.LabelSD1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxSD
        '
        Me.GroupBoxSD.Controls.Add(Me.ButtonSD2)
        Me.GroupBoxSD.Controls.Add(Me.ButtonSD1)
        Me.GroupBoxSD.Controls.Add(Me.RadioButtonSD2)
        Me.GroupBoxSD.Controls.Add(Me.RadioButtonSD1)
        Me.GroupBoxSD.Controls.Add(Me.LabelSD2)
        Me.GroupBoxSD.Controls.Add(Me.LabelSD1)
        Me.GroupBoxSD.Location = New System.Drawing.Point(18, 15)
        Me.GroupBoxSD.Name = "GroupBoxSD"
        Me.GroupBoxSD.Size = New System.Drawing.Size(470, 90)
        Me.GroupBoxSD.TabIndex = 0
        Me.GroupBoxSD.TabStop = False
        Me.GroupBoxSD.Text = "Select Database"
        '
        'ButtonSD2
        '
        Me.ButtonSD2.Location = New System.Drawing.Point(403, 50)
        Me.ButtonSD2.Name = "ButtonSD2"
        Me.ButtonSD2.Size = New System.Drawing.Size(60, 26)
        Me.ButtonSD2.TabIndex = 5
        Me.ButtonSD2.Text = "Browse"
        Me.ButtonSD2.UseVisualStyleBackColor = True
        '
        'ButtonSD1
        '
        Me.ButtonSD1.Location = New System.Drawing.Point(403, 17)
        Me.ButtonSD1.Name = "ButtonSD1"
        Me.ButtonSD1.Size = New System.Drawing.Size(60, 26)
        Me.ButtonSD1.TabIndex = 2
        Me.ButtonSD1.Text = "Browse"
        Me.ButtonSD1.UseVisualStyleBackColor = True
        '
        'RadioButtonSD2
        '
        Me.RadioButtonSD2.AutoSize = True
        Me.RadioButtonSD2.Location = New System.Drawing.Point(16, 56)
        Me.RadioButtonSD2.Name = "RadioButtonSD2"
        Me.RadioButtonSD2.Size = New System.Drawing.Size(74, 20)
        Me.RadioButtonSD2.TabIndex = 3
        Me.RadioButtonSD2.Text = "Scanner"
        Me.RadioButtonSD2.UseVisualStyleBackColor = True
        '
        'RadioButtonSD1
        '
        Me.RadioButtonSD1.AutoSize = True
        Me.RadioButtonSD1.Checked = True
        Me.RadioButtonSD1.Location = New System.Drawing.Point(16, 23)
        Me.RadioButtonSD1.Name = "RadioButtonSD1"
        Me.RadioButtonSD1.Size = New System.Drawing.Size(82, 20)
        Me.RadioButtonSD1.TabIndex = 0
        Me.RadioButtonSD1.TabStop = True
        Me.RadioButtonSD1.Text = "Computer"
        Me.RadioButtonSD1.UseVisualStyleBackColor = True
        '
        'CheckBoxCP4
        '
        Me.CheckBoxCP4.AutoSize = True
        Me.CheckBoxCP4.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP4.Location = New System.Drawing.Point(16, 144)
        Me.CheckBoxCP4.Name = "CheckBoxCP4"
        Me.CheckBoxCP4.Size = New System.Drawing.Size(100, 20)
        Me.CheckBoxCP4.TabIndex = 7
        Me.CheckBoxCP4.Text = "Service Type"
        Me.CheckBoxCP4.UseVisualStyleBackColor = False
        '
        'CheckBoxCP6
        '
        Me.CheckBoxCP6.AutoSize = True
        Me.CheckBoxCP6.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP6.Location = New System.Drawing.Point(16, 200)
        Me.CheckBoxCP6.Name = "CheckBoxCP6"
        Me.CheckBoxCP6.Size = New System.Drawing.Size(60, 20)
        Me.CheckBoxCP6.TabIndex = 11
        Me.CheckBoxCP6.Text = "Delay"
        Me.CheckBoxCP6.UseVisualStyleBackColor = False
        '
        'ComboBoxCP5
        '
        Me.ComboBoxCP5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP5.FormattingEnabled = True
        Me.ComboBoxCP5.Location = New System.Drawing.Point(127, 141)
        Me.ComboBoxCP5.Name = "ComboBoxCP5"
        Me.ComboBoxCP5.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP5.TabIndex = 8
        '
        'ComboBoxCP7
        '
        Me.ComboBoxCP7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP7.FormattingEnabled = True
        Me.ComboBoxCP7.Location = New System.Drawing.Point(127, 197)
        Me.ComboBoxCP7.Name = "ComboBoxCP7"
        Me.ComboBoxCP7.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP7.TabIndex = 12
        '
        'ComboBoxCP9
        '
        Me.ComboBoxCP9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP9.FormattingEnabled = True
        Me.ComboBoxCP9.Location = New System.Drawing.Point(383, 85)
        Me.ComboBoxCP9.Name = "ComboBoxCP9"
        Me.ComboBoxCP9.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP9.TabIndex = 16
        '
        'ComboBoxCP8
        '
        Me.ComboBoxCP8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP8.FormattingEnabled = True
        Me.ComboBoxCP8.Location = New System.Drawing.Point(383, 57)
        Me.ComboBoxCP8.Name = "ComboBoxCP8"
        Me.ComboBoxCP8.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP8.TabIndex = 14
        '
        'CheckBoxCP8
        '
        Me.CheckBoxCP8.AutoSize = True
        Me.CheckBoxCP8.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP8.Location = New System.Drawing.Point(273, 88)
        Me.CheckBoxCP8.Name = "CheckBoxCP8"
        Me.CheckBoxCP8.Size = New System.Drawing.Size(87, 20)
        Me.CheckBoxCP8.TabIndex = 15
        Me.CheckBoxCP8.Text = "Alert Level"
        Me.CheckBoxCP8.UseVisualStyleBackColor = False
        '
        'CheckBoxCP7
        '
        Me.CheckBoxCP7.AutoSize = True
        Me.CheckBoxCP7.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP7.Location = New System.Drawing.Point(273, 60)
        Me.CheckBoxCP7.Name = "CheckBoxCP7"
        Me.CheckBoxCP7.Size = New System.Drawing.Size(85, 20)
        Me.CheckBoxCP7.TabIndex = 13
        Me.CheckBoxCP7.Text = "Alert Tone"
        Me.CheckBoxCP7.UseVisualStyleBackColor = False
        '
        'ComboBoxCP11
        '
        Me.ComboBoxCP11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP11.FormattingEnabled = True
        Me.ComboBoxCP11.Location = New System.Drawing.Point(383, 142)
        Me.ComboBoxCP11.Name = "ComboBoxCP11"
        Me.ComboBoxCP11.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP11.TabIndex = 20
        '
        'ComboBoxCP10
        '
        Me.ComboBoxCP10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP10.FormattingEnabled = True
        Me.ComboBoxCP10.Location = New System.Drawing.Point(383, 113)
        Me.ComboBoxCP10.Name = "ComboBoxCP10"
        Me.ComboBoxCP10.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP10.TabIndex = 18
        '
        'CheckBoxCP10
        '
        Me.CheckBoxCP10.AutoSize = True
        Me.CheckBoxCP10.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP10.Location = New System.Drawing.Point(273, 144)
        Me.CheckBoxCP10.Name = "CheckBoxCP10"
        Me.CheckBoxCP10.Size = New System.Drawing.Size(100, 20)
        Me.CheckBoxCP10.TabIndex = 19
        Me.CheckBoxCP10.Text = "Alert Pattern"
        Me.CheckBoxCP10.UseVisualStyleBackColor = False
        '
        'CheckBoxCP9
        '
        Me.CheckBoxCP9.AutoSize = True
        Me.CheckBoxCP9.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP9.Location = New System.Drawing.Point(273, 116)
        Me.CheckBoxCP9.Name = "CheckBoxCP9"
        Me.CheckBoxCP9.Size = New System.Drawing.Size(88, 20)
        Me.CheckBoxCP9.TabIndex = 17
        Me.CheckBoxCP9.Text = "Alert Color"
        Me.CheckBoxCP9.UseVisualStyleBackColor = False
        '
        'ComboBoxCP12
        '
        Me.ComboBoxCP12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP12.FormattingEnabled = True
        Me.ComboBoxCP12.Location = New System.Drawing.Point(383, 170)
        Me.ComboBoxCP12.Name = "ComboBoxCP12"
        Me.ComboBoxCP12.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP12.TabIndex = 22
        '
        'CheckBoxCP11
        '
        Me.CheckBoxCP11.AutoSize = True
        Me.CheckBoxCP11.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP11.Location = New System.Drawing.Point(271, 173)
        Me.CheckBoxCP11.Name = "CheckBoxCP11"
        Me.CheckBoxCP11.Size = New System.Drawing.Size(108, 20)
        Me.CheckBoxCP11.TabIndex = 21
        Me.CheckBoxCP11.Text = "Volume Offset"
        Me.CheckBoxCP11.UseVisualStyleBackColor = False
        '
        'ComboBoxCP4
        '
        Me.ComboBoxCP4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP4.FormattingEnabled = True
        Me.ComboBoxCP4.Location = New System.Drawing.Point(127, 113)
        Me.ComboBoxCP4.Name = "ComboBoxCP4"
        Me.ComboBoxCP4.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP4.TabIndex = 6
        '
        'CheckBoxCP3
        '
        Me.CheckBoxCP3.AutoSize = True
        Me.CheckBoxCP3.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP3.Location = New System.Drawing.Point(16, 116)
        Me.CheckBoxCP3.Name = "CheckBoxCP3"
        Me.CheckBoxCP3.Size = New System.Drawing.Size(91, 20)
        Me.CheckBoxCP3.TabIndex = 5
        Me.CheckBoxCP3.Text = "Audio Type"
        Me.CheckBoxCP3.UseVisualStyleBackColor = False
        '
        'CheckBoxCP5
        '
        Me.CheckBoxCP5.AutoSize = True
        Me.CheckBoxCP5.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP5.Location = New System.Drawing.Point(16, 172)
        Me.CheckBoxCP5.Name = "CheckBoxCP5"
        Me.CheckBoxCP5.Size = New System.Drawing.Size(93, 20)
        Me.CheckBoxCP5.TabIndex = 9
        Me.CheckBoxCP5.Text = "Attenuation"
        Me.CheckBoxCP5.UseVisualStyleBackColor = False
        '
        'ComboBoxCP6
        '
        Me.ComboBoxCP6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP6.FormattingEnabled = True
        Me.ComboBoxCP6.Location = New System.Drawing.Point(127, 170)
        Me.ComboBoxCP6.Name = "ComboBoxCP6"
        Me.ComboBoxCP6.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP6.TabIndex = 10
        '
        'CheckBoxCP2
        '
        Me.CheckBoxCP2.AutoSize = True
        Me.CheckBoxCP2.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP2.Location = New System.Drawing.Point(16, 88)
        Me.CheckBoxCP2.Name = "CheckBoxCP2"
        Me.CheckBoxCP2.Size = New System.Drawing.Size(90, 20)
        Me.CheckBoxCP2.TabIndex = 3
        Me.CheckBoxCP2.Text = "Modulation"
        Me.CheckBoxCP2.UseVisualStyleBackColor = False
        '
        'ComboBoxCP3
        '
        Me.ComboBoxCP3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP3.FormattingEnabled = True
        Me.ComboBoxCP3.Location = New System.Drawing.Point(127, 85)
        Me.ComboBoxCP3.Name = "ComboBoxCP3"
        Me.ComboBoxCP3.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP3.TabIndex = 4
        '
        'ComboBoxCP1
        '
        Me.ComboBoxCP1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP1.FormattingEnabled = True
        Me.ComboBoxCP1.Items.AddRange(New Object() {"Checked Conv. Channels", "Checked Trunk Channels", "All Conv. Channels", "All Trunk Channels"})
        Me.ComboBoxCP1.Location = New System.Drawing.Point(16, 16)
        Me.ComboBoxCP1.Name = "ComboBoxCP1"
        Me.ComboBoxCP1.Size = New System.Drawing.Size(205, 24)
        Me.ComboBoxCP1.TabIndex = 0
        '
        'ButtonCP1
        '
        Me.ButtonCP1.Location = New System.Drawing.Point(536, 167)
        Me.ButtonCP1.Name = "ButtonCP1"
        Me.ButtonCP1.Size = New System.Drawing.Size(80, 26)
        Me.ButtonCP1.TabIndex = 50
        Me.ButtonCP1.Text = "Change"
        Me.ButtonCP1.UseVisualStyleBackColor = True
        '
        'ButtonTT1
        '
        Me.ButtonTT1.Location = New System.Drawing.Point(536, 108)
        Me.ButtonTT1.Name = "ButtonTT1"
        Me.ButtonTT1.Size = New System.Drawing.Size(80, 26)
        Me.ButtonTT1.TabIndex = 6
        Me.ButtonTT1.Text = "Change"
        Me.ButtonTT1.UseVisualStyleBackColor = True
        '
        'ComboBoxTT1
        '
        Me.ComboBoxTT1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTT1.FormattingEnabled = True
        Me.ComboBoxTT1.Items.AddRange(New Object() {"Checked Systems, Depts., & Channels", "All Systems, Depts., & Channels", "All Systems", "All Depts.", "All Channels"})
        Me.ComboBoxTT1.Location = New System.Drawing.Point(16, 16)
        Me.ComboBoxTT1.Name = "ComboBoxTT1"
        Me.ComboBoxTT1.Size = New System.Drawing.Size(260, 24)
        Me.ComboBoxTT1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(225, 540)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(263, 26)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Uncheck All Systems, Depts., && Channels"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBoxSP3
        '
        Me.ComboBoxSP3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSP3.FormattingEnabled = True
        Me.ComboBoxSP3.Items.AddRange(New Object() {"Off", "On"})
        Me.ComboBoxSP3.Location = New System.Drawing.Point(120, 76)
        Me.ComboBoxSP3.Name = "ComboBoxSP3"
        Me.ComboBoxSP3.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxSP3.TabIndex = 4
        '
        'CheckBoxSP2
        '
        Me.CheckBoxSP2.AutoSize = True
        Me.CheckBoxSP2.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxSP2.Location = New System.Drawing.Point(19, 79)
        Me.CheckBoxSP2.Name = "CheckBoxSP2"
        Me.CheckBoxSP2.Size = New System.Drawing.Size(58, 20)
        Me.CheckBoxSP2.TabIndex = 3
        Me.CheckBoxSP2.Text = "Avoid"
        Me.CheckBoxSP2.UseVisualStyleBackColor = False
        '
        'CheckBoxSP1
        '
        Me.CheckBoxSP1.AutoSize = True
        Me.CheckBoxSP1.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxSP1.Location = New System.Drawing.Point(19, 51)
        Me.CheckBoxSP1.Name = "CheckBoxSP1"
        Me.CheckBoxSP1.Size = New System.Drawing.Size(84, 20)
        Me.CheckBoxSP1.TabIndex = 1
        Me.CheckBoxSP1.Text = "ID Search"
        Me.CheckBoxSP1.UseVisualStyleBackColor = False
        '
        'ComboBoxSP2
        '
        Me.ComboBoxSP2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSP2.FormattingEnabled = True
        Me.ComboBoxSP2.Items.AddRange(New Object() {"Off", "On"})
        Me.ComboBoxSP2.Location = New System.Drawing.Point(120, 48)
        Me.ComboBoxSP2.Name = "ComboBoxSP2"
        Me.ComboBoxSP2.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxSP2.TabIndex = 2
        '
        'ButtonSP1
        '
        Me.ButtonSP1.Location = New System.Drawing.Point(536, 119)
        Me.ButtonSP1.Name = "ButtonSP1"
        Me.ButtonSP1.Size = New System.Drawing.Size(80, 26)
        Me.ButtonSP1.TabIndex = 14
        Me.ButtonSP1.Text = "Change"
        Me.ButtonSP1.UseVisualStyleBackColor = True
        '
        'ComboBoxSP1
        '
        Me.ComboBoxSP1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSP1.FormattingEnabled = True
        Me.ComboBoxSP1.Items.AddRange(New Object() {"Checked Conv. Systems", "Checked Trunk Systems", "All Conv. Systems", "All Trunk Systems"})
        Me.ComboBoxSP1.Location = New System.Drawing.Point(16, 16)
        Me.ComboBoxSP1.Name = "ComboBoxSP1"
        Me.ComboBoxSP1.Size = New System.Drawing.Size(205, 24)
        Me.ComboBoxSP1.TabIndex = 0
        '
        'LabelSS1
        '
        Me.LabelSS1.AutoSize = True
        Me.LabelSS1.Location = New System.Drawing.Point(18, 116)
        Me.LabelSS1.Name = "LabelSS1"
        Me.LabelSS1.Size = New System.Drawing.Size(80, 16)
        Me.LabelSS1.TabIndex = 1
        Me.LabelSS1.Text = "Select State"
        '
        'ComboBoxSS1
        '
        Me.ComboBoxSS1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSS1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ComboBoxSS1.FormattingEnabled = True
        Me.ComboBoxSS1.Location = New System.Drawing.Point(128, 111)
        Me.ComboBoxSS1.Name = "ComboBoxSS1"
        Me.ComboBoxSS1.Size = New System.Drawing.Size(360, 24)
        Me.ComboBoxSS1.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckSystemAllDeptsAllChannelsInThisSystemToolStripMenuItem, Me.CheckAllChannelsInThisSystemToolStripMenuItem, Me.CheckAllChannelsInThisDeptToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(369, 70)
        '
        'CheckSystemAllDeptsAllChannelsInThisSystemToolStripMenuItem
        '
        Me.CheckSystemAllDeptsAllChannelsInThisSystemToolStripMenuItem.Name = "CheckSystemAllDeptsAllChannelsInThisSystemToolStripMenuItem"
        Me.CheckSystemAllDeptsAllChannelsInThisSystemToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.CheckSystemAllDeptsAllChannelsInThisSystemToolStripMenuItem.Text = "Check System, All Depts., && All Channels In This System"
        '
        'CheckAllChannelsInThisSystemToolStripMenuItem
        '
        Me.CheckAllChannelsInThisSystemToolStripMenuItem.Name = "CheckAllChannelsInThisSystemToolStripMenuItem"
        Me.CheckAllChannelsInThisSystemToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.CheckAllChannelsInThisSystemToolStripMenuItem.Text = "Check All Channels In This System"
        '
        'CheckAllChannelsInThisDeptToolStripMenuItem
        '
        Me.CheckAllChannelsInThisDeptToolStripMenuItem.Name = "CheckAllChannelsInThisDeptToolStripMenuItem"
        Me.CheckAllChannelsInThisDeptToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.CheckAllChannelsInThisDeptToolStripMenuItem.Text = "Check All Channels In This Dept."
        '
        'ButtonFR1
        '
        Me.ButtonFR1.Location = New System.Drawing.Point(16, 179)
        Me.ButtonFR1.Name = "ButtonFR1"
        Me.ButtonFR1.Size = New System.Drawing.Size(119, 26)
        Me.ButtonFR1.TabIndex = 10
        Me.ButtonFR1.Text = "Find Previous"
        Me.ButtonFR1.UseVisualStyleBackColor = True
        '
        'LabelFR6
        '
        Me.LabelFR6.AutoSize = True
        Me.LabelFR6.ForeColor = System.Drawing.Color.Blue
        Me.LabelFR6.Location = New System.Drawing.Point(0, 46)
        Me.LabelFR6.Name = "LabelFR6"
        Me.LabelFR6.Size = New System.Drawing.Size(272, 32)
        Me.LabelFR6.TabIndex = 3
        Me.LabelFR6.Text = "Alert Colors at end of list for" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Find && Replace Service Type with Alert Colors"
        '
        'LabelFR5
        '
        Me.LabelFR5.AutoSize = True
        Me.LabelFR5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelFR5.Location = New System.Drawing.Point(425, 210)
        Me.LabelFR5.Name = "LabelFR5"
        Me.LabelFR5.Size = New System.Drawing.Size(128, 32)
        Me.LabelFR5.TabIndex = 14
        Me.LabelFR5.Text = "Does Not Depend on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """Find What"""
        '
        'ButtonFR3
        '
        Me.ButtonFR3.Location = New System.Drawing.Point(258, 179)
        Me.ButtonFR3.Name = "ButtonFR3"
        Me.ButtonFR3.Size = New System.Drawing.Size(154, 26)
        Me.ButtonFR3.TabIndex = 12
        Me.ButtonFR3.Text = "Find && Replace All"
        Me.ButtonFR3.UseVisualStyleBackColor = True
        '
        'ButtonFR2
        '
        Me.ButtonFR2.Location = New System.Drawing.Point(137, 179)
        Me.ButtonFR2.Name = "ButtonFR2"
        Me.ButtonFR2.Size = New System.Drawing.Size(119, 26)
        Me.ButtonFR2.TabIndex = 11
        Me.ButtonFR2.Text = "Find Next"
        Me.ButtonFR2.UseVisualStyleBackColor = True
        '
        'ButtonFR4
        '
        Me.ButtonFR4.Location = New System.Drawing.Point(414, 179)
        Me.ButtonFR4.Name = "ButtonFR4"
        Me.ButtonFR4.Size = New System.Drawing.Size(215, 26)
        Me.ButtonFR4.TabIndex = 13
        Me.ButtonFR4.Text = "Replace Selected Channel"
        Me.ButtonFR4.UseVisualStyleBackColor = True
        '
        'CheckBoxFR6
        '
        Me.CheckBoxFR6.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxFR6.Location = New System.Drawing.Point(0, 18)
        Me.CheckBoxFR6.Name = "CheckBoxFR6"
        Me.CheckBoxFR6.Size = New System.Drawing.Size(284, 24)
        Me.CheckBoxFR6.TabIndex = 1
        Me.CheckBoxFR6.UseVisualStyleBackColor = False
        '
        'ComboBoxFR4
        '
        Me.ComboBoxFR4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFR4.Location = New System.Drawing.Point(0, 20)
        Me.ComboBoxFR4.Name = "ComboBoxFR4"
        Me.ComboBoxFR4.Size = New System.Drawing.Size(284, 24)
        Me.ComboBoxFR4.TabIndex = 9
        '
        'LabelFR4
        '
        Me.LabelFR4.AutoSize = True
        Me.LabelFR4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelFR4.Location = New System.Drawing.Point(111, 99)
        Me.LabelFR4.Name = "LabelFR4"
        Me.LabelFR4.Size = New System.Drawing.Size(193, 16)
        Me.LabelFR4.TabIndex = 7
        Me.LabelFR4.Text = "Wildcards * And ? Are Accepted"
        '
        'CheckBoxFR3
        '
        Me.CheckBoxFR3.AutoSize = True
        Me.CheckBoxFR3.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxFR3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxFR3.Location = New System.Drawing.Point(0, 46)
        Me.CheckBoxFR3.Name = "CheckBoxFR3"
        Me.CheckBoxFR3.Size = New System.Drawing.Size(115, 20)
        Me.CheckBoxFR3.TabIndex = 4
        Me.CheckBoxFR3.Text = "Replace Partial"
        Me.CheckBoxFR3.UseVisualStyleBackColor = True
        '
        'LabelFR3
        '
        Me.LabelFR3.AutoSize = True
        Me.LabelFR3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR3.Location = New System.Drawing.Point(0, 0)
        Me.LabelFR3.Name = "LabelFR3"
        Me.LabelFR3.Size = New System.Drawing.Size(86, 16)
        Me.LabelFR3.TabIndex = 0
        Me.LabelFR3.Text = "Replace With"
        Me.LabelFR3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxFR4
        '
        Me.CheckBoxFR4.AutoSize = True
        Me.CheckBoxFR4.Location = New System.Drawing.Point(17, 127)
        Me.CheckBoxFR4.Name = "CheckBoxFR4"
        Me.CheckBoxFR4.Size = New System.Drawing.Size(97, 20)
        Me.CheckBoxFR4.TabIndex = 8
        Me.CheckBoxFR4.Text = "Match Case"
        Me.CheckBoxFR4.UseVisualStyleBackColor = True
        '
        'LabelFR1
        '
        Me.LabelFR1.AutoSize = True
        Me.LabelFR1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR1.Location = New System.Drawing.Point(333, 9)
        Me.LabelFR1.Name = "LabelFR1"
        Me.LabelFR1.Size = New System.Drawing.Size(68, 16)
        Me.LabelFR1.TabIndex = 1
        Me.LabelFR1.Text = "Parameter"
        Me.LabelFR1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxFR2
        '
        Me.ComboBoxFR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFR2.Location = New System.Drawing.Point(430, 4)
        Me.ComboBoxFR2.Name = "ComboBoxFR2"
        Me.ComboBoxFR2.Size = New System.Drawing.Size(187, 24)
        Me.ComboBoxFR2.TabIndex = 2
        '
        'LabelFR2
        '
        Me.LabelFR2.AutoSize = True
        Me.LabelFR2.Location = New System.Drawing.Point(16, 53)
        Me.LabelFR2.Name = "LabelFR2"
        Me.LabelFR2.Size = New System.Drawing.Size(68, 16)
        Me.LabelFR2.TabIndex = 3
        Me.LabelFR2.Text = "Find What"
        Me.LabelFR2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxFR5
        '
        Me.CheckBoxFR5.Location = New System.Drawing.Point(17, 71)
        Me.CheckBoxFR5.Name = "CheckBoxFR5"
        Me.CheckBoxFR5.Size = New System.Drawing.Size(284, 24)
        Me.CheckBoxFR5.TabIndex = 9
        '
        'ComboBoxFR3
        '
        Me.ComboBoxFR3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFR3.Location = New System.Drawing.Point(16, 71)
        Me.ComboBoxFR3.Name = "ComboBoxFR3"
        Me.ComboBoxFR3.Size = New System.Drawing.Size(250, 24)
        Me.ComboBoxFR3.TabIndex = 4
        '
        'CheckBoxFR2
        '
        Me.CheckBoxFR2.AutoSize = True
        Me.CheckBoxFR2.Location = New System.Drawing.Point(17, 99)
        Me.CheckBoxFR2.Name = "CheckBoxFR2"
        Me.CheckBoxFR2.Size = New System.Drawing.Size(93, 20)
        Me.CheckBoxFR2.TabIndex = 6
        Me.CheckBoxFR2.Text = "Find Partial"
        Me.CheckBoxFR2.UseVisualStyleBackColor = True
        '
        'CheckBoxFR1
        '
        Me.CheckBoxFR1.AutoSize = True
        Me.CheckBoxFR1.Location = New System.Drawing.Point(16, 99)
        Me.CheckBoxFR1.Name = "CheckBoxFR1"
        Me.CheckBoxFR1.Size = New System.Drawing.Size(70, 20)
        Me.CheckBoxFR1.TabIndex = 6
        Me.CheckBoxFR1.Text = "Find All"
        Me.CheckBoxFR1.UseVisualStyleBackColor = True
        '
        'CheckBoxFR7
        '
        Me.CheckBoxFR7.AutoSize = True
        Me.CheckBoxFR7.Location = New System.Drawing.Point(219, 130)
        Me.CheckBoxFR7.Name = "CheckBoxFR7"
        Me.CheckBoxFR7.Size = New System.Drawing.Size(79, 20)
        Me.CheckBoxFR7.TabIndex = 9
        Me.CheckBoxFR7.Text = "Tone L/O"
        Me.CheckBoxFR7.UseVisualStyleBackColor = True
        '
        'ComboBoxFR6
        '
        Me.ComboBoxFR6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFR6.Location = New System.Drawing.Point(17, 128)
        Me.ComboBoxFR6.Name = "ComboBoxFR6"
        Me.ComboBoxFR6.Size = New System.Drawing.Size(191, 24)
        Me.ComboBoxFR6.TabIndex = 10
        '
        'ComboBoxFR5
        '
        Me.ComboBoxFR5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFR5.Location = New System.Drawing.Point(16, 128)
        Me.ComboBoxFR5.Name = "ComboBoxFR5"
        Me.ComboBoxFR5.Size = New System.Drawing.Size(191, 24)
        Me.ComboBoxFR5.TabIndex = 52
        '
        'CheckBoxFR8
        '
        Me.CheckBoxFR8.AutoSize = True
        Me.CheckBoxFR8.Location = New System.Drawing.Point(202, 77)
        Me.CheckBoxFR8.Name = "CheckBoxFR8"
        Me.CheckBoxFR8.Size = New System.Drawing.Size(79, 20)
        Me.CheckBoxFR8.TabIndex = 7
        Me.CheckBoxFR8.Text = "Tone L/O"
        Me.CheckBoxFR8.UseVisualStyleBackColor = True
        '
        'ComboBoxFR8
        '
        Me.ComboBoxFR8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFR8.Location = New System.Drawing.Point(0, 72)
        Me.ComboBoxFR8.Name = "ComboBoxFR8"
        Me.ComboBoxFR8.Size = New System.Drawing.Size(191, 24)
        Me.ComboBoxFR8.TabIndex = 5
        '
        'ComboBoxFR7
        '
        Me.ComboBoxFR7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFR7.Location = New System.Drawing.Point(0, 75)
        Me.ComboBoxFR7.Name = "ComboBoxFR7"
        Me.ComboBoxFR7.Size = New System.Drawing.Size(191, 24)
        Me.ComboBoxFR7.TabIndex = 6
        '
        'ComboBoxFR1
        '
        Me.ComboBoxFR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFR1.FormattingEnabled = True
        Me.ComboBoxFR1.Items.AddRange(New Object() {"All Conv. Channels", "All Trunk Channels"})
        Me.ComboBoxFR1.Location = New System.Drawing.Point(16, 16)
        Me.ComboBoxFR1.Name = "ComboBoxFR1"
        Me.ComboBoxFR1.Size = New System.Drawing.Size(205, 24)
        Me.ComboBoxFR1.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.AutoSize = True
        Me.Button2.Location = New System.Drawing.Point(18, 508)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(174, 26)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Collapse All Nodes"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(507, 15)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(642, 492)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LabelSP9)
        Me.TabPage1.Controls.Add(Me.LabelSP8)
        Me.TabPage1.Controls.Add(Me.LabelSP2)
        Me.TabPage1.Controls.Add(Me.CheckBoxSP5)
        Me.TabPage1.Controls.Add(Me.CheckBoxSP9)
        Me.TabPage1.Controls.Add(Me.CheckBoxSP8)
        Me.TabPage1.Controls.Add(Me.LabelSP1)
        Me.TabPage1.Controls.Add(Me.CheckBoxSP7)
        Me.TabPage1.Controls.Add(Me.CheckBoxSP6)
        Me.TabPage1.Controls.Add(Me.CheckBoxSP4)
        Me.TabPage1.Controls.Add(Me.CheckBoxSP3)
        Me.TabPage1.Controls.Add(Me.LabelSP4)
        Me.TabPage1.Controls.Add(Me.LabelSP3)
        Me.TabPage1.Controls.Add(Me.ButtonSP2)
        Me.TabPage1.Controls.Add(Me.LabelSP13)
        Me.TabPage1.Controls.Add(Me.LabelSP11)
        Me.TabPage1.Controls.Add(Me.LabelSP7)
        Me.TabPage1.Controls.Add(Me.LabelSP5)
        Me.TabPage1.Controls.Add(Me.LabelSP10)
        Me.TabPage1.Controls.Add(Me.LabelSP12)
        Me.TabPage1.Controls.Add(Me.LabelSP6)
        Me.TabPage1.Controls.Add(Me.ComboBoxSP3)
        Me.TabPage1.Controls.Add(Me.CheckBoxSP2)
        Me.TabPage1.Controls.Add(Me.ButtonSP1)
        Me.TabPage1.Controls.Add(Me.CheckBoxSP1)
        Me.TabPage1.Controls.Add(Me.ComboBoxSP1)
        Me.TabPage1.Controls.Add(Me.ComboBoxSP2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(634, 463)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "System Parameters"
        '
        'LabelSP9
        '
        Me.LabelSP9.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSP9.Location = New System.Drawing.Point(138, 299)
        Me.LabelSP9.Name = "LabelSP9"
        Me.LabelSP9.Size = New System.Drawing.Size(163, 19)
        Me.LabelSP9.TabIndex = 22
        '
        'LabelSP8
        '
        Me.LabelSP8.AutoSize = True
        Me.LabelSP8.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP8.Location = New System.Drawing.Point(16, 299)
        Me.LabelSP8.Name = "LabelSP8"
        Me.LabelSP8.Size = New System.Drawing.Size(88, 16)
        Me.LabelSP8.TabIndex = 21
        Me.LabelSP8.Text = "Trunking Type"
        '
        'LabelSP2
        '
        Me.LabelSP2.AutoSize = True
        Me.LabelSP2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP2.ForeColor = System.Drawing.Color.Blue
        Me.LabelSP2.Location = New System.Drawing.Point(369, 30)
        Me.LabelSP2.Name = "LabelSP2"
        Me.LabelSP2.Size = New System.Drawing.Size(250, 16)
        Me.LabelSP2.TabIndex = 6
        Me.LabelSP2.Text = "Unchecked types excluded from changing"
        '
        'CheckBoxSP5
        '
        Me.CheckBoxSP5.AutoSize = True
        Me.CheckBoxSP5.Location = New System.Drawing.Point(271, 109)
        Me.CheckBoxSP5.Name = "CheckBoxSP5"
        Me.CheckBoxSP5.Size = New System.Drawing.Size(49, 20)
        Me.CheckBoxSP5.TabIndex = 9
        Me.CheckBoxSP5.Text = "LTR"
        Me.CheckBoxSP5.UseVisualStyleBackColor = True
        '
        'CheckBoxSP9
        '
        Me.CheckBoxSP9.AutoSize = True
        Me.CheckBoxSP9.Location = New System.Drawing.Point(425, 109)
        Me.CheckBoxSP9.Name = "CheckBoxSP9"
        Me.CheckBoxSP9.Size = New System.Drawing.Size(50, 20)
        Me.CheckBoxSP9.TabIndex = 13
        Me.CheckBoxSP9.Text = "P25"
        Me.CheckBoxSP9.UseVisualStyleBackColor = True
        '
        'CheckBoxSP8
        '
        Me.CheckBoxSP8.AutoSize = True
        Me.CheckBoxSP8.Location = New System.Drawing.Point(425, 81)
        Me.CheckBoxSP8.Name = "CheckBoxSP8"
        Me.CheckBoxSP8.Size = New System.Drawing.Size(61, 20)
        Me.CheckBoxSP8.TabIndex = 12
        Me.CheckBoxSP8.Text = "NXDN"
        Me.CheckBoxSP8.UseVisualStyleBackColor = True
        '
        'LabelSP1
        '
        Me.LabelSP1.AutoSize = True
        Me.LabelSP1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP1.Location = New System.Drawing.Point(268, 30)
        Me.LabelSP1.Name = "LabelSP1"
        Me.LabelSP1.Size = New System.Drawing.Size(95, 16)
        Me.LabelSP1.TabIndex = 5
        Me.LabelSP1.Text = "Trunking Types"
        '
        'CheckBoxSP7
        '
        Me.CheckBoxSP7.AutoSize = True
        Me.CheckBoxSP7.Location = New System.Drawing.Point(425, 53)
        Me.CheckBoxSP7.Name = "CheckBoxSP7"
        Me.CheckBoxSP7.Size = New System.Drawing.Size(91, 20)
        Me.CheckBoxSP7.TabIndex = 11
        Me.CheckBoxSP7.Text = "MotoTRBO"
        Me.CheckBoxSP7.UseVisualStyleBackColor = True
        '
        'CheckBoxSP6
        '
        Me.CheckBoxSP6.AutoSize = True
        Me.CheckBoxSP6.Location = New System.Drawing.Point(271, 135)
        Me.CheckBoxSP6.Name = "CheckBoxSP6"
        Me.CheckBoxSP6.Size = New System.Drawing.Size(77, 20)
        Me.CheckBoxSP6.TabIndex = 10
        Me.CheckBoxSP6.Text = "Motorola"
        Me.CheckBoxSP6.UseVisualStyleBackColor = True
        '
        'CheckBoxSP4
        '
        Me.CheckBoxSP4.AutoSize = True
        Me.CheckBoxSP4.Location = New System.Drawing.Point(271, 81)
        Me.CheckBoxSP4.Name = "CheckBoxSP4"
        Me.CheckBoxSP4.Size = New System.Drawing.Size(72, 20)
        Me.CheckBoxSP4.TabIndex = 8
        Me.CheckBoxSP4.Text = "EDACS"
        Me.CheckBoxSP4.UseVisualStyleBackColor = True
        '
        'CheckBoxSP3
        '
        Me.CheckBoxSP3.AutoSize = True
        Me.CheckBoxSP3.Location = New System.Drawing.Point(271, 53)
        Me.CheckBoxSP3.Name = "CheckBoxSP3"
        Me.CheckBoxSP3.Size = New System.Drawing.Size(149, 20)
        Me.CheckBoxSP3.TabIndex = 7
        Me.CheckBoxSP3.Text = "DMR One Frequency"
        Me.CheckBoxSP3.UseVisualStyleBackColor = True
        '
        'LabelSP4
        '
        Me.LabelSP4.AutoSize = True
        Me.LabelSP4.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP4.Location = New System.Drawing.Point(286, 214)
        Me.LabelSP4.Name = "LabelSP4"
        Me.LabelSP4.Size = New System.Drawing.Size(231, 16)
        Me.LabelSP4.TabIndex = 17
        Me.LabelSP4.Text = "For setting the Avoids on the computer"
        '
        'LabelSP3
        '
        Me.LabelSP3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSP3.Location = New System.Drawing.Point(16, 187)
        Me.LabelSP3.Name = "LabelSP3"
        Me.LabelSP3.Size = New System.Drawing.Size(600, 19)
        Me.LabelSP3.TabIndex = 15
        '
        'ButtonSP2
        '
        Me.ButtonSP2.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSP2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonSP2.Location = New System.Drawing.Point(16, 209)
        Me.ButtonSP2.Name = "ButtonSP2"
        Me.ButtonSP2.Size = New System.Drawing.Size(253, 26)
        Me.ButtonSP2.TabIndex = 16
        Me.ButtonSP2.Text = "Sentinel profile.cfg File Location"
        Me.ButtonSP2.UseVisualStyleBackColor = True
        '
        'LabelSP13
        '
        Me.LabelSP13.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSP13.Location = New System.Drawing.Point(138, 355)
        Me.LabelSP13.Name = "LabelSP13"
        Me.LabelSP13.Size = New System.Drawing.Size(163, 19)
        Me.LabelSP13.TabIndex = 26
        '
        'LabelSP11
        '
        Me.LabelSP11.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSP11.Location = New System.Drawing.Point(138, 327)
        Me.LabelSP11.Name = "LabelSP11"
        Me.LabelSP11.Size = New System.Drawing.Size(163, 19)
        Me.LabelSP11.TabIndex = 24
        '
        'LabelSP7
        '
        Me.LabelSP7.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSP7.Location = New System.Drawing.Point(138, 269)
        Me.LabelSP7.Name = "LabelSP7"
        Me.LabelSP7.Size = New System.Drawing.Size(479, 19)
        Me.LabelSP7.TabIndex = 20
        '
        'LabelSP5
        '
        Me.LabelSP5.AutoSize = True
        Me.LabelSP5.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP5.Location = New System.Drawing.Point(138, 246)
        Me.LabelSP5.Name = "LabelSP5"
        Me.LabelSP5.Size = New System.Drawing.Size(108, 16)
        Me.LabelSP5.TabIndex = 18
        Me.LabelSP5.Text = "Selected System"
        '
        'LabelSP10
        '
        Me.LabelSP10.AutoSize = True
        Me.LabelSP10.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP10.Location = New System.Drawing.Point(16, 327)
        Me.LabelSP10.Name = "LabelSP10"
        Me.LabelSP10.Size = New System.Drawing.Size(65, 16)
        Me.LabelSP10.TabIndex = 23
        Me.LabelSP10.Text = "ID Search"
        '
        'LabelSP12
        '
        Me.LabelSP12.AutoSize = True
        Me.LabelSP12.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP12.Location = New System.Drawing.Point(16, 355)
        Me.LabelSP12.Name = "LabelSP12"
        Me.LabelSP12.Size = New System.Drawing.Size(39, 16)
        Me.LabelSP12.TabIndex = 25
        Me.LabelSP12.Text = "Avoid"
        '
        'LabelSP6
        '
        Me.LabelSP6.AutoSize = True
        Me.LabelSP6.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSP6.Location = New System.Drawing.Point(16, 271)
        Me.LabelSP6.Name = "LabelSP6"
        Me.LabelSP6.Size = New System.Drawing.Size(91, 16)
        Me.LabelSP6.TabIndex = 19
        Me.LabelSP6.Text = "System Name"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ButtonTT1)
        Me.TabPage2.Controls.Add(Me.ComboBoxTT1)
        Me.TabPage2.Controls.Add(Me.RadioButtonTT4)
        Me.TabPage2.Controls.Add(Me.RadioButtonTT2)
        Me.TabPage2.Controls.Add(Me.RadioButtonTT1)
        Me.TabPage2.Controls.Add(Me.RadioButtonTT3)
        Me.TabPage2.Controls.Add(Me.RadioButtonTT5)
        Me.TabPage2.Controls.Add(Me.RadioButtonTT6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(634, 463)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Text Tags"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.CheckBoxCP1)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP2)
        Me.TabPage3.Controls.Add(Me.LabelCP5)
        Me.TabPage3.Controls.Add(Me.LabelCP4)
        Me.TabPage3.Controls.Add(Me.LabelCP27)
        Me.TabPage3.Controls.Add(Me.LabelCP25)
        Me.TabPage3.Controls.Add(Me.LabelCP23)
        Me.TabPage3.Controls.Add(Me.LabelCP21)
        Me.TabPage3.Controls.Add(Me.LabelCP19)
        Me.TabPage3.Controls.Add(Me.LabelCP17)
        Me.TabPage3.Controls.Add(Me.LabelCP15)
        Me.TabPage3.Controls.Add(Me.LabelCP13)
        Me.TabPage3.Controls.Add(Me.LabelCP11)
        Me.TabPage3.Controls.Add(Me.LabelCP9)
        Me.TabPage3.Controls.Add(Me.LabelCP7)
        Me.TabPage3.Controls.Add(Me.LabelCP3)
        Me.TabPage3.Controls.Add(Me.LabelCP1)
        Me.TabPage3.Controls.Add(Me.LabelCP6)
        Me.TabPage3.Controls.Add(Me.LabelCP20)
        Me.TabPage3.Controls.Add(Me.LabelCP24)
        Me.TabPage3.Controls.Add(Me.LabelCP22)
        Me.TabPage3.Controls.Add(Me.LabelCP18)
        Me.TabPage3.Controls.Add(Me.LabelCP16)
        Me.TabPage3.Controls.Add(Me.LabelCP10)
        Me.TabPage3.Controls.Add(Me.LabelCP14)
        Me.TabPage3.Controls.Add(Me.LabelCP12)
        Me.TabPage3.Controls.Add(Me.LabelCP26)
        Me.TabPage3.Controls.Add(Me.LabelCP8)
        Me.TabPage3.Controls.Add(Me.LabelCP2)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP4)
        Me.TabPage3.Controls.Add(Me.CheckBoxCP3)
        Me.TabPage3.Controls.Add(Me.ButtonCP1)
        Me.TabPage3.Controls.Add(Me.CheckBoxCP5)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP10)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP6)
        Me.TabPage3.Controls.Add(Me.CheckBoxCP10)
        Me.TabPage3.Controls.Add(Me.CheckBoxCP2)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP11)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP3)
        Me.TabPage3.Controls.Add(Me.CheckBoxCP9)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP1)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP9)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP8)
        Me.TabPage3.Controls.Add(Me.CheckBoxCP4)
        Me.TabPage3.Controls.Add(Me.CheckBoxCP8)
        Me.TabPage3.Controls.Add(Me.CheckBoxCP6)
        Me.TabPage3.Controls.Add(Me.CheckBoxCP7)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP12)
        Me.TabPage3.Controls.Add(Me.CheckBoxCP11)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP5)
        Me.TabPage3.Controls.Add(Me.ComboBoxCP7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(634, 463)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Channel Parameters"
        '
        'CheckBoxCP1
        '
        Me.CheckBoxCP1.AutoSize = True
        Me.CheckBoxCP1.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxCP1.Location = New System.Drawing.Point(16, 60)
        Me.CheckBoxCP1.Name = "CheckBoxCP1"
        Me.CheckBoxCP1.Size = New System.Drawing.Size(58, 20)
        Me.CheckBoxCP1.TabIndex = 1
        Me.CheckBoxCP1.Text = "Avoid"
        Me.CheckBoxCP1.UseVisualStyleBackColor = False
        '
        'ComboBoxCP2
        '
        Me.ComboBoxCP2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCP2.FormattingEnabled = True
        Me.ComboBoxCP2.Location = New System.Drawing.Point(127, 57)
        Me.ComboBoxCP2.Name = "ComboBoxCP2"
        Me.ComboBoxCP2.Size = New System.Drawing.Size(125, 24)
        Me.ComboBoxCP2.TabIndex = 2
        '
        'LabelCP5
        '
        Me.LabelCP5.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP5.Location = New System.Drawing.Point(138, 289)
        Me.LabelCP5.Name = "LabelCP5"
        Me.LabelCP5.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP5.TabIndex = 27
        '
        'LabelCP4
        '
        Me.LabelCP4.AutoSize = True
        Me.LabelCP4.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP4.Location = New System.Drawing.Point(16, 289)
        Me.LabelCP4.Name = "LabelCP4"
        Me.LabelCP4.Size = New System.Drawing.Size(39, 16)
        Me.LabelCP4.TabIndex = 26
        Me.LabelCP4.Text = "Avoid"
        '
        'LabelCP27
        '
        Me.LabelCP27.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP27.Location = New System.Drawing.Point(453, 429)
        Me.LabelCP27.Name = "LabelCP27"
        Me.LabelCP27.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP27.TabIndex = 49
        '
        'LabelCP25
        '
        Me.LabelCP25.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP25.Location = New System.Drawing.Point(453, 401)
        Me.LabelCP25.Name = "LabelCP25"
        Me.LabelCP25.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP25.TabIndex = 47
        '
        'LabelCP23
        '
        Me.LabelCP23.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP23.Location = New System.Drawing.Point(453, 373)
        Me.LabelCP23.Name = "LabelCP23"
        Me.LabelCP23.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP23.TabIndex = 45
        '
        'LabelCP21
        '
        Me.LabelCP21.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP21.Location = New System.Drawing.Point(453, 345)
        Me.LabelCP21.Name = "LabelCP21"
        Me.LabelCP21.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP21.TabIndex = 43
        '
        'LabelCP19
        '
        Me.LabelCP19.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP19.Location = New System.Drawing.Point(453, 317)
        Me.LabelCP19.Name = "LabelCP19"
        Me.LabelCP19.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP19.TabIndex = 41
        '
        'LabelCP17
        '
        Me.LabelCP17.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP17.Location = New System.Drawing.Point(453, 289)
        Me.LabelCP17.Name = "LabelCP17"
        Me.LabelCP17.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP17.TabIndex = 39
        '
        'LabelCP15
        '
        Me.LabelCP15.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP15.Location = New System.Drawing.Point(138, 429)
        Me.LabelCP15.Name = "LabelCP15"
        Me.LabelCP15.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP15.TabIndex = 37
        '
        'LabelCP13
        '
        Me.LabelCP13.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP13.Location = New System.Drawing.Point(138, 401)
        Me.LabelCP13.Name = "LabelCP13"
        Me.LabelCP13.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP13.TabIndex = 35
        '
        'LabelCP11
        '
        Me.LabelCP11.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP11.Location = New System.Drawing.Point(138, 373)
        Me.LabelCP11.Name = "LabelCP11"
        Me.LabelCP11.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP11.TabIndex = 33
        '
        'LabelCP9
        '
        Me.LabelCP9.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP9.Location = New System.Drawing.Point(138, 345)
        Me.LabelCP9.Name = "LabelCP9"
        Me.LabelCP9.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP9.TabIndex = 31
        '
        'LabelCP7
        '
        Me.LabelCP7.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP7.Location = New System.Drawing.Point(138, 317)
        Me.LabelCP7.Name = "LabelCP7"
        Me.LabelCP7.Size = New System.Drawing.Size(163, 19)
        Me.LabelCP7.TabIndex = 29
        '
        'LabelCP3
        '
        Me.LabelCP3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCP3.Location = New System.Drawing.Point(138, 259)
        Me.LabelCP3.Name = "LabelCP3"
        Me.LabelCP3.Size = New System.Drawing.Size(479, 19)
        Me.LabelCP3.TabIndex = 25
        '
        'LabelCP1
        '
        Me.LabelCP1.AutoSize = True
        Me.LabelCP1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP1.Location = New System.Drawing.Point(138, 236)
        Me.LabelCP1.Name = "LabelCP1"
        Me.LabelCP1.Size = New System.Drawing.Size(110, 16)
        Me.LabelCP1.TabIndex = 23
        Me.LabelCP1.Text = "Selected Channel"
        '
        'LabelCP6
        '
        Me.LabelCP6.AutoSize = True
        Me.LabelCP6.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP6.Location = New System.Drawing.Point(16, 317)
        Me.LabelCP6.Name = "LabelCP6"
        Me.LabelCP6.Size = New System.Drawing.Size(102, 16)
        Me.LabelCP6.TabIndex = 28
        Me.LabelCP6.Text = "Frequency/TGID"
        '
        'LabelCP20
        '
        Me.LabelCP20.AutoSize = True
        Me.LabelCP20.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP20.Location = New System.Drawing.Point(326, 345)
        Me.LabelCP20.Name = "LabelCP20"
        Me.LabelCP20.Size = New System.Drawing.Size(68, 16)
        Me.LabelCP20.TabIndex = 42
        Me.LabelCP20.Text = "Alert Level"
        '
        'LabelCP24
        '
        Me.LabelCP24.AutoSize = True
        Me.LabelCP24.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP24.Location = New System.Drawing.Point(326, 401)
        Me.LabelCP24.Name = "LabelCP24"
        Me.LabelCP24.Size = New System.Drawing.Size(81, 16)
        Me.LabelCP24.TabIndex = 46
        Me.LabelCP24.Text = "Alert Pattern"
        '
        'LabelCP22
        '
        Me.LabelCP22.AutoSize = True
        Me.LabelCP22.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP22.Location = New System.Drawing.Point(326, 373)
        Me.LabelCP22.Name = "LabelCP22"
        Me.LabelCP22.Size = New System.Drawing.Size(69, 16)
        Me.LabelCP22.TabIndex = 44
        Me.LabelCP22.Text = "Alert Color"
        '
        'LabelCP18
        '
        Me.LabelCP18.AutoSize = True
        Me.LabelCP18.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP18.Location = New System.Drawing.Point(326, 317)
        Me.LabelCP18.Name = "LabelCP18"
        Me.LabelCP18.Size = New System.Drawing.Size(66, 16)
        Me.LabelCP18.TabIndex = 40
        Me.LabelCP18.Text = "Alert Tone"
        '
        'LabelCP16
        '
        Me.LabelCP16.AutoSize = True
        Me.LabelCP16.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP16.Location = New System.Drawing.Point(326, 289)
        Me.LabelCP16.Name = "LabelCP16"
        Me.LabelCP16.Size = New System.Drawing.Size(41, 16)
        Me.LabelCP16.TabIndex = 38
        Me.LabelCP16.Text = "Delay"
        '
        'LabelCP10
        '
        Me.LabelCP10.AutoSize = True
        Me.LabelCP10.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP10.Location = New System.Drawing.Point(16, 373)
        Me.LabelCP10.Name = "LabelCP10"
        Me.LabelCP10.Size = New System.Drawing.Size(72, 16)
        Me.LabelCP10.TabIndex = 32
        Me.LabelCP10.Text = "Audio Type"
        '
        'LabelCP14
        '
        Me.LabelCP14.AutoSize = True
        Me.LabelCP14.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP14.Location = New System.Drawing.Point(16, 429)
        Me.LabelCP14.Name = "LabelCP14"
        Me.LabelCP14.Size = New System.Drawing.Size(74, 16)
        Me.LabelCP14.TabIndex = 36
        Me.LabelCP14.Text = "Attenuation"
        '
        'LabelCP12
        '
        Me.LabelCP12.AutoSize = True
        Me.LabelCP12.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP12.Location = New System.Drawing.Point(16, 401)
        Me.LabelCP12.Name = "LabelCP12"
        Me.LabelCP12.Size = New System.Drawing.Size(81, 16)
        Me.LabelCP12.TabIndex = 34
        Me.LabelCP12.Text = "Service Type"
        '
        'LabelCP26
        '
        Me.LabelCP26.AutoSize = True
        Me.LabelCP26.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP26.Location = New System.Drawing.Point(326, 429)
        Me.LabelCP26.Name = "LabelCP26"
        Me.LabelCP26.Size = New System.Drawing.Size(89, 16)
        Me.LabelCP26.TabIndex = 48
        Me.LabelCP26.Text = "Volume Offset"
        '
        'LabelCP8
        '
        Me.LabelCP8.AutoSize = True
        Me.LabelCP8.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP8.Location = New System.Drawing.Point(16, 345)
        Me.LabelCP8.Name = "LabelCP8"
        Me.LabelCP8.Size = New System.Drawing.Size(71, 16)
        Me.LabelCP8.TabIndex = 30
        Me.LabelCP8.Text = "Modulation"
        '
        'LabelCP2
        '
        Me.LabelCP2.AutoSize = True
        Me.LabelCP2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCP2.Location = New System.Drawing.Point(16, 261)
        Me.LabelCP2.Name = "LabelCP2"
        Me.LabelCP2.Size = New System.Drawing.Size(93, 16)
        Me.LabelCP2.TabIndex = 24
        Me.LabelCP2.Text = "Channel Name"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LabelFR102)
        Me.TabPage4.Controls.Add(Me.LabelFR52)
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.Controls.Add(Me.LabelFR113)
        Me.TabPage4.Controls.Add(Me.LabelFR112)
        Me.TabPage4.Controls.Add(Me.LabelFR111)
        Me.TabPage4.Controls.Add(Me.LabelFR110)
        Me.TabPage4.Controls.Add(Me.LabelFR109)
        Me.TabPage4.Controls.Add(Me.LabelFR108)
        Me.TabPage4.Controls.Add(Me.LabelFR107)
        Me.TabPage4.Controls.Add(Me.LabelFR106)
        Me.TabPage4.Controls.Add(Me.LabelFR105)
        Me.TabPage4.Controls.Add(Me.LabelFR104)
        Me.TabPage4.Controls.Add(Me.LabelFR103)
        Me.TabPage4.Controls.Add(Me.LabelFR101)
        Me.TabPage4.Controls.Add(Me.LabelFR11)
        Me.TabPage4.Controls.Add(Me.ButtonFR1)
        Me.TabPage4.Controls.Add(Me.LabelFR53)
        Me.TabPage4.Controls.Add(Me.LabelFR60)
        Me.TabPage4.Controls.Add(Me.ComboBoxFR1)
        Me.TabPage4.Controls.Add(Me.LabelFR5)
        Me.TabPage4.Controls.Add(Me.LabelFR62)
        Me.TabPage4.Controls.Add(Me.ButtonFR3)
        Me.TabPage4.Controls.Add(Me.LabelFR61)
        Me.TabPage4.Controls.Add(Me.ButtonFR2)
        Me.TabPage4.Controls.Add(Me.LabelFR59)
        Me.TabPage4.Controls.Add(Me.ButtonFR4)
        Me.TabPage4.Controls.Add(Me.LabelFR58)
        Me.TabPage4.Controls.Add(Me.LabelFR55)
        Me.TabPage4.Controls.Add(Me.LabelFR57)
        Me.TabPage4.Controls.Add(Me.CheckBoxFR7)
        Me.TabPage4.Controls.Add(Me.LabelFR56)
        Me.TabPage4.Controls.Add(Me.CheckBoxFR1)
        Me.TabPage4.Controls.Add(Me.LabelFR4)
        Me.TabPage4.Controls.Add(Me.LabelFR63)
        Me.TabPage4.Controls.Add(Me.CheckBoxFR2)
        Me.TabPage4.Controls.Add(Me.LabelFR54)
        Me.TabPage4.Controls.Add(Me.ComboBoxFR3)
        Me.TabPage4.Controls.Add(Me.LabelFR51)
        Me.TabPage4.Controls.Add(Me.CheckBoxFR5)
        Me.TabPage4.Controls.Add(Me.LabelFR2)
        Me.TabPage4.Controls.Add(Me.CheckBoxFR4)
        Me.TabPage4.Controls.Add(Me.ComboBoxFR2)
        Me.TabPage4.Controls.Add(Me.LabelFR1)
        Me.TabPage4.Controls.Add(Me.ComboBoxFR6)
        Me.TabPage4.Controls.Add(Me.ComboBoxFR5)
        Me.TabPage4.Controls.Add(Me.CheckBoxFR9)
        Me.TabPage4.Controls.Add(Me.TextBoxFR1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(634, 463)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Find && Replace"
        '
        'LabelFR102
        '
        Me.LabelFR102.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR102.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR102.Location = New System.Drawing.Point(138, 289)
        Me.LabelFR102.Name = "LabelFR102"
        Me.LabelFR102.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR102.TabIndex = 19
        '
        'LabelFR52
        '
        Me.LabelFR52.AutoSize = True
        Me.LabelFR52.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR52.Location = New System.Drawing.Point(16, 289)
        Me.LabelFR52.Name = "LabelFR52"
        Me.LabelFR52.Size = New System.Drawing.Size(39, 16)
        Me.LabelFR52.TabIndex = 18
        Me.LabelFR52.Text = "Avoid"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CheckBoxFR6)
        Me.Panel1.Controls.Add(Me.TextBoxFR2)
        Me.Panel1.Controls.Add(Me.LabelFR3)
        Me.Panel1.Controls.Add(Me.CheckBoxFR3)
        Me.Panel1.Controls.Add(Me.ComboBoxFR4)
        Me.Panel1.Controls.Add(Me.CheckBoxFR8)
        Me.Panel1.Controls.Add(Me.ComboBoxFR8)
        Me.Panel1.Controls.Add(Me.ComboBoxFR7)
        Me.Panel1.Controls.Add(Me.LabelFR6)
        Me.Panel1.Location = New System.Drawing.Point(333, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 108)
        Me.Panel1.TabIndex = 0
        '
        'TextBoxFR2
        '
        Me.TextBoxFR2.Location = New System.Drawing.Point(0, 18)
        Me.TextBoxFR2.MaxLength = 0
        Me.TextBoxFR2.Name = "TextBoxFR2"
        Me.TextBoxFR2.Size = New System.Drawing.Size(250, 22)
        Me.TextBoxFR2.TabIndex = 7
        '
        'LabelFR113
        '
        Me.LabelFR113.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR113.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR113.Location = New System.Drawing.Point(453, 429)
        Me.LabelFR113.Name = "LabelFR113"
        Me.LabelFR113.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR113.TabIndex = 41
        '
        'LabelFR112
        '
        Me.LabelFR112.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR112.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR112.Location = New System.Drawing.Point(453, 401)
        Me.LabelFR112.Name = "LabelFR112"
        Me.LabelFR112.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR112.TabIndex = 39
        '
        'LabelFR111
        '
        Me.LabelFR111.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR111.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR111.Location = New System.Drawing.Point(453, 373)
        Me.LabelFR111.Name = "LabelFR111"
        Me.LabelFR111.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR111.TabIndex = 37
        '
        'LabelFR110
        '
        Me.LabelFR110.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR110.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR110.Location = New System.Drawing.Point(453, 345)
        Me.LabelFR110.Name = "LabelFR110"
        Me.LabelFR110.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR110.TabIndex = 35
        '
        'LabelFR109
        '
        Me.LabelFR109.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR109.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR109.Location = New System.Drawing.Point(453, 317)
        Me.LabelFR109.Name = "LabelFR109"
        Me.LabelFR109.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR109.TabIndex = 33
        '
        'LabelFR108
        '
        Me.LabelFR108.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR108.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR108.Location = New System.Drawing.Point(453, 289)
        Me.LabelFR108.Name = "LabelFR108"
        Me.LabelFR108.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR108.TabIndex = 31
        '
        'LabelFR107
        '
        Me.LabelFR107.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR107.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR107.Location = New System.Drawing.Point(138, 429)
        Me.LabelFR107.Name = "LabelFR107"
        Me.LabelFR107.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR107.TabIndex = 29
        '
        'LabelFR106
        '
        Me.LabelFR106.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR106.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR106.Location = New System.Drawing.Point(138, 401)
        Me.LabelFR106.Name = "LabelFR106"
        Me.LabelFR106.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR106.TabIndex = 27
        '
        'LabelFR105
        '
        Me.LabelFR105.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR105.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR105.Location = New System.Drawing.Point(138, 373)
        Me.LabelFR105.Name = "LabelFR105"
        Me.LabelFR105.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR105.TabIndex = 25
        '
        'LabelFR104
        '
        Me.LabelFR104.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR104.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR104.Location = New System.Drawing.Point(138, 345)
        Me.LabelFR104.Name = "LabelFR104"
        Me.LabelFR104.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR104.TabIndex = 23
        '
        'LabelFR103
        '
        Me.LabelFR103.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR103.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR103.Location = New System.Drawing.Point(138, 317)
        Me.LabelFR103.Name = "LabelFR103"
        Me.LabelFR103.Size = New System.Drawing.Size(163, 19)
        Me.LabelFR103.TabIndex = 21
        '
        'LabelFR101
        '
        Me.LabelFR101.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR101.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFR101.Location = New System.Drawing.Point(138, 259)
        Me.LabelFR101.Name = "LabelFR101"
        Me.LabelFR101.Size = New System.Drawing.Size(479, 19)
        Me.LabelFR101.TabIndex = 17
        '
        'LabelFR11
        '
        Me.LabelFR11.AutoSize = True
        Me.LabelFR11.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR11.Location = New System.Drawing.Point(138, 236)
        Me.LabelFR11.Name = "LabelFR11"
        Me.LabelFR11.Size = New System.Drawing.Size(158, 16)
        Me.LabelFR11.TabIndex = 15
        Me.LabelFR11.Text = "Selected / Found Channel"
        '
        'LabelFR53
        '
        Me.LabelFR53.AutoSize = True
        Me.LabelFR53.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR53.Location = New System.Drawing.Point(16, 317)
        Me.LabelFR53.Name = "LabelFR53"
        Me.LabelFR53.Size = New System.Drawing.Size(102, 16)
        Me.LabelFR53.TabIndex = 20
        Me.LabelFR53.Text = "Frequency/TGID"
        '
        'LabelFR60
        '
        Me.LabelFR60.AutoSize = True
        Me.LabelFR60.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR60.Location = New System.Drawing.Point(326, 345)
        Me.LabelFR60.Name = "LabelFR60"
        Me.LabelFR60.Size = New System.Drawing.Size(68, 16)
        Me.LabelFR60.TabIndex = 34
        Me.LabelFR60.Text = "Alert Level"
        '
        'LabelFR62
        '
        Me.LabelFR62.AutoSize = True
        Me.LabelFR62.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR62.Location = New System.Drawing.Point(326, 401)
        Me.LabelFR62.Name = "LabelFR62"
        Me.LabelFR62.Size = New System.Drawing.Size(81, 16)
        Me.LabelFR62.TabIndex = 38
        Me.LabelFR62.Text = "Alert Pattern"
        '
        'LabelFR61
        '
        Me.LabelFR61.AutoSize = True
        Me.LabelFR61.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR61.Location = New System.Drawing.Point(326, 373)
        Me.LabelFR61.Name = "LabelFR61"
        Me.LabelFR61.Size = New System.Drawing.Size(69, 16)
        Me.LabelFR61.TabIndex = 36
        Me.LabelFR61.Text = "Alert Color"
        '
        'LabelFR59
        '
        Me.LabelFR59.AutoSize = True
        Me.LabelFR59.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR59.Location = New System.Drawing.Point(326, 317)
        Me.LabelFR59.Name = "LabelFR59"
        Me.LabelFR59.Size = New System.Drawing.Size(66, 16)
        Me.LabelFR59.TabIndex = 32
        Me.LabelFR59.Text = "Alert Tone"
        '
        'LabelFR58
        '
        Me.LabelFR58.AutoSize = True
        Me.LabelFR58.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR58.Location = New System.Drawing.Point(326, 289)
        Me.LabelFR58.Name = "LabelFR58"
        Me.LabelFR58.Size = New System.Drawing.Size(41, 16)
        Me.LabelFR58.TabIndex = 30
        Me.LabelFR58.Text = "Delay"
        '
        'LabelFR55
        '
        Me.LabelFR55.AutoSize = True
        Me.LabelFR55.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR55.Location = New System.Drawing.Point(16, 373)
        Me.LabelFR55.Name = "LabelFR55"
        Me.LabelFR55.Size = New System.Drawing.Size(72, 16)
        Me.LabelFR55.TabIndex = 24
        Me.LabelFR55.Text = "Audio Type"
        '
        'LabelFR57
        '
        Me.LabelFR57.AutoSize = True
        Me.LabelFR57.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR57.Location = New System.Drawing.Point(16, 429)
        Me.LabelFR57.Name = "LabelFR57"
        Me.LabelFR57.Size = New System.Drawing.Size(74, 16)
        Me.LabelFR57.TabIndex = 28
        Me.LabelFR57.Text = "Attenuation"
        '
        'LabelFR56
        '
        Me.LabelFR56.AutoSize = True
        Me.LabelFR56.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR56.Location = New System.Drawing.Point(16, 401)
        Me.LabelFR56.Name = "LabelFR56"
        Me.LabelFR56.Size = New System.Drawing.Size(81, 16)
        Me.LabelFR56.TabIndex = 26
        Me.LabelFR56.Text = "Service Type"
        '
        'LabelFR63
        '
        Me.LabelFR63.AutoSize = True
        Me.LabelFR63.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR63.Location = New System.Drawing.Point(326, 429)
        Me.LabelFR63.Name = "LabelFR63"
        Me.LabelFR63.Size = New System.Drawing.Size(89, 16)
        Me.LabelFR63.TabIndex = 40
        Me.LabelFR63.Text = "Volume Offset"
        '
        'LabelFR54
        '
        Me.LabelFR54.AutoSize = True
        Me.LabelFR54.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR54.Location = New System.Drawing.Point(16, 345)
        Me.LabelFR54.Name = "LabelFR54"
        Me.LabelFR54.Size = New System.Drawing.Size(71, 16)
        Me.LabelFR54.TabIndex = 22
        Me.LabelFR54.Text = "Modulation"
        '
        'LabelFR51
        '
        Me.LabelFR51.AutoSize = True
        Me.LabelFR51.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFR51.Location = New System.Drawing.Point(16, 261)
        Me.LabelFR51.Name = "LabelFR51"
        Me.LabelFR51.Size = New System.Drawing.Size(93, 16)
        Me.LabelFR51.TabIndex = 16
        Me.LabelFR51.Text = "Channel Name"
        '
        'CheckBoxFR9
        '
        Me.CheckBoxFR9.AutoSize = True
        Me.CheckBoxFR9.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxFR9.Location = New System.Drawing.Point(258, 33)
        Me.CheckBoxFR9.Name = "CheckBoxFR9"
        Me.CheckBoxFR9.Size = New System.Drawing.Size(259, 20)
        Me.CheckBoxFR9.TabIndex = 5
        Me.CheckBoxFR9.Text = "Check Found Channels && Don't Replace"
        Me.CheckBoxFR9.UseVisualStyleBackColor = False
        '
        'TextBoxFR1
        '
        Me.TextBoxFR1.Location = New System.Drawing.Point(17, 71)
        Me.TextBoxFR1.MaxLength = 0
        Me.TextBoxFR1.Name = "TextBoxFR1"
        Me.TextBoxFR1.Size = New System.Drawing.Size(250, 22)
        Me.TextBoxFR1.TabIndex = 4
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(225, 508)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(263, 26)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Check All Systems, Depts., && Channels"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.AutoSize = True
        Me.Button5.Location = New System.Drawing.Point(546, 540)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 26)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "Test"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.CheckBoxes = True
        Me.TreeView1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TreeView1.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TreeView1.DrawModeDisable = False
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.Indent = 20
        Me.TreeView1.Location = New System.Drawing.Point(18, 141)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(470, 352)
        Me.TreeView1.TabIndex = 3
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button6.AutoSize = True
        Me.Button6.Location = New System.Drawing.Point(18, 540)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(181, 26)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Expand 2nd Level Nodes"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'FrmModifyHPDB
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.CancelButton = Me.Button4
        Me.ClientSize = New System.Drawing.Size(1162, 581)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ComboBoxSS1)
        Me.Controls.Add(Me.LabelSS1)
        Me.Controls.Add(Me.GroupBoxSD)
        Me.Controls.Add(Me.TreeView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "FrmModifyHPDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Modify Uniden (HPDB) Database"
        Me.GroupBoxSD.ResumeLayout(False)
        Me.GroupBoxSD.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
