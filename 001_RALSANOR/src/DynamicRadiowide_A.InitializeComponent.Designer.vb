Partial Class DynamicRadiowide_A
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox6 = New DMGroupBox
        Me.Panel2 = New DMPanel
        Me.Label2 = New DMLabel
        Me.GroupBox3 = New DMGroupBox
        Me.Label37 = New DMLabel
        Me.Label36 = New DMLabel
        Me.TextBox75 = New MyRW_TextBox_A
        Me.TextBox74 = New MyRW_TextBox_A
        Me.TextBox73 = New MyRW_TextBox_A
        Me.TextBox72 = New MyRW_TextBox_A
        Me.TextBox71 = New MyRW_TextBox_A
        Me.TextBox70 = New MyRW_TextBox_A
        Me.TextBox69 = New MyRW_TextBox_A
        Me.TextBox68 = New MyRW_TextBox_A
        Me.TextBox67 = New MyRW_TextBox_A
        Me.TextBox66 = New MyRW_TextBox_A
        Me.TextBox65 = New MyRW_TextBox_A
        Me.TextBox64 = New MyRW_TextBox_A
        Me.TextBox63 = New MyRW_TextBox_A
        Me.TextBox62 = New MyRW_TextBox_A
        Me.TextBox61 = New MyRW_TextBox_A
        Me.Label60 = New DMLabel
        Me.Label61 = New DMLabel
        Me.Label62 = New DMLabel
        Me.Label63 = New DMLabel
        Me.Label64 = New DMLabel
        Me.Label65 = New DMLabel
        Me.Label66 = New DMLabel
        Me.Label57 = New DMLabel
        Me.Label58 = New DMLabel
        Me.Label55 = New DMLabel
        Me.Label56 = New DMLabel
        Me.Label18 = New DMLabel
        Me.Label54 = New DMLabel
        Me.Label14 = New DMLabel
        Me.Label53 = New DMLabel
        Me.CheckBox6 = New MyRW_CheckBox_A
        Me.CheckBox9 = New MyRW_CheckBox_A
        Me.GroupBox5 = New DMGroupBox
        Me.CheckBox19 = New MyRW_CheckBox_A
        Me.Label35 = New DMLabel
        Me.ComboBox17 = New MyRW_ComboBox_A
        Me.ComboBox16 = New MyRW_ComboBox_A
        Me.ComboBox15 = New MyRW_ComboBox_A
        Me.CheckBox5 = New MyRW_CheckBox_A
        Me.Label85 = New DMLabel
        Me.Label84 = New DMLabel
        Me.CheckBox10 = New MyRW_CheckBox_A
        Me.Label83 = New DMLabel
        Me.Label98 = New DMLabel
        Me.GroupBox2 = New DMGroupBox
        Me.Label25 = New DMLabel
        Me.Label24 = New DMLabel
        Me.Label23 = New DMLabel
        Me.Label22 = New DMLabel
        Me.Label19 = New DMLabel
        Me.Label1 = New DMLabel
        Me.Button1 = New DMButton
        Me.GroupBox4 = New DMGroupBox
        Me.CheckBox20 = New MyRW_CheckBox_A
        Me.Label67 = New DMLabel
        Me.ComboBox14 = New MyRW_ComboBox_A
        Me.ComboBox13 = New MyRW_ComboBox_A
        Me.ComboBox12 = New MyRW_ComboBox_A
        Me.ComboBox11 = New MyRW_ComboBox_A
        Me.Label15 = New DMLabel
        Me.CheckBox4 = New MyRW_CheckBox_A
        Me.CheckBox3 = New MyRW_CheckBox_A
        Me.CheckBox2 = New MyRW_CheckBox_A
        Me.CheckBox1 = New MyRW_CheckBox_A
        Me.Label10 = New DMLabel
        Me.Label8 = New DMLabel
        Me.Label7 = New DMLabel
        Me.Label6 = New DMLabel
        Me.Label5 = New DMLabel
        Me.Label4 = New DMLabel
        Me.Label3 = New DMLabel
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Panel2)
        Me.GroupBox6.Location = New System.Drawing.Point(410, 144)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(378, 96)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Confirm / Select"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Location = New System.Drawing.Point(4, 14)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(372, 78)
        Me.Panel2.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(682, 258)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Scanner Settings"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.TextBox75)
        Me.GroupBox3.Controls.Add(Me.TextBox74)
        Me.GroupBox3.Controls.Add(Me.TextBox73)
        Me.GroupBox3.Controls.Add(Me.TextBox72)
        Me.GroupBox3.Controls.Add(Me.TextBox71)
        Me.GroupBox3.Controls.Add(Me.TextBox70)
        Me.GroupBox3.Controls.Add(Me.TextBox69)
        Me.GroupBox3.Controls.Add(Me.TextBox68)
        Me.GroupBox3.Controls.Add(Me.TextBox67)
        Me.GroupBox3.Controls.Add(Me.TextBox66)
        Me.GroupBox3.Controls.Add(Me.TextBox65)
        Me.GroupBox3.Controls.Add(Me.TextBox64)
        Me.GroupBox3.Controls.Add(Me.TextBox63)
        Me.GroupBox3.Controls.Add(Me.TextBox62)
        Me.GroupBox3.Controls.Add(Me.TextBox61)
        Me.GroupBox3.Controls.Add(Me.Label60)
        Me.GroupBox3.Controls.Add(Me.Label61)
        Me.GroupBox3.Controls.Add(Me.Label62)
        Me.GroupBox3.Controls.Add(Me.Label63)
        Me.GroupBox3.Controls.Add(Me.Label64)
        Me.GroupBox3.Controls.Add(Me.Label65)
        Me.GroupBox3.Controls.Add(Me.Label66)
        Me.GroupBox3.Controls.Add(Me.Label57)
        Me.GroupBox3.Controls.Add(Me.Label58)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.Label56)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label53)
        Me.GroupBox3.Controls.Add(Me.CheckBox6)
        Me.GroupBox3.Controls.Add(Me.CheckBox9)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 142)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(388, 166)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Tag = "FP 09"
        Me.GroupBox3.Text = "Weather FIPS"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label37.Location = New System.Drawing.Point(140, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 12)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "All FIPS Codes"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label36.Location = New System.Drawing.Point(8, 24)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(76, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Weather Alert"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox75
        '
        Me.TextBox75.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox75.Location = New System.Drawing.Point(314, 140)
        Me.TextBox75.MaxLength = 6
        Me.TextBox75.Name = "TextBox75"
        Me.TextBox75.Size = New System.Drawing.Size(51, 20)
        Me.TextBox75.TabIndex = 33
        '
        'TextBox74
        '
        Me.TextBox74.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox74.Location = New System.Drawing.Point(314, 116)
        Me.TextBox74.MaxLength = 6
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.Size = New System.Drawing.Size(51, 20)
        Me.TextBox74.TabIndex = 31
        Me.TextBox74.Tag = ""
        '
        'TextBox73
        '
        Me.TextBox73.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox73.Location = New System.Drawing.Point(314, 92)
        Me.TextBox73.MaxLength = 6
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.Size = New System.Drawing.Size(51, 20)
        Me.TextBox73.TabIndex = 29
        '
        'TextBox72
        '
        Me.TextBox72.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox72.Location = New System.Drawing.Point(314, 68)
        Me.TextBox72.MaxLength = 6
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.Size = New System.Drawing.Size(51, 20)
        Me.TextBox72.TabIndex = 27
        '
        'TextBox71
        '
        Me.TextBox71.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox71.Location = New System.Drawing.Point(314, 44)
        Me.TextBox71.MaxLength = 6
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.Size = New System.Drawing.Size(51, 20)
        Me.TextBox71.TabIndex = 25
        '
        'TextBox70
        '
        Me.TextBox70.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox70.Location = New System.Drawing.Point(184, 140)
        Me.TextBox70.MaxLength = 6
        Me.TextBox70.Name = "TextBox70"
        Me.TextBox70.Size = New System.Drawing.Size(50, 20)
        Me.TextBox70.TabIndex = 23
        Me.TextBox70.Tag = ""
        '
        'TextBox69
        '
        Me.TextBox69.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox69.Location = New System.Drawing.Point(184, 116)
        Me.TextBox69.MaxLength = 6
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.Size = New System.Drawing.Size(50, 20)
        Me.TextBox69.TabIndex = 21
        '
        'TextBox68
        '
        Me.TextBox68.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox68.Location = New System.Drawing.Point(184, 92)
        Me.TextBox68.MaxLength = 6
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.Size = New System.Drawing.Size(50, 20)
        Me.TextBox68.TabIndex = 19
        '
        'TextBox67
        '
        Me.TextBox67.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox67.Location = New System.Drawing.Point(184, 68)
        Me.TextBox67.MaxLength = 6
        Me.TextBox67.Name = "TextBox67"
        Me.TextBox67.Size = New System.Drawing.Size(50, 20)
        Me.TextBox67.TabIndex = 17
        '
        'TextBox66
        '
        Me.TextBox66.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox66.Location = New System.Drawing.Point(184, 44)
        Me.TextBox66.MaxLength = 6
        Me.TextBox66.Name = "TextBox66"
        Me.TextBox66.Size = New System.Drawing.Size(50, 20)
        Me.TextBox66.TabIndex = 15
        Me.TextBox66.Tag = ""
        '
        'TextBox65
        '
        Me.TextBox65.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox65.Location = New System.Drawing.Point(48, 140)
        Me.TextBox65.MaxLength = 6
        Me.TextBox65.Name = "TextBox65"
        Me.TextBox65.Size = New System.Drawing.Size(51, 20)
        Me.TextBox65.TabIndex = 13
        '
        'TextBox64
        '
        Me.TextBox64.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox64.Location = New System.Drawing.Point(48, 116)
        Me.TextBox64.MaxLength = 6
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(51, 20)
        Me.TextBox64.TabIndex = 11
        '
        'TextBox63
        '
        Me.TextBox63.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox63.Location = New System.Drawing.Point(48, 92)
        Me.TextBox63.MaxLength = 6
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(51, 20)
        Me.TextBox63.TabIndex = 9
        '
        'TextBox62
        '
        Me.TextBox62.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox62.Location = New System.Drawing.Point(48, 68)
        Me.TextBox62.MaxLength = 6
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(51, 20)
        Me.TextBox62.TabIndex = 7
        Me.TextBox62.Tag = ""
        '
        'TextBox61
        '
        Me.TextBox61.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox61.Location = New System.Drawing.Point(48, 44)
        Me.TextBox61.MaxLength = 6
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(51, 20)
        Me.TextBox61.TabIndex = 5
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label60.Location = New System.Drawing.Point(274, 144)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(38, 12)
        Me.Label60.TabIndex = 32
        Me.Label60.Text = "FP 15"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.SystemColors.Control
        Me.Label61.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label61.Location = New System.Drawing.Point(274, 120)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(38, 12)
        Me.Label61.TabIndex = 30
        Me.Label61.Text = "FP 14"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label62.Location = New System.Drawing.Point(274, 96)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(38, 12)
        Me.Label62.TabIndex = 28
        Me.Label62.Text = "FP 13"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label63.Location = New System.Drawing.Point(274, 72)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(38, 12)
        Me.Label63.TabIndex = 26
        Me.Label63.Text = "FP 12"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label64.Location = New System.Drawing.Point(274, 48)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(38, 12)
        Me.Label64.TabIndex = 24
        Me.Label64.Text = "FP 11"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label65.Location = New System.Drawing.Point(144, 144)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(38, 12)
        Me.Label65.TabIndex = 22
        Me.Label65.Text = "FP 10"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.SystemColors.Control
        Me.Label66.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label66.Location = New System.Drawing.Point(144, 120)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(38, 12)
        Me.Label66.TabIndex = 20
        Me.Label66.Text = "FP 09"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label57.Location = New System.Drawing.Point(144, 96)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(38, 12)
        Me.Label57.TabIndex = 18
        Me.Label57.Text = "FP 08"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label58.Location = New System.Drawing.Point(144, 72)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(38, 12)
        Me.Label58.TabIndex = 16
        Me.Label58.Text = "FP 07"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.SystemColors.Control
        Me.Label55.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label55.Location = New System.Drawing.Point(144, 48)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(38, 12)
        Me.Label55.TabIndex = 14
        Me.Label55.Text = "FP 06"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label56.Location = New System.Drawing.Point(8, 144)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(38, 12)
        Me.Label56.TabIndex = 12
        Me.Label56.Text = "FP 05"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(8, 120)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 12)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "FP 04"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label54.Location = New System.Drawing.Point(8, 96)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(38, 12)
        Me.Label54.TabIndex = 8
        Me.Label54.Text = "FP 03"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(8, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 12)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "FP 02"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label53.Location = New System.Drawing.Point(8, 48)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(38, 12)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "FP 01"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox6
        '
        Me.CheckBox6.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox6.Location = New System.Drawing.Point(88, 20)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox6.TabIndex = 1
        Me.CheckBox6.Text = "On"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox9.Location = New System.Drawing.Point(224, 20)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox9.TabIndex = 3
        Me.CheckBox9.Text = "On"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.CheckBox19)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.ComboBox17)
        Me.GroupBox5.Controls.Add(Me.ComboBox16)
        Me.GroupBox5.Controls.Add(Me.ComboBox15)
        Me.GroupBox5.Controls.Add(Me.CheckBox5)
        Me.GroupBox5.Controls.Add(Me.Label85)
        Me.GroupBox5.Controls.Add(Me.Label84)
        Me.GroupBox5.Controls.Add(Me.CheckBox10)
        Me.GroupBox5.Controls.Add(Me.Label83)
        Me.GroupBox5.Controls.Add(Me.Label98)
        Me.GroupBox5.Location = New System.Drawing.Point(498, 10)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(288, 124)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Chain Search"
        '
        'CheckBox19
        '
        Me.CheckBox19.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox19.Location = New System.Drawing.Point(242, 22)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox19.TabIndex = 10
        Me.CheckBox19.Text = "On"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label35.Location = New System.Drawing.Point(162, 26)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(74, 12)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "Chain Search"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox17
        '
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.ItemHeight = 14
        Me.ComboBox17.Location = New System.Drawing.Point(170, 98)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(72, 22)
        Me.ComboBox17.TabIndex = 8
        '
        'ComboBox16
        '
        Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox16.ItemHeight = 14
        Me.ComboBox16.Items.AddRange(New Object() {"OFF", "CTCSS", "DCS"})
        Me.ComboBox16.Location = New System.Drawing.Point(88, 98)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(64, 22)
        Me.ComboBox16.TabIndex = 7
        '
        'ComboBox15
        '
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.ItemHeight = 14
        Me.ComboBox15.Items.AddRange(New Object() {"NONE", "1", "2", "4", "INFINITE", "-2", "-5", "-10"})
        Me.ComboBox15.Location = New System.Drawing.Point(88, 46)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(72, 22)
        Me.ComboBox15.TabIndex = 3
        '
        'CheckBox5
        '
        Me.CheckBox5.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox5.Location = New System.Drawing.Point(88, 22)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox5.TabIndex = 1
        Me.CheckBox5.Text = "On"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.SystemColors.Control
        Me.Label85.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label85.Location = New System.Drawing.Point(8, 26)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(56, 12)
        Me.Label85.TabIndex = 0
        Me.Label85.Text = "Record"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.SystemColors.Control
        Me.Label84.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label84.Location = New System.Drawing.Point(8, 104)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(58, 12)
        Me.Label84.TabIndex = 6
        Me.Label84.Text = "Tone Data"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox10
        '
        Me.CheckBox10.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox10.Location = New System.Drawing.Point(88, 74)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox10.TabIndex = 5
        Me.CheckBox10.Text = "On"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.SystemColors.Control
        Me.Label83.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label83.Location = New System.Drawing.Point(8, 78)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(58, 12)
        Me.Label83.TabIndex = 4
        Me.Label83.Text = "Attenuator"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.SystemColors.Control
        Me.Label98.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label98.Location = New System.Drawing.Point(8, 52)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(58, 12)
        Me.Label98.TabIndex = 2
        Me.Label98.Text = "Delay"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(410, 246)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(244, 62)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Radio Information"
        '
        'Label25
        '
        Me.Label25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label25.Location = New System.Drawing.Point(152, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 12)
        Me.Label25.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(162, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(78, 12)
        Me.Label24.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(62, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 12)
        Me.Label23.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(8, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(140, 12)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Remote Command Version:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(110, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 12)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "ESN No."
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Version:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(684, 274)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 24)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Download"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.CheckBox20)
        Me.GroupBox4.Controls.Add(Me.Label67)
        Me.GroupBox4.Controls.Add(Me.ComboBox14)
        Me.GroupBox4.Controls.Add(Me.ComboBox13)
        Me.GroupBox4.Controls.Add(Me.ComboBox12)
        Me.GroupBox4.Controls.Add(Me.ComboBox11)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.CheckBox4)
        Me.GroupBox4.Controls.Add(Me.CheckBox3)
        Me.GroupBox4.Controls.Add(Me.CheckBox2)
        Me.GroupBox4.Controls.Add(Me.CheckBox1)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(476, 124)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "System"
        '
        'CheckBox20
        '
        Me.CheckBox20.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox20.Location = New System.Drawing.Point(430, 22)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox20.TabIndex = 17
        Me.CheckBox20.Text = "On"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.SystemColors.Control
        Me.Label67.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label67.Location = New System.Drawing.Point(358, 26)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(64, 12)
        Me.Label67.TabIndex = 16
        Me.Label67.Text = "APCO Card"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox14
        '
        Me.ComboBox14.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.ItemHeight = 14
        Me.ComboBox14.Items.AddRange(New Object() {"AUTO", "ON", "OFF"})
        Me.ComboBox14.Location = New System.Drawing.Point(276, 96)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(56, 22)
        Me.ComboBox14.TabIndex = 15
        '
        'ComboBox13
        '
        Me.ComboBox13.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.ItemHeight = 14
        Me.ComboBox13.Items.AddRange(New Object() {"CSQ", "TONE SQ", "TONE SEARCH"})
        Me.ComboBox13.Location = New System.Drawing.Point(276, 70)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(104, 22)
        Me.ComboBox13.TabIndex = 13
        '
        'ComboBox12
        '
        Me.ComboBox12.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.Enabled = False
        Me.ComboBox12.ItemHeight = 14
        Me.ComboBox12.Items.AddRange(New Object() {"57600", "38400", "19200", "9600", "4800", "2400", "OFF"})
        Me.ComboBox12.Location = New System.Drawing.Point(276, 20)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(72, 22)
        Me.ComboBox12.TabIndex = 9
        '
        'ComboBox11
        '
        Me.ComboBox11.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.ItemHeight = 14
        Me.ComboBox11.Items.AddRange(New Object() {"HIGH", "MEDIUM", "OFF"})
        Me.ComboBox11.Location = New System.Drawing.Point(96, 20)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(72, 22)
        Me.ComboBox11.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(180, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 12)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Comm Speed"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox4
        '
        Me.CheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox4.Location = New System.Drawing.Point(276, 46)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox4.TabIndex = 11
        Me.CheckBox4.Text = "On"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox3.Location = New System.Drawing.Point(96, 94)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox3.TabIndex = 7
        Me.CheckBox3.Text = "On"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox2.Location = New System.Drawing.Point(96, 70)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "On"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox1.Location = New System.Drawing.Point(96, 46)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "On"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(180, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 12)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Squelch Mode"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(180, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Speaker Mute"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(180, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 12)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Data Skip"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(8, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Enter Lock"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(8, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Beep Enabled"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(8, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Screen Mask"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(8, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "LCD Dimmer"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DynamicRadiowide_A
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "DynamicRadiowide_A"
        Me.Size = New System.Drawing.Size(838, 579)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
