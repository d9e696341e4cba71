Imports System.ComponentModel

Partial Class FrmProfileEditor
    Inherits BaseForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProfileEditor))
        Dim dataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'DGV_Discovery
        '
        Me.DGV_Discovery.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Discovery.GridColor = System.Drawing.SystemColors.Control
        Me.DGV_Discovery.Location = New System.Drawing.Point(8, 60)
        Me.DGV_Discovery.Name = "DGV_Discovery"
        Me.DGV_Discovery.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        dataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        dataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Discovery.RowHeadersDefaultCellStyle = dataGridViewCellStyle21
        Me.DGV_Discovery.RowHeadersWidth = 60
        Me.DGV_Discovery.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV_Discovery.Size = New System.Drawing.Size(1816, 767)
        Me.DGV_Discovery.TabIndex = 1
        '
        'toolbar
        '
        Me.toolbar.BackColor = System.Drawing.SystemColors.Menu
        Me.toolbar.Dock = System.Windows.Forms.DockStyle.None
        Me.toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.dcvryAppend_Button, Me.dcvryRmove_Button, Me.dcvryUp_Button, Me.dcvryDownUp_Button, Me.ToolStripButton1})
        Me.toolbar.Location = New System.Drawing.Point(125, 8)
        Me.toolbar.Name = "toolbar"
        Me.toolbar.Size = New System.Drawing.Size(285, 25)
        Me.toolbar.TabIndex = 2
        Me.toolbar.Text = "ToolStrip1"
        '
        'dcvryAppend_Button
        '
        Me.dcvryAppend_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.dcvryAppend_Button.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.dcvryAppend_Button.Name = "dcvryAppend_Button"
        Me.dcvryAppend_Button.Size = New System.Drawing.Size(53, 22)
        Me.dcvryAppend_Button.Text = "Append"
        '
        'dcvryRmove_Button
        '
        Me.dcvryRmove_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.dcvryRmove_Button.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.dcvryRmove_Button.Name = "dcvryRmove_Button"
        Me.dcvryRmove_Button.Size = New System.Drawing.Size(54, 22)
        Me.dcvryRmove_Button.Text = "Remove"
        '
        'dcvryUp_Button
        '
        Me.dcvryUp_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.dcvryUp_Button.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.dcvryUp_Button.Name = "dcvryUp_Button"
        Me.dcvryUp_Button.Size = New System.Drawing.Size(59, 22)
        Me.dcvryUp_Button.Text = "Move Up"
        '
        'dcvryDownUp_Button
        '
        Me.dcvryDownUp_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.dcvryDownUp_Button.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.dcvryDownUp_Button.Name = "dcvryDownUp_Button"
        Me.dcvryDownUp_Button.Size = New System.Drawing.Size(75, 22)
        Me.dcvryDownUp_Button.Text = "Move Down"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripButton1.Text = "Sort"
        '
        'DMRadioButton2
        '
        Me.DMRadioButton2.AutoSize = True
        Me.DMRadioButton2.Location = New System.Drawing.Point(8, 34)
        Me.DMRadioButton2.Name = "DMRadioButton2"
        Me.DMRadioButton2.Size = New System.Drawing.Size(57, 20)
        Me.DMRadioButton2.TabIndex = 4
        Me.DMRadioButton2.TabStop = True
        Me.DMRadioButton2.Text = "Trunk"
        Me.DMRadioButton2.UseVisualStyleBackColor = True
        '
        'DMRadioButton1
        '
        Me.DMRadioButton1.AutoSize = True
        Me.DMRadioButton1.Location = New System.Drawing.Point(8, 8)
        Me.DMRadioButton1.Name = "DMRadioButton1"
        Me.DMRadioButton1.Size = New System.Drawing.Size(98, 20)
        Me.DMRadioButton1.TabIndex = 3
        Me.DMRadioButton1.TabStop = True
        Me.DMRadioButton1.Text = "Conventional"
        Me.DMRadioButton1.UseVisualStyleBackColor = True
        '
        'tabPage_DisplayOptions
        '
        Me.tabPage_DisplayOptions.AutoScroll = True
        Me.tabPage_DisplayOptions.Controls.Add(Me.groupBox_Dimmers)
        Me.tabPage_DisplayOptions.Controls.Add(Me.groupBox15)
        Me.tabPage_DisplayOptions.Controls.Add(Me.groupBox4)
        Me.tabPage_DisplayOptions.Controls.Add(Me.groupBox5)
        Me.tabPage_DisplayOptions.Location = New System.Drawing.Point(4, 25)
        Me.tabPage_DisplayOptions.Name = "tabPage_DisplayOptions"
        Me.tabPage_DisplayOptions.Size = New System.Drawing.Size(1832, 835)
        Me.tabPage_DisplayOptions.TabIndex = 4
        Me.tabPage_DisplayOptions.Text = "Display Options"
        Me.tabPage_DisplayOptions.UseVisualStyleBackColor = True
        '
        'groupBox_Dimmers
        '
        Me.groupBox_Dimmers.Controls.Add(Me.Label5)
        Me.groupBox_Dimmers.Controls.Add(Me.Label87)
        Me.groupBox_Dimmers.Controls.Add(Me.Label88)
        Me.groupBox_Dimmers.Controls.Add(Me.comboBox_DimmerH)
        Me.groupBox_Dimmers.Controls.Add(Me.comboBox_DimmerM)
        Me.groupBox_Dimmers.Controls.Add(Me.comboBox_DimmerL)
        Me.groupBox_Dimmers.Location = New System.Drawing.Point(401, 304)
        Me.groupBox_Dimmers.Name = "groupBox_Dimmers"
        Me.groupBox_Dimmers.Size = New System.Drawing.Size(290, 148)
        Me.groupBox_Dimmers.TabIndex = 6
        Me.groupBox_Dimmers.TabStop = False
        Me.groupBox_Dimmers.Text = "Dimmers"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(104, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "High"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(92, 60)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(45, 16)
        Me.Label87.TabIndex = 14
        Me.Label87.Text = "Middle"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(107, 28)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(30, 16)
        Me.Label88.TabIndex = 13
        Me.Label88.Text = "Low"
        '
        'comboBox_DimmerH
        '
        Me.comboBox_DimmerH.FormattingEnabled = True
        Me.comboBox_DimmerH.Location = New System.Drawing.Point(148, 88)
        Me.comboBox_DimmerH.Name = "comboBox_DimmerH"
        Me.comboBox_DimmerH.Size = New System.Drawing.Size(121, 24)
        Me.comboBox_DimmerH.TabIndex = 12
        '
        'comboBox_DimmerM
        '
        Me.comboBox_DimmerM.FormattingEnabled = True
        Me.comboBox_DimmerM.Location = New System.Drawing.Point(148, 57)
        Me.comboBox_DimmerM.Name = "comboBox_DimmerM"
        Me.comboBox_DimmerM.Size = New System.Drawing.Size(121, 24)
        Me.comboBox_DimmerM.TabIndex = 11
        '
        'comboBox_DimmerL
        '
        Me.comboBox_DimmerL.FormattingEnabled = True
        Me.comboBox_DimmerL.Location = New System.Drawing.Point(148, 26)
        Me.comboBox_DimmerL.Name = "comboBox_DimmerL"
        Me.comboBox_DimmerL.Size = New System.Drawing.Size(121, 24)
        Me.comboBox_DimmerL.TabIndex = 10
        '
        'groupBox15
        '
        Me.groupBox15.Controls.Add(Me.comboBox_ExternalBacklight)
        Me.groupBox15.Controls.Add(Me.comboBox_FlashBacklight)
        Me.groupBox15.Controls.Add(Me.comboBox_KeyBacklight)
        Me.groupBox15.Controls.Add(Me.label_ExPower)
        Me.groupBox15.Controls.Add(Me.label23)
        Me.groupBox15.Controls.Add(Me.label19)
        Me.groupBox15.Controls.Add(Me.ComboBox_LightTimer)
        Me.groupBox15.Controls.Add(Me.ComboBox_LightKeypress)
        Me.groupBox15.Controls.Add(Me.ComboBox_LightSquelch)
        Me.groupBox15.Controls.Add(Me.ComboBox_LightDimmer)
        Me.groupBox15.Controls.Add(Me.label54)
        Me.groupBox15.Controls.Add(Me.label53)
        Me.groupBox15.Controls.Add(Me.label52)
        Me.groupBox15.Controls.Add(Me.label51)
        Me.groupBox15.Location = New System.Drawing.Point(401, 8)
        Me.groupBox15.Name = "groupBox15"
        Me.groupBox15.Size = New System.Drawing.Size(290, 276)
        Me.groupBox15.TabIndex = 5
        Me.groupBox15.TabStop = False
        Me.groupBox15.Text = " "
        '
        'comboBox_ExternalBacklight
        '
        Me.comboBox_ExternalBacklight.FormattingEnabled = True
        Me.comboBox_ExternalBacklight.Location = New System.Drawing.Point(148, 227)
        Me.comboBox_ExternalBacklight.Name = "comboBox_ExternalBacklight"
        Me.comboBox_ExternalBacklight.Size = New System.Drawing.Size(121, 24)
        Me.comboBox_ExternalBacklight.TabIndex = 17
        '
        'comboBox_FlashBacklight
        '
        Me.comboBox_FlashBacklight.FormattingEnabled = True
        Me.comboBox_FlashBacklight.Location = New System.Drawing.Point(148, 194)
        Me.comboBox_FlashBacklight.Name = "comboBox_FlashBacklight"
        Me.comboBox_FlashBacklight.Size = New System.Drawing.Size(121, 24)
        Me.comboBox_FlashBacklight.TabIndex = 15
        '
        'comboBox_KeyBacklight
        '
        Me.comboBox_KeyBacklight.FormattingEnabled = True
        Me.comboBox_KeyBacklight.Location = New System.Drawing.Point(148, 161)
        Me.comboBox_KeyBacklight.Name = "comboBox_KeyBacklight"
        Me.comboBox_KeyBacklight.Size = New System.Drawing.Size(121, 24)
        Me.comboBox_KeyBacklight.TabIndex = 13
        '
        'label_ExPower
        '
        Me.label_ExPower.AutoSize = True
        Me.label_ExPower.Location = New System.Drawing.Point(34, 230)
        Me.label_ExPower.Name = "label_ExPower"
        Me.label_ExPower.Size = New System.Drawing.Size(95, 16)
        Me.label_ExPower.TabIndex = 16
        Me.label_ExPower.Text = "External Power"
        '
        'label23
        '
        Me.label23.AutoSize = True
        Me.label23.Location = New System.Drawing.Point(-1, 197)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(130, 16)
        Me.label23.TabIndex = 14
        Me.label23.Text = "Flash w/Backlight Off"
        '
        'label19
        '
        Me.label19.AutoSize = True
        Me.label19.Location = New System.Drawing.Point(41, 164)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(88, 16)
        Me.label19.TabIndex = 12
        Me.label19.Text = "Key Backlight"
        '
        'ComboBox_LightTimer
        '
        Me.ComboBox_LightTimer.FormattingEnabled = True
        Me.ComboBox_LightTimer.Location = New System.Drawing.Point(148, 127)
        Me.ComboBox_LightTimer.Name = "ComboBox_LightTimer"
        Me.ComboBox_LightTimer.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_LightTimer.TabIndex = 7
        '
        'ComboBox_LightKeypress
        '
        Me.ComboBox_LightKeypress.FormattingEnabled = True
        Me.ComboBox_LightKeypress.Location = New System.Drawing.Point(148, 94)
        Me.ComboBox_LightKeypress.Name = "ComboBox_LightKeypress"
        Me.ComboBox_LightKeypress.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_LightKeypress.TabIndex = 6
        '
        'ComboBox_LightSquelch
        '
        Me.ComboBox_LightSquelch.FormattingEnabled = True
        Me.ComboBox_LightSquelch.Location = New System.Drawing.Point(148, 61)
        Me.ComboBox_LightSquelch.Name = "ComboBox_LightSquelch"
        Me.ComboBox_LightSquelch.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_LightSquelch.TabIndex = 5
        '
        'ComboBox_LightDimmer
        '
        Me.ComboBox_LightDimmer.FormattingEnabled = True
        Me.ComboBox_LightDimmer.Location = New System.Drawing.Point(148, 28)
        Me.ComboBox_LightDimmer.Name = "ComboBox_LightDimmer"
        Me.ComboBox_LightDimmer.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_LightDimmer.TabIndex = 4
        '
        'label54
        '
        Me.label54.AutoSize = True
        Me.label54.Location = New System.Drawing.Point(32, 131)
        Me.label54.Name = "label54"
        Me.label54.Size = New System.Drawing.Size(97, 16)
        Me.label54.TabIndex = 3
        Me.label54.Text = "Backlight Timer"
        '
        'label53
        '
        Me.label53.AutoSize = True
        Me.label53.Location = New System.Drawing.Point(35, 97)
        Me.label53.Name = "label53"
        Me.label53.Size = New System.Drawing.Size(94, 16)
        Me.label53.TabIndex = 2
        Me.label53.Text = "Keypress Light"
        '
        'label52
        '
        Me.label52.AutoSize = True
        Me.label52.Location = New System.Drawing.Point(43, 64)
        Me.label52.Name = "label52"
        Me.label52.Size = New System.Drawing.Size(86, 16)
        Me.label52.TabIndex = 1
        Me.label52.Text = "Squelch Light"
        '
        'label51
        '
        Me.label51.AutoSize = True
        Me.label51.Location = New System.Drawing.Point(77, 31)
        Me.label51.Name = "label51"
        Me.label51.Size = New System.Drawing.Size(52, 16)
        Me.label51.TabIndex = 0
        Me.label51.Text = "Dimmer"
        '
        'groupBox4
        '
        Me.groupBox4.Controls.Add(Me.Owners4_TextBox)
        Me.groupBox4.Controls.Add(Me.Owners3_TextBox)
        Me.groupBox4.Controls.Add(Me.Owners2_TextBox)
        Me.groupBox4.Controls.Add(Me.Owners1_TextBox)
        Me.groupBox4.Location = New System.Drawing.Point(8, 305)
        Me.groupBox4.Name = "groupBox4"
        Me.groupBox4.Size = New System.Drawing.Size(372, 148)
        Me.groupBox4.TabIndex = 4
        Me.groupBox4.TabStop = False
        Me.groupBox4.Text = "Opening Message"
        '
        'Owners4_TextBox
        '
        Me.Owners4_TextBox.Location = New System.Drawing.Point(49, 112)
        Me.Owners4_TextBox.MaxLength = 24
        Me.Owners4_TextBox.Name = "Owners4_TextBox"
        Me.Owners4_TextBox.Size = New System.Drawing.Size(305, 22)
        Me.Owners4_TextBox.TabIndex = 3
        '
        'Owners3_TextBox
        '
        Me.Owners3_TextBox.Location = New System.Drawing.Point(49, 84)
        Me.Owners3_TextBox.MaxLength = 24
        Me.Owners3_TextBox.Name = "Owners3_TextBox"
        Me.Owners3_TextBox.Size = New System.Drawing.Size(305, 22)
        Me.Owners3_TextBox.TabIndex = 2
        '
        'Owners2_TextBox
        '
        Me.Owners2_TextBox.Location = New System.Drawing.Point(49, 56)
        Me.Owners2_TextBox.MaxLength = 24
        Me.Owners2_TextBox.Name = "Owners2_TextBox"
        Me.Owners2_TextBox.Size = New System.Drawing.Size(305, 22)
        Me.Owners2_TextBox.TabIndex = 1
        '
        'Owners1_TextBox
        '
        Me.Owners1_TextBox.Location = New System.Drawing.Point(49, 28)
        Me.Owners1_TextBox.MaxLength = 24
        Me.Owners1_TextBox.Name = "Owners1_TextBox"
        Me.Owners1_TextBox.Size = New System.Drawing.Size(305, 22)
        Me.Owners1_TextBox.TabIndex = 0
        '
        'groupBox5
        '
        Me.groupBox5.Controls.Add(Me.comboBox_Disp_BWC_mode)
        Me.groupBox5.Controls.Add(Me.Label18)
        Me.groupBox5.Controls.Add(Me.ComboBox_DisplayMode)
        Me.groupBox5.Controls.Add(Me.TgidEdacs_ComboBox)
        Me.groupBox5.Controls.Add(Me.ComboBox_LcdContrast)
        Me.groupBox5.Controls.Add(Me.label50)
        Me.groupBox5.Controls.Add(Me.label49)
        Me.groupBox5.Controls.Add(Me.label48)
        Me.groupBox5.Controls.Add(Me.ComboBox_UpsideDown)
        Me.groupBox5.Controls.Add(Me.TgidMot_ComboBox)
        Me.groupBox5.Controls.Add(Me.label21)
        Me.groupBox5.Controls.Add(Me.label20)
        Me.groupBox5.Controls.Add(Me.ComboBox_3LinrMode)
        Me.groupBox5.Controls.Add(Me.label16)
        Me.groupBox5.Location = New System.Drawing.Point(8, 8)
        Me.groupBox5.Name = "groupBox5"
        Me.groupBox5.Size = New System.Drawing.Size(372, 276)
        Me.groupBox5.TabIndex = 3
        Me.groupBox5.TabStop = False
        Me.groupBox5.Text = "Display Options"
        '
        'comboBox_Disp_BWC_mode
        '
        Me.comboBox_Disp_BWC_mode.FormattingEnabled = True
        Me.comboBox_Disp_BWC_mode.Location = New System.Drawing.Point(185, 252)
        Me.comboBox_Disp_BWC_mode.Name = "comboBox_Disp_BWC_mode"
        Me.comboBox_Disp_BWC_mode.Size = New System.Drawing.Size(169, 24)
        Me.comboBox_Disp_BWC_mode.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(60, 255)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(118, 16)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "B/W or Color Mode"
        '
        'ComboBox_DisplayMode
        '
        Me.ComboBox_DisplayMode.FormattingEnabled = True
        Me.ComboBox_DisplayMode.Location = New System.Drawing.Point(185, 185)
        Me.ComboBox_DisplayMode.Name = "ComboBox_DisplayMode"
        Me.ComboBox_DisplayMode.Size = New System.Drawing.Size(169, 24)
        Me.ComboBox_DisplayMode.TabIndex = 9
        '
        'TgidEdacs_ComboBox
        '
        Me.TgidEdacs_ComboBox.FormattingEnabled = True
        Me.TgidEdacs_ComboBox.Location = New System.Drawing.Point(185, 62)
        Me.TgidEdacs_ComboBox.Name = "TgidEdacs_ComboBox"
        Me.TgidEdacs_ComboBox.Size = New System.Drawing.Size(169, 24)
        Me.TgidEdacs_ComboBox.TabIndex = 3
        '
        'ComboBox_LcdContrast
        '
        Me.ComboBox_LcdContrast.FormattingEnabled = True
        Me.ComboBox_LcdContrast.Location = New System.Drawing.Point(185, 103)
        Me.ComboBox_LcdContrast.Name = "ComboBox_LcdContrast"
        Me.ComboBox_LcdContrast.Size = New System.Drawing.Size(169, 24)
        Me.ComboBox_LcdContrast.TabIndex = 5
        '
        'label50
        '
        Me.label50.AutoSize = True
        Me.label50.Location = New System.Drawing.Point(100, 229)
        Me.label50.Name = "label50"
        Me.label50.Size = New System.Drawing.Size(78, 16)
        Me.label50.TabIndex = 10
        Me.label50.Text = "3 Line Mode"
        '
        'label49
        '
        Me.label49.AutoSize = True
        Me.label49.Location = New System.Drawing.Point(92, 188)
        Me.label49.Name = "label49"
        Me.label49.Size = New System.Drawing.Size(86, 16)
        Me.label49.TabIndex = 8
        Me.label49.Text = "Display Mode"
        '
        'label48
        '
        Me.label48.AutoSize = True
        Me.label48.Location = New System.Drawing.Point(95, 147)
        Me.label48.Name = "label48"
        Me.label48.Size = New System.Drawing.Size(83, 16)
        Me.label48.TabIndex = 6
        Me.label48.Text = "Upside Down"
        '
        'ComboBox_UpsideDown
        '
        Me.ComboBox_UpsideDown.FormattingEnabled = True
        Me.ComboBox_UpsideDown.Location = New System.Drawing.Point(185, 144)
        Me.ComboBox_UpsideDown.Name = "ComboBox_UpsideDown"
        Me.ComboBox_UpsideDown.Size = New System.Drawing.Size(169, 24)
        Me.ComboBox_UpsideDown.TabIndex = 7
        '
        'TgidMot_ComboBox
        '
        Me.TgidMot_ComboBox.FormattingEnabled = True
        Me.TgidMot_ComboBox.Location = New System.Drawing.Point(185, 21)
        Me.TgidMot_ComboBox.Name = "TgidMot_ComboBox"
        Me.TgidMot_ComboBox.Size = New System.Drawing.Size(169, 24)
        Me.TgidMot_ComboBox.TabIndex = 1
        '
        'label21
        '
        Me.label21.AutoSize = True
        Me.label21.Location = New System.Drawing.Point(48, 65)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(130, 16)
        Me.label21.TabIndex = 2
        Me.label21.Text = "EDACS TGID Format"
        '
        'label20
        '
        Me.label20.AutoSize = True
        Me.label20.Location = New System.Drawing.Point(44, 24)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(134, 16)
        Me.label20.TabIndex = 0
        Me.label20.Text = "Mot/P25 TGID Format"
        '
        'ComboBox_3LinrMode
        '
        Me.ComboBox_3LinrMode.FormattingEnabled = True
        Me.ComboBox_3LinrMode.Location = New System.Drawing.Point(185, 226)
        Me.ComboBox_3LinrMode.Name = "ComboBox_3LinrMode"
        Me.ComboBox_3LinrMode.Size = New System.Drawing.Size(169, 24)
        Me.ComboBox_3LinrMode.TabIndex = 11
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Location = New System.Drawing.Point(122, 106)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(56, 16)
        Me.label16.TabIndex = 4
        Me.label16.Text = "Contrast"
        '
        'tabPageBandDefaults
        '
        Me.tabPageBandDefaults.AutoScroll = True
        Me.tabPageBandDefaults.Controls.Add(Me.Button11)
        Me.tabPageBandDefaults.Controls.Add(Me.DGV_BandDefaults)
        Me.tabPageBandDefaults.Location = New System.Drawing.Point(4, 25)
        Me.tabPageBandDefaults.Name = "tabPageBandDefaults"
        Me.tabPageBandDefaults.Size = New System.Drawing.Size(1832, 835)
        Me.tabPageBandDefaults.TabIndex = 9
        Me.tabPageBandDefaults.Text = "Band Defaults"
        Me.tabPageBandDefaults.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(79, 791)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(162, 28)
        Me.Button11.TabIndex = 24
        Me.Button11.Text = "Reset to Default Settings"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'DGV_BandDefaults
        '
        Me.DGV_BandDefaults.AllowUserToAddRows = False
        Me.DGV_BandDefaults.AllowUserToDeleteRows = False
        Me.DGV_BandDefaults.AllowUserToResizeRows = False
        Me.DGV_BandDefaults.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_BandDefaults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_BandDefaults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DGV_BandDefaults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_BandDefaults.GridColor = System.Drawing.SystemColors.Control
        Me.DGV_BandDefaults.Location = New System.Drawing.Point(8, 8)
        Me.DGV_BandDefaults.Name = "DGV_BandDefaults"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_BandDefaults.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DGV_BandDefaults.RowHeadersWidth = 180
        Me.DGV_BandDefaults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV_BandDefaults.Size = New System.Drawing.Size(353, 770)
        Me.DGV_BandDefaults.TabIndex = 4
        '
        'tabPage_Miscellaneous
        '
        Me.tabPage_Miscellaneous.AutoScroll = True
        Me.tabPage_Miscellaneous.Controls.Add(Me.DmGroupBox1)
        Me.tabPage_Miscellaneous.Controls.Add(Me.groupBox18)
        Me.tabPage_Miscellaneous.Controls.Add(Me.groupBox16)
        Me.tabPage_Miscellaneous.Controls.Add(Me.groupBox9)
        Me.tabPage_Miscellaneous.Controls.Add(Me.groupBox11)
        Me.tabPage_Miscellaneous.Controls.Add(Me.groupBox6)
        Me.tabPage_Miscellaneous.Location = New System.Drawing.Point(4, 25)
        Me.tabPage_Miscellaneous.Name = "tabPage_Miscellaneous"
        Me.tabPage_Miscellaneous.Size = New System.Drawing.Size(1832, 835)
        Me.tabPage_Miscellaneous.TabIndex = 3
        Me.tabPage_Miscellaneous.Text = "Miscellaneous"
        Me.tabPage_Miscellaneous.UseVisualStyleBackColor = True
        '
        'DmGroupBox1
        '
        Me.DmGroupBox1.Controls.Add(Me.DmLabel3)
        Me.DmGroupBox1.Controls.Add(Me.HeadphoneLROutput_Combobox)
        Me.DmGroupBox1.Location = New System.Drawing.Point(754, 282)
        Me.DmGroupBox1.Name = "DmGroupBox1"
        Me.DmGroupBox1.Size = New System.Drawing.Size(365, 76)
        Me.DmGroupBox1.TabIndex = 5
        Me.DmGroupBox1.TabStop = False
        Me.DmGroupBox1.Text = "SDS100, SDS150"
        '
        'DmLabel3
        '
        Me.DmLabel3.AutoSize = True
        Me.DmLabel3.Location = New System.Drawing.Point(74, 24)
        Me.DmLabel3.Name = "DmLabel3"
        Me.DmLabel3.Size = New System.Drawing.Size(139, 16)
        Me.DmLabel3.TabIndex = 7
        Me.DmLabel3.Text = "Headphone L/R Output"
        '
        'HeadphoneLROutput_Combobox
        '
        Me.HeadphoneLROutput_Combobox.FormattingEnabled = True
        Me.HeadphoneLROutput_Combobox.Location = New System.Drawing.Point(219, 21)
        Me.HeadphoneLROutput_Combobox.Name = "HeadphoneLROutput_Combobox"
        Me.HeadphoneLROutput_Combobox.Size = New System.Drawing.Size(121, 24)
        Me.HeadphoneLROutput_Combobox.TabIndex = 0
        '
        'groupBox18
        '
        Me.groupBox18.Controls.Add(Me.button_IfExchange)
        Me.groupBox18.Location = New System.Drawing.Point(754, 201)
        Me.groupBox18.Name = "groupBox18"
        Me.groupBox18.Size = New System.Drawing.Size(365, 66)
        Me.groupBox18.TabIndex = 4
        Me.groupBox18.TabStop = False
        Me.groupBox18.Text = "Intermediate Frequency Exchange (IFX)"
        '
        'button_IfExchange
        '
        Me.button_IfExchange.Location = New System.Drawing.Point(74, 23)
        Me.button_IfExchange.Name = "button_IfExchange"
        Me.button_IfExchange.Size = New System.Drawing.Size(217, 28)
        Me.button_IfExchange.TabIndex = 0
        Me.button_IfExchange.Text = "Review && Edit"
        Me.button_IfExchange.UseVisualStyleBackColor = True
        '
        'groupBox16
        '
        Me.groupBox16.Controls.Add(Me.groupBox13)
        Me.groupBox16.Controls.Add(Me.ComboBox_BatterySave)
        Me.groupBox16.Controls.Add(Me.ComboBox_SystemSquelch)
        Me.groupBox16.Controls.Add(Me.ComboBox_SystemVolume)
        Me.groupBox16.Controls.Add(Me.ComboBox_KeyLock)
        Me.groupBox16.Controls.Add(Me.label66)
        Me.groupBox16.Controls.Add(Me.label65)
        Me.groupBox16.Controls.Add(Me.label24)
        Me.groupBox16.Controls.Add(Me.label45)
        Me.groupBox16.Location = New System.Drawing.Point(394, 8)
        Me.groupBox16.Name = "groupBox16"
        Me.groupBox16.Size = New System.Drawing.Size(338, 349)
        Me.groupBox16.TabIndex = 1
        Me.groupBox16.TabStop = False
        Me.groupBox16.Text = "Options (Portables)"
        '
        'groupBox13
        '
        Me.groupBox13.Controls.Add(Me.TextBox_BatteryAlertInterval)
        Me.groupBox13.Controls.Add(Me.label28)
        Me.groupBox13.Controls.Add(Me.label29)
        Me.groupBox13.Controls.Add(Me.ComboBox_BatteryAlertVolume)
        Me.groupBox13.Controls.Add(Me.ComboBox_BatteryAlertTone)
        Me.groupBox13.Controls.Add(Me.label31)
        Me.groupBox13.Location = New System.Drawing.Point(25, 194)
        Me.groupBox13.Name = "groupBox13"
        Me.groupBox13.Size = New System.Drawing.Size(272, 141)
        Me.groupBox13.TabIndex = 17
        Me.groupBox13.TabStop = False
        Me.groupBox13.Text = "Battery Low Alert"
        '
        'TextBox_BatteryAlertInterval
        '
        Me.TextBox_BatteryAlertInterval.Location = New System.Drawing.Point(136, 99)
        Me.TextBox_BatteryAlertInterval.Name = "TextBox_BatteryAlertInterval"
        Me.TextBox_BatteryAlertInterval.Size = New System.Drawing.Size(121, 22)
        Me.TextBox_BatteryAlertInterval.TabIndex = 2
        '
        'label28
        '
        Me.label28.AutoSize = True
        Me.label28.Location = New System.Drawing.Point(62, 24)
        Me.label28.Name = "label28"
        Me.label28.Size = New System.Drawing.Size(65, 16)
        Me.label28.TabIndex = 7
        Me.label28.Text = "Alert Tone"
        '
        'label29
        '
        Me.label29.AutoSize = True
        Me.label29.Location = New System.Drawing.Point(16, 102)
        Me.label29.Name = "label29"
        Me.label29.Size = New System.Drawing.Size(111, 16)
        Me.label29.TabIndex = 8
        Me.label29.Text = "Alert Interval (sec)"
        '
        'ComboBox_BatteryAlertVolume
        '
        Me.ComboBox_BatteryAlertVolume.FormattingEnabled = True
        Me.ComboBox_BatteryAlertVolume.Location = New System.Drawing.Point(136, 60)
        Me.ComboBox_BatteryAlertVolume.Name = "ComboBox_BatteryAlertVolume"
        Me.ComboBox_BatteryAlertVolume.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_BatteryAlertVolume.TabIndex = 1
        '
        'ComboBox_BatteryAlertTone
        '
        Me.ComboBox_BatteryAlertTone.FormattingEnabled = True
        Me.ComboBox_BatteryAlertTone.Location = New System.Drawing.Point(136, 21)
        Me.ComboBox_BatteryAlertTone.Name = "ComboBox_BatteryAlertTone"
        Me.ComboBox_BatteryAlertTone.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_BatteryAlertTone.TabIndex = 0
        '
        'label31
        '
        Me.label31.AutoSize = True
        Me.label31.Location = New System.Drawing.Point(46, 63)
        Me.label31.Name = "label31"
        Me.label31.Size = New System.Drawing.Size(81, 16)
        Me.label31.TabIndex = 10
        Me.label31.Text = "Alert Volume"
        '
        'ComboBox_BatterySave
        '
        Me.ComboBox_BatterySave.FormattingEnabled = True
        Me.ComboBox_BatterySave.Location = New System.Drawing.Point(159, 145)
        Me.ComboBox_BatterySave.Name = "ComboBox_BatterySave"
        Me.ComboBox_BatterySave.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_BatterySave.TabIndex = 3
        '
        'ComboBox_SystemSquelch
        '
        Me.ComboBox_SystemSquelch.FormattingEnabled = True
        Me.ComboBox_SystemSquelch.Location = New System.Drawing.Point(159, 63)
        Me.ComboBox_SystemSquelch.Name = "ComboBox_SystemSquelch"
        Me.ComboBox_SystemSquelch.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_SystemSquelch.TabIndex = 1
        '
        'ComboBox_SystemVolume
        '
        Me.ComboBox_SystemVolume.FormattingEnabled = True
        Me.ComboBox_SystemVolume.Location = New System.Drawing.Point(159, 22)
        Me.ComboBox_SystemVolume.Name = "ComboBox_SystemVolume"
        Me.ComboBox_SystemVolume.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_SystemVolume.TabIndex = 0
        '
        'ComboBox_KeyLock
        '
        Me.ComboBox_KeyLock.FormattingEnabled = True
        Me.ComboBox_KeyLock.Location = New System.Drawing.Point(159, 104)
        Me.ComboBox_KeyLock.Name = "ComboBox_KeyLock"
        Me.ComboBox_KeyLock.Size = New System.Drawing.Size(121, 24)
        Me.ComboBox_KeyLock.TabIndex = 2
        '
        'label66
        '
        Me.label66.AutoSize = True
        Me.label66.Location = New System.Drawing.Point(95, 66)
        Me.label66.Name = "label66"
        Me.label66.Size = New System.Drawing.Size(54, 16)
        Me.label66.TabIndex = 1
        Me.label66.Text = "Squelch"
        '
        'label65
        '
        Me.label65.AutoSize = True
        Me.label65.Location = New System.Drawing.Point(99, 25)
        Me.label65.Name = "label65"
        Me.label65.Size = New System.Drawing.Size(50, 16)
        Me.label65.TabIndex = 0
        Me.label65.Text = "Volume"
        '
        'label24
        '
        Me.label24.AutoSize = True
        Me.label24.Location = New System.Drawing.Point(68, 148)
        Me.label24.Name = "label24"
        Me.label24.Size = New System.Drawing.Size(81, 16)
        Me.label24.TabIndex = 5
        Me.label24.Text = "Battery Save"
        '
        'label45
        '
        Me.label45.AutoSize = True
        Me.label45.Location = New System.Drawing.Point(66, 107)
        Me.label45.Name = "label45"
        Me.label45.Size = New System.Drawing.Size(83, 16)
        Me.label45.TabIndex = 6
        Me.label45.Text = "Keypad Lock"
        '
        'groupBox9
        '
        Me.groupBox9.Controls.Add(Me.label32)
        Me.groupBox9.Controls.Add(Me.RelayDuration_ComboBox)
        Me.groupBox9.Location = New System.Drawing.Point(754, 125)
        Me.groupBox9.Name = "groupBox9"
        Me.groupBox9.Size = New System.Drawing.Size(365, 66)
        Me.groupBox9.TabIndex = 3
        Me.groupBox9.TabStop = False
        Me.groupBox9.Text = "Replay Option"
        '
        'label32
        '
        Me.label32.AutoSize = True
        Me.label32.Location = New System.Drawing.Point(90, 29)
        Me.label32.Name = "label32"
        Me.label32.Size = New System.Drawing.Size(99, 16)
        Me.label32.TabIndex = 0
        Me.label32.Text = "Replay Duration"
        '
        'RelayDuration_ComboBox
        '
        Me.RelayDuration_ComboBox.FormattingEnabled = True
        Me.RelayDuration_ComboBox.Location = New System.Drawing.Point(195, 26)
        Me.RelayDuration_ComboBox.Name = "RelayDuration_ComboBox"
        Me.RelayDuration_ComboBox.Size = New System.Drawing.Size(145, 24)
        Me.RelayDuration_ComboBox.TabIndex = 1
        '
        'groupBox11
        '
        Me.groupBox11.Controls.Add(Me.label26)
        Me.groupBox11.Controls.Add(Me.label27)
        Me.groupBox11.Controls.Add(Me.TimeZone_ComboBox)
        Me.groupBox11.Controls.Add(Me.SummerTime_ComboBox)
        Me.groupBox11.Location = New System.Drawing.Point(754, 9)
        Me.groupBox11.Name = "groupBox11"
        Me.groupBox11.Size = New System.Drawing.Size(365, 110)
        Me.groupBox11.TabIndex = 2
        Me.groupBox11.TabStop = False
        Me.groupBox11.Text = "Clock Options"
        '
        'label26
        '
        Me.label26.AutoSize = True
        Me.label26.Location = New System.Drawing.Point(102, 25)
        Me.label26.Name = "label26"
        Me.label26.Size = New System.Drawing.Size(67, 16)
        Me.label26.TabIndex = 2
        Me.label26.Text = "Time Zone"
        '
        'label27
        '
        Me.label27.AutoSize = True
        Me.label27.Location = New System.Drawing.Point(61, 65)
        Me.label27.Name = "label27"
        Me.label27.Size = New System.Drawing.Size(128, 16)
        Me.label27.TabIndex = 4
        Me.label27.Text = "Daylight Saving Time"
        '
        'TimeZone_ComboBox
        '
        Me.TimeZone_ComboBox.FormattingEnabled = True
        Me.TimeZone_ComboBox.Location = New System.Drawing.Point(175, 22)
        Me.TimeZone_ComboBox.Name = "TimeZone_ComboBox"
        Me.TimeZone_ComboBox.Size = New System.Drawing.Size(165, 24)
        Me.TimeZone_ComboBox.TabIndex = 3
        '
        'SummerTime_ComboBox
        '
        Me.SummerTime_ComboBox.FormattingEnabled = True
        Me.SummerTime_ComboBox.Location = New System.Drawing.Point(195, 62)
        Me.SummerTime_ComboBox.Name = "SummerTime_ComboBox"
        Me.SummerTime_ComboBox.Size = New System.Drawing.Size(145, 24)
        Me.SummerTime_ComboBox.TabIndex = 5
        '
        'groupBox6
        '
        Me.groupBox6.Controls.Add(Me.combo_AudioOffTime)
        Me.groupBox6.Controls.Add(Me.Label30)
        Me.groupBox6.Controls.Add(Me.comboBox_GlobalAutoFilter)
        Me.groupBox6.Controls.Add(Me.Label44)
        Me.groupBox6.Controls.Add(Me.comboBox_SiteNac)
        Me.groupBox6.Controls.Add(Me.Label62)
        Me.groupBox6.Controls.Add(Me.ComboBox_GlobalAttenuator)
        Me.groupBox6.Controls.Add(Me.ComboBox_KeyBeep)
        Me.groupBox6.Controls.Add(Me.ComboBox_PriorityMaxChannels)
        Me.groupBox6.Controls.Add(Me.ComboBox_PriorityInterval)
        Me.groupBox6.Controls.Add(Me.ComboBox_PriorityScanMode)
        Me.groupBox6.Controls.Add(Me.label46)
        Me.groupBox6.Controls.Add(Me.label42)
        Me.groupBox6.Controls.Add(Me.label41)
        Me.groupBox6.Controls.Add(Me.label40)
        Me.groupBox6.Controls.Add(Me.label39)
        Me.groupBox6.Location = New System.Drawing.Point(8, 8)
        Me.groupBox6.Name = "groupBox6"
        Me.groupBox6.Size = New System.Drawing.Size(365, 349)
        Me.groupBox6.TabIndex = 0
        Me.groupBox6.TabStop = False
        Me.groupBox6.Text = "General Options"
        '
        'combo_AudioOffTime
        '
        Me.combo_AudioOffTime.FormattingEnabled = True
        Me.combo_AudioOffTime.Location = New System.Drawing.Point(194, 299)
        Me.combo_AudioOffTime.Name = "combo_AudioOffTime"
        Me.combo_AudioOffTime.Size = New System.Drawing.Size(144, 24)
        Me.combo_AudioOffTime.TabIndex = 22
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(91, 302)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(92, 16)
        Me.Label30.TabIndex = 21
        Me.Label30.Text = "Audio Off Time"
        '
        'comboBox_GlobalAutoFilter
        '
        Me.comboBox_GlobalAutoFilter.FormattingEnabled = True
        Me.comboBox_GlobalAutoFilter.Location = New System.Drawing.Point(195, 259)
        Me.comboBox_GlobalAutoFilter.Name = "comboBox_GlobalAutoFilter"
        Me.comboBox_GlobalAutoFilter.Size = New System.Drawing.Size(144, 24)
        Me.comboBox_GlobalAutoFilter.TabIndex = 20
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(79, 262)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(107, 16)
        Me.Label44.TabIndex = 19
        Me.Label44.Text = "Global Auto Filter"
        '
        'comboBox_SiteNac
        '
        Me.comboBox_SiteNac.FormattingEnabled = True
        Me.comboBox_SiteNac.Location = New System.Drawing.Point(194, 219)
        Me.comboBox_SiteNac.Name = "comboBox_SiteNac"
        Me.comboBox_SiteNac.Size = New System.Drawing.Size(144, 24)
        Me.comboBox_SiteNac.TabIndex = 18
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(65, 222)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(121, 16)
        Me.Label62.TabIndex = 17
        Me.Label62.Text = "Site NAC Operation"
        '
        'ComboBox_GlobalAttenuator
        '
        Me.ComboBox_GlobalAttenuator.FormattingEnabled = True
        Me.ComboBox_GlobalAttenuator.Location = New System.Drawing.Point(195, 142)
        Me.ComboBox_GlobalAttenuator.Name = "ComboBox_GlobalAttenuator"
        Me.ComboBox_GlobalAttenuator.Size = New System.Drawing.Size(145, 24)
        Me.ComboBox_GlobalAttenuator.TabIndex = 16
        '
        'ComboBox_KeyBeep
        '
        Me.ComboBox_KeyBeep.FormattingEnabled = True
        Me.ComboBox_KeyBeep.Location = New System.Drawing.Point(195, 182)
        Me.ComboBox_KeyBeep.Name = "ComboBox_KeyBeep"
        Me.ComboBox_KeyBeep.Size = New System.Drawing.Size(145, 24)
        Me.ComboBox_KeyBeep.TabIndex = 15
        '
        'ComboBox_PriorityMaxChannels
        '
        Me.ComboBox_PriorityMaxChannels.FormattingEnabled = True
        Me.ComboBox_PriorityMaxChannels.Location = New System.Drawing.Point(195, 102)
        Me.ComboBox_PriorityMaxChannels.Name = "ComboBox_PriorityMaxChannels"
        Me.ComboBox_PriorityMaxChannels.Size = New System.Drawing.Size(145, 24)
        Me.ComboBox_PriorityMaxChannels.TabIndex = 11
        '
        'ComboBox_PriorityInterval
        '
        Me.ComboBox_PriorityInterval.FormattingEnabled = True
        Me.ComboBox_PriorityInterval.Location = New System.Drawing.Point(195, 62)
        Me.ComboBox_PriorityInterval.Name = "ComboBox_PriorityInterval"
        Me.ComboBox_PriorityInterval.Size = New System.Drawing.Size(145, 24)
        Me.ComboBox_PriorityInterval.TabIndex = 9
        '
        'ComboBox_PriorityScanMode
        '
        Me.ComboBox_PriorityScanMode.FormattingEnabled = True
        Me.ComboBox_PriorityScanMode.Location = New System.Drawing.Point(195, 22)
        Me.ComboBox_PriorityScanMode.Name = "ComboBox_PriorityScanMode"
        Me.ComboBox_PriorityScanMode.Size = New System.Drawing.Size(145, 24)
        Me.ComboBox_PriorityScanMode.TabIndex = 8
        '
        'label46
        '
        Me.label46.AutoSize = True
        Me.label46.Location = New System.Drawing.Point(125, 185)
        Me.label46.Name = "label46"
        Me.label46.Size = New System.Drawing.Size(64, 16)
        Me.label46.TabIndex = 7
        Me.label46.Text = "Key Beep"
        '
        'label42
        '
        Me.label42.AutoSize = True
        Me.label42.Location = New System.Drawing.Point(20, 105)
        Me.label42.Name = "label42"
        Me.label42.Size = New System.Drawing.Size(169, 16)
        Me.label42.TabIndex = 3
        Me.label42.Text = "Max Channels/Priority Scan"
        '
        'label41
        '
        Me.label41.AutoSize = True
        Me.label41.Location = New System.Drawing.Point(64, 65)
        Me.label41.Name = "label41"
        Me.label41.Size = New System.Drawing.Size(124, 16)
        Me.label41.TabIndex = 2
        Me.label41.Text = "Priority Interval Time"
        '
        'label40
        '
        Me.label40.AutoSize = True
        Me.label40.Location = New System.Drawing.Point(71, 25)
        Me.label40.Name = "label40"
        Me.label40.Size = New System.Drawing.Size(118, 16)
        Me.label40.TabIndex = 1
        Me.label40.Text = "Priority Scan Mode"
        '
        'label39
        '
        Me.label39.AutoSize = True
        Me.label39.Location = New System.Drawing.Point(82, 145)
        Me.label39.Name = "label39"
        Me.label39.Size = New System.Drawing.Size(107, 16)
        Me.label39.TabIndex = 0
        Me.label39.Text = "Global Attenuator"
        '
        'tabPage_DisplayCustomizer
        '
        Me.tabPage_DisplayCustomizer.AutoScroll = True
        Me.tabPage_DisplayCustomizer.Controls.Add(Me.TabControlDisplayCustomizer1)
        Me.tabPage_DisplayCustomizer.Location = New System.Drawing.Point(4, 25)
        Me.tabPage_DisplayCustomizer.Name = "tabPage_DisplayCustomizer"
        Me.tabPage_DisplayCustomizer.Size = New System.Drawing.Size(1832, 835)
        Me.tabPage_DisplayCustomizer.TabIndex = 19
        Me.tabPage_DisplayCustomizer.Text = "Display Customizer"
        Me.tabPage_DisplayCustomizer.UseVisualStyleBackColor = True
        '
        'TabControlDisplayCustomizer1
        '
        Me.TabControlDisplayCustomizer1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlDisplayCustomizer1.Location = New System.Drawing.Point(0, 0)
        Me.TabControlDisplayCustomizer1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControlDisplayCustomizer1.Name = "TabControlDisplayCustomizer1"
        Me.TabControlDisplayCustomizer1.Size = New System.Drawing.Size(1000, 800)
        Me.TabControlDisplayCustomizer1.TabIndex = 0
        '
        'tabPageColorSortTest
        '
        Me.tabPageColorSortTest.AutoScroll = True
        Me.tabPageColorSortTest.Location = New System.Drawing.Point(4, 25)
        Me.tabPageColorSortTest.Name = "tabPageColorSortTest"
        Me.tabPageColorSortTest.Size = New System.Drawing.Size(1832, 835)
        Me.tabPageColorSortTest.TabIndex = 18
        Me.tabPageColorSortTest.Text = "Color Sort Test"
        Me.tabPageColorSortTest.UseVisualStyleBackColor = True
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(89, 23)
        Me.ToolStripMenuItem2.Text = "Scanner Type"
        '
        'object_b75fe8f5_6274_4853_b35f_79a2146468b9
        '
        Me.object_b75fe8f5_6274_4853_b35f_79a2146468b9.BackColor = System.Drawing.Color.LemonChiffon
        Me.object_b75fe8f5_6274_4853_b35f_79a2146468b9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.object_b75fe8f5_6274_4853_b35f_79a2146468b9.Location = New System.Drawing.Point(3, 89)
        Me.object_b75fe8f5_6274_4853_b35f_79a2146468b9.Name = "object_b75fe8f5_6274_4853_b35f_79a2146468b9"
        Me.object_b75fe8f5_6274_4853_b35f_79a2146468b9.Size = New System.Drawing.Size(1433, 20)
        Me.object_b75fe8f5_6274_4853_b35f_79a2146468b9.TabIndex = 0
        '
        'DmButton2
        '
        Me.DmButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DmButton2.Location = New System.Drawing.Point(763, 336)
        Me.DmButton2.Name = "DmButton2"
        Me.DmButton2.Size = New System.Drawing.Size(162, 28)
        Me.DmButton2.TabIndex = 27
        Me.DmButton2.Text = "Reset to Default Settings"
        Me.DmButton2.UseVisualStyleBackColor = True
        '
        'DmButton3
        '
        Me.DmButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DmButton3.Location = New System.Drawing.Point(641, 336)
        Me.DmButton3.Name = "DmButton3"
        Me.DmButton3.Size = New System.Drawing.Size(103, 28)
        Me.DmButton3.TabIndex = 26
        Me.DmButton3.Text = "Uncheck All"
        Me.DmButton3.UseVisualStyleBackColor = True
        '
        'DmButton4
        '
        Me.DmButton4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DmButton4.Location = New System.Drawing.Point(519, 336)
        Me.DmButton4.Name = "DmButton4"
        Me.DmButton4.Size = New System.Drawing.Size(103, 28)
        Me.DmButton4.TabIndex = 25
        Me.DmButton4.Text = "Check All"
        Me.DmButton4.UseVisualStyleBackColor = True
        '
        'AddressButton
        '
        Me.AddressButton.Location = New System.Drawing.Point(244, 42)
        Me.AddressButton.Name = "AddressButton"
        Me.AddressButton.Size = New System.Drawing.Size(158, 23)
        Me.AddressButton.TabIndex = 8
        Me.AddressButton.Text = "Address"
        Me.AddressButton.UseVisualStyleBackColor = True
        '
        'FrmProfileEditor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1840, 891)
        Me.Controls.Add(Me.tabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(626, 360)
        Me.Name = "FrmProfileEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Profile Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tabControl1.ResumeLayout(False)
        Me.tabPage_ScanSelection.ResumeLayout(False)
        CType(Me.DGV_ScanSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.tabPage_ServiceTypes.ResumeLayout(False)
        Me.tabPage_ServiceTypes.PerformLayout()
        Me.tabPage_Location.ResumeLayout(False)
        Me.tabPage_Location.PerformLayout()
        CType(Me.DGV_Poi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox3.ResumeLayout(False)
        Me.groupBox3.PerformLayout()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.tabPage_SearchCommon.ResumeLayout(False)
        Me.groupBox12.ResumeLayout(False)
        Me.groupBox10.ResumeLayout(False)
        Me.groupBox10.PerformLayout()
        Me.groupBox20.ResumeLayout(False)
        Me.groupBox20.PerformLayout()
        Me.groupBox19.ResumeLayout(False)
        Me.groupBox19.PerformLayout()
        Me.tabPage_BroadcastScreen.ResumeLayout(False)
        Me.groupBox23.ResumeLayout(False)
        Me.groupBox23.PerformLayout()
        Me.groupBox21.ResumeLayout(False)
        Me.tabPage_CustomSearch.ResumeLayout(False)
        CType(Me.DGV_CustomSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPage_CloseCall.ResumeLayout(False)
        Me.tabPage_CloseCall.PerformLayout()
        Me.groupBox17.ResumeLayout(False)
        Me.groupBox14.ResumeLayout(False)
        Me.groupBox14.PerformLayout()
        Me.tabPage_WX.ResumeLayout(False)
        Me.groupBox25.ResumeLayout(False)
        Me.groupBox25.PerformLayout()
        Me.groupBox24.ResumeLayout(False)
        Me.groupBox24.PerformLayout()
        Me.tabPage_ToneOut.ResumeLayout(False)
        CType(Me.DGV_ToneOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPage_Waterfall.ResumeLayout(False)
        Me.groupBox32.ResumeLayout(False)
        Me.groupBox32.PerformLayout()
        Me.groupBox30.ResumeLayout(False)
        Me.groupBox30.PerformLayout()
        Me.groupBox22.ResumeLayout(False)
        Me.groupBox22.PerformLayout()
        Me.groupBox31.ResumeLayout(False)
        Me.groupBox31.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.tabPage_WF_Custom.ResumeLayout(False)
        CType(Me.DGV_CustomWF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPage_QuickKeys.ResumeLayout(False)
        Me.tabPage_QuickKeys.PerformLayout()
        Me.groupBox_Systems.ResumeLayout(False)
        Me.GroupBox_TP3_1.ResumeLayout(False)
        Me.GroupBox_TP3_1.PerformLayout()
        Me.tabPage_Discovery.ResumeLayout(False)
        Me.tabPage_Discovery.PerformLayout()
        CType(Me.DGV_Discovery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolbar.ResumeLayout(False)
        Me.toolbar.PerformLayout()
        Me.tabPage_DisplayOptions.ResumeLayout(False)
        Me.groupBox_Dimmers.ResumeLayout(False)
        Me.groupBox_Dimmers.PerformLayout()
        Me.groupBox15.ResumeLayout(False)
        Me.groupBox15.PerformLayout()
        Me.groupBox4.ResumeLayout(False)
        Me.groupBox4.PerformLayout()
        Me.groupBox5.ResumeLayout(False)
        Me.groupBox5.PerformLayout()
        Me.tabPageBandDefaults.ResumeLayout(False)
        CType(Me.DGV_BandDefaults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPage_Miscellaneous.ResumeLayout(False)
        Me.DmGroupBox1.ResumeLayout(False)
        Me.DmGroupBox1.PerformLayout()
        Me.groupBox18.ResumeLayout(False)
        Me.groupBox16.ResumeLayout(False)
        Me.groupBox16.PerformLayout()
        Me.groupBox13.ResumeLayout(False)
        Me.groupBox13.PerformLayout()
        Me.groupBox9.ResumeLayout(False)
        Me.groupBox9.PerformLayout()
        Me.groupBox11.ResumeLayout(False)
        Me.groupBox11.PerformLayout()
        Me.groupBox6.ResumeLayout(False)
        Me.groupBox6.PerformLayout()
        Me.tabPage_DisplayCustomizer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
