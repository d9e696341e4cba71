Partial Class FrmImportRR
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Label181 As System.Windows.Forms.Label
        Dim Label191 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportRR))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBox191 = New System.Windows.Forms.ComboBox
        Me.Button192 = New System.Windows.Forms.Button
        Me.Button191 = New System.Windows.Forms.Button
        Me.ComboBox171 = New System.Windows.Forms.ComboBox
        Me.ComboBox181 = New System.Windows.Forms.ComboBox
        Me.ComboBox141 = New System.Windows.Forms.ComboBox
        Me.Button162 = New System.Windows.Forms.Button
        Me.Label161 = New System.Windows.Forms.Label
        Me.ComboBox161 = New System.Windows.Forms.ComboBox
        Me.Label141 = New System.Windows.Forms.Label
        Me.Button142 = New System.Windows.Forms.Button
        Me.Button141 = New System.Windows.Forms.Button
        Me.Button182 = New System.Windows.Forms.Button
        Me.Button172 = New System.Windows.Forms.Button
        Me.Button132 = New System.Windows.Forms.Button
        Me.Button111 = New System.Windows.Forms.Button
        Me.Button121 = New System.Windows.Forms.Button
        Me.Button181 = New System.Windows.Forms.Button
        Me.Button171 = New System.Windows.Forms.Button
        Me.Label171 = New System.Windows.Forms.Label
        Me.Button151 = New System.Windows.Forms.Button
        Me.Button131 = New System.Windows.Forms.Button
        Me.Label131 = New System.Windows.Forms.Label
        Me.ComboBox131 = New System.Windows.Forms.ComboBox
        Me.Label151 = New System.Windows.Forms.Label
        Me.ComboBox151 = New System.Windows.Forms.ComboBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.ComboBox121 = New System.Windows.Forms.ComboBox
        Me.ComboBox111 = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CheckBox4006 = New System.Windows.Forms.CheckBox
        Me.Label4004 = New System.Windows.Forms.Label
        Me.Label4003 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label4002 = New System.Windows.Forms.Label
        Me.Label4001 = New System.Windows.Forms.Label
        Me.TextBox4002 = New System.Windows.Forms.TextBox
        Me.TextBox4001 = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.TreeView1 = New MyTreeView_B()
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label2006 = New System.Windows.Forms.Label
        Me.Label2007 = New System.Windows.Forms.Label
        Me.Label2001 = New System.Windows.Forms.Label
        Me.ComboBox2001 = New System.Windows.Forms.ComboBox
        Me.Label2005 = New System.Windows.Forms.Label
        Me.Label2004 = New System.Windows.Forms.Label
        Me.TextBox2004 = New System.Windows.Forms.TextBox
        Me.Label2003 = New System.Windows.Forms.Label
        Me.TextBox2003 = New System.Windows.Forms.TextBox
        Me.Label2002 = New System.Windows.Forms.Label
        Me.TextBox2002 = New System.Windows.Forms.TextBox
        Me.RadioButton2003 = New System.Windows.Forms.RadioButton
        Me.RadioButton2002 = New System.Windows.Forms.RadioButton
        Me.RadioButton2001 = New System.Windows.Forms.RadioButton
        Me.TextBox101 = New System.Windows.Forms.TextBox
        Me.Button2002 = New System.Windows.Forms.Button
        Me.Button2001 = New System.Windows.Forms.Button
        Me.TextBox2001 = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TextBox6001 = New System.Windows.Forms.TextBox
        Me.Label6001 = New System.Windows.Forms.Label
        Me.RadioButton6002 = New System.Windows.Forms.RadioButton
        Me.Button6002 = New System.Windows.Forms.Button
        Me.RadioButton6001 = New System.Windows.Forms.RadioButton
        Me.Button6001 = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.CheckBox512 = New System.Windows.Forms.CheckBox
        Me.Label510 = New System.Windows.Forms.Label
        Me.TextBox511 = New System.Windows.Forms.TextBox
        Me.Label509 = New System.Windows.Forms.Label
        Me.Button512 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Label181 = New System.Windows.Forms.Label
        Label191 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label181
        '
        Label181.AutoSize = True
        Label181.Location = New System.Drawing.Point(10, 498)
        Label181.Name = "Label181"
        Label181.Size = New System.Drawing.Size(85, 32)
        Label181.TabIndex = 28
        Label181.Text = "County Trunk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Systems"
        '
        'Label191
        '
        Label191.AutoSize = True
        Label191.Location = New System.Drawing.Point(10, 76)
        Label191.Name = "Label191"
        Label191.Size = New System.Drawing.Size(71, 16)
        Label191.TabIndex = 3
        Label191.Text = "Nationwide"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox191)
        Me.GroupBox1.Controls.Add(Me.Button192)
        Me.GroupBox1.Controls.Add(Me.Button191)
        Me.GroupBox1.Controls.Add(Label191)
        Me.GroupBox1.Controls.Add(Me.ComboBox171)
        Me.GroupBox1.Controls.Add(Me.ComboBox181)
        Me.GroupBox1.Controls.Add(Me.ComboBox141)
        Me.GroupBox1.Controls.Add(Me.Button162)
        Me.GroupBox1.Controls.Add(Me.Label161)
        Me.GroupBox1.Controls.Add(Me.ComboBox161)
        Me.GroupBox1.Controls.Add(Me.Label141)
        Me.GroupBox1.Controls.Add(Me.Button142)
        Me.GroupBox1.Controls.Add(Me.Button141)
        Me.GroupBox1.Controls.Add(Me.Button182)
        Me.GroupBox1.Controls.Add(Me.Button172)
        Me.GroupBox1.Controls.Add(Me.Button132)
        Me.GroupBox1.Controls.Add(Me.Button111)
        Me.GroupBox1.Controls.Add(Me.Button121)
        Me.GroupBox1.Controls.Add(Me.Button181)
        Me.GroupBox1.Controls.Add(Label181)
        Me.GroupBox1.Controls.Add(Me.Button171)
        Me.GroupBox1.Controls.Add(Me.Label171)
        Me.GroupBox1.Controls.Add(Me.Button151)
        Me.GroupBox1.Controls.Add(Me.Button131)
        Me.GroupBox1.Controls.Add(Me.Label131)
        Me.GroupBox1.Controls.Add(Me.ComboBox131)
        Me.GroupBox1.Controls.Add(Me.Label151)
        Me.GroupBox1.Controls.Add(Me.ComboBox151)
        Me.GroupBox1.Controls.Add(Me.Label121)
        Me.GroupBox1.Controls.Add(Me.Label111)
        Me.GroupBox1.Controls.Add(Me.ComboBox121)
        Me.GroupBox1.Controls.Add(Me.ComboBox111)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(292, 573)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select"
        '
        'ComboBox191
        '
        Me.ComboBox191.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox191.Enabled = False
        Me.ComboBox191.FormattingEnabled = True
        Me.ComboBox191.Location = New System.Drawing.Point(10, 98)
        Me.ComboBox191.Name = "ComboBox191"
        Me.ComboBox191.Size = New System.Drawing.Size(272, 24)
        Me.ComboBox191.Sorted = True
        Me.ComboBox191.TabIndex = 6
        '
        'Button192
        '
        Me.Button192.Location = New System.Drawing.Point(98, 71)
        Me.Button192.Name = "Button192"
        Me.Button192.Size = New System.Drawing.Size(80, 26)
        Me.Button192.TabIndex = 4
        Me.Button192.Text = "Get Data"
        Me.Button192.UseVisualStyleBackColor = True
        '
        'Button191
        '
        Me.Button191.Location = New System.Drawing.Point(182, 71)
        Me.Button191.Name = "Button191"
        Me.Button191.Size = New System.Drawing.Size(101, 26)
        Me.Button191.TabIndex = 5
        Me.Button191.Text = "RR Web Page"
        Me.Button191.UseVisualStyleBackColor = True
        '
        'ComboBox171
        '
        Me.ComboBox171.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox171.Enabled = False
        Me.ComboBox171.FormattingEnabled = True
        Me.ComboBox171.Location = New System.Drawing.Point(10, 470)
        Me.ComboBox171.Name = "ComboBox171"
        Me.ComboBox171.Size = New System.Drawing.Size(272, 24)
        Me.ComboBox171.Sorted = True
        Me.ComboBox171.TabIndex = 27
        '
        'ComboBox181
        '
        Me.ComboBox181.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox181.Enabled = False
        Me.ComboBox181.FormattingEnabled = True
        Me.ComboBox181.Location = New System.Drawing.Point(10, 536)
        Me.ComboBox181.Name = "ComboBox181"
        Me.ComboBox181.Size = New System.Drawing.Size(272, 24)
        Me.ComboBox181.Sorted = True
        Me.ComboBox181.TabIndex = 31
        '
        'ComboBox141
        '
        Me.ComboBox141.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox141.Enabled = False
        Me.ComboBox141.FormattingEnabled = True
        Me.ComboBox141.Location = New System.Drawing.Point(10, 287)
        Me.ComboBox141.Name = "ComboBox141"
        Me.ComboBox141.Size = New System.Drawing.Size(272, 24)
        Me.ComboBox141.Sorted = True
        Me.ComboBox141.TabIndex = 17
        '
        'Button162
        '
        Me.Button162.Location = New System.Drawing.Point(124, 376)
        Me.Button162.Name = "Button162"
        Me.Button162.Size = New System.Drawing.Size(80, 26)
        Me.Button162.TabIndex = 22
        Me.Button162.Text = "Get Data"
        Me.Button162.UseVisualStyleBackColor = True
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(10, 384)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(105, 16)
        Me.Label161.TabIndex = 21
        Me.Label161.Text = "County Systems"
        '
        'ComboBox161
        '
        Me.ComboBox161.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox161.Enabled = False
        Me.ComboBox161.FormattingEnabled = True
        Me.ComboBox161.Location = New System.Drawing.Point(10, 405)
        Me.ComboBox161.Name = "ComboBox161"
        Me.ComboBox161.Size = New System.Drawing.Size(272, 24)
        Me.ComboBox161.Sorted = True
        Me.ComboBox161.TabIndex = 23
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(10, 249)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(75, 32)
        Me.Label141.TabIndex = 14
        Me.Label141.Text = "State Trunk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Systems"
        '
        'Button142
        '
        Me.Button142.Location = New System.Drawing.Point(98, 258)
        Me.Button142.Name = "Button142"
        Me.Button142.Size = New System.Drawing.Size(80, 26)
        Me.Button142.TabIndex = 15
        Me.Button142.Text = "Get Data"
        Me.Button142.UseVisualStyleBackColor = True
        '
        'Button141
        '
        Me.Button141.Location = New System.Drawing.Point(181, 258)
        Me.Button141.Name = "Button141"
        Me.Button141.Size = New System.Drawing.Size(101, 26)
        Me.Button141.TabIndex = 16
        Me.Button141.Text = "RR Web Page"
        Me.Button141.UseVisualStyleBackColor = True
        '
        'Button182
        '
        Me.Button182.Location = New System.Drawing.Point(98, 506)
        Me.Button182.Name = "Button182"
        Me.Button182.Size = New System.Drawing.Size(80, 26)
        Me.Button182.TabIndex = 29
        Me.Button182.Text = "Get Data"
        Me.Button182.UseVisualStyleBackColor = True
        '
        'Button172
        '
        Me.Button172.Location = New System.Drawing.Point(98, 442)
        Me.Button172.Name = "Button172"
        Me.Button172.Size = New System.Drawing.Size(80, 26)
        Me.Button172.TabIndex = 25
        Me.Button172.Text = "Get Data"
        Me.Button172.UseVisualStyleBackColor = True
        '
        'Button132
        '
        Me.Button132.Location = New System.Drawing.Point(98, 193)
        Me.Button132.Name = "Button132"
        Me.Button132.Size = New System.Drawing.Size(80, 26)
        Me.Button132.TabIndex = 11
        Me.Button132.Text = "Get Data"
        Me.Button132.UseVisualStyleBackColor = True
        '
        'Button111
        '
        Me.Button111.Location = New System.Drawing.Point(182, 14)
        Me.Button111.Name = "Button111"
        Me.Button111.Size = New System.Drawing.Size(101, 26)
        Me.Button111.TabIndex = 1
        Me.Button111.Text = "RR Web Page"
        Me.Button111.UseVisualStyleBackColor = True
        '
        'Button121
        '
        Me.Button121.Location = New System.Drawing.Point(181, 129)
        Me.Button121.Name = "Button121"
        Me.Button121.Size = New System.Drawing.Size(101, 26)
        Me.Button121.TabIndex = 8
        Me.Button121.Text = "RR Web Page"
        Me.Button121.UseVisualStyleBackColor = True
        '
        'Button181
        '
        Me.Button181.Location = New System.Drawing.Point(181, 506)
        Me.Button181.Name = "Button181"
        Me.Button181.Size = New System.Drawing.Size(101, 26)
        Me.Button181.TabIndex = 30
        Me.Button181.Text = "RR Web Page"
        Me.Button181.UseVisualStyleBackColor = True
        '
        'Button171
        '
        Me.Button171.Location = New System.Drawing.Point(181, 442)
        Me.Button171.Name = "Button171"
        Me.Button171.Size = New System.Drawing.Size(101, 26)
        Me.Button171.TabIndex = 26
        Me.Button171.Text = "RR Web Page"
        Me.Button171.UseVisualStyleBackColor = True
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(10, 433)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(85, 32)
        Me.Label171.TabIndex = 24
        Me.Label171.Text = "Other County" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Systems"
        '
        'Button151
        '
        Me.Button151.Location = New System.Drawing.Point(181, 317)
        Me.Button151.Name = "Button151"
        Me.Button151.Size = New System.Drawing.Size(101, 26)
        Me.Button151.TabIndex = 19
        Me.Button151.Text = "RR Web Page"
        Me.Button151.UseVisualStyleBackColor = True
        '
        'Button131
        '
        Me.Button131.Location = New System.Drawing.Point(181, 193)
        Me.Button131.Name = "Button131"
        Me.Button131.Size = New System.Drawing.Size(101, 26)
        Me.Button131.TabIndex = 12
        Me.Button131.Text = "RR Web Page"
        Me.Button131.UseVisualStyleBackColor = True
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(10, 184)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(60, 32)
        Me.Label131.TabIndex = 10
        Me.Label131.Text = "State" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Systems"
        '
        'ComboBox131
        '
        Me.ComboBox131.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox131.Enabled = False
        Me.ComboBox131.FormattingEnabled = True
        Me.ComboBox131.Location = New System.Drawing.Point(10, 222)
        Me.ComboBox131.Name = "ComboBox131"
        Me.ComboBox131.Size = New System.Drawing.Size(272, 24)
        Me.ComboBox131.Sorted = True
        Me.ComboBox131.TabIndex = 13
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(10, 326)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(49, 16)
        Me.Label151.TabIndex = 18
        Me.Label151.Text = "County"
        '
        'ComboBox151
        '
        Me.ComboBox151.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox151.Enabled = False
        Me.ComboBox151.FormattingEnabled = True
        Me.ComboBox151.Location = New System.Drawing.Point(10, 346)
        Me.ComboBox151.Name = "ComboBox151"
        Me.ComboBox151.Size = New System.Drawing.Size(272, 24)
        Me.ComboBox151.Sorted = True
        Me.ComboBox151.TabIndex = 20
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(10, 135)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(114, 16)
        Me.Label121.TabIndex = 7
        Me.Label121.Text = "State / Providence"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(10, 19)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(53, 16)
        Me.Label111.TabIndex = 0
        Me.Label111.Text = "Country"
        '
        'ComboBox121
        '
        Me.ComboBox121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox121.Enabled = False
        Me.ComboBox121.FormattingEnabled = True
        Me.ComboBox121.Location = New System.Drawing.Point(10, 156)
        Me.ComboBox121.Name = "ComboBox121"
        Me.ComboBox121.Size = New System.Drawing.Size(272, 24)
        Me.ComboBox121.Sorted = True
        Me.ComboBox121.TabIndex = 9
        '
        'ComboBox111
        '
        Me.ComboBox111.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox111.Enabled = False
        Me.ComboBox111.FormattingEnabled = True
        Me.ComboBox111.Location = New System.Drawing.Point(10, 41)
        Me.ComboBox111.Name = "ComboBox111"
        Me.ComboBox111.Size = New System.Drawing.Size(272, 24)
        Me.ComboBox111.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.CheckBox4006)
        Me.GroupBox4.Controls.Add(Me.Label4004)
        Me.GroupBox4.Controls.Add(Me.Label4003)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.Label4002)
        Me.GroupBox4.Controls.Add(Me.Label4001)
        Me.GroupBox4.Controls.Add(Me.TextBox4002)
        Me.GroupBox4.Controls.Add(Me.TextBox4001)
        Me.GroupBox4.Location = New System.Drawing.Point(816, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(269, 210)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Login"
        '
        'CheckBox4006
        '
        Me.CheckBox4006.AutoSize = True
        Me.CheckBox4006.Location = New System.Drawing.Point(140, 176)
        Me.CheckBox4006.Name = "CheckBox4006"
        Me.CheckBox4006.Size = New System.Drawing.Size(112, 20)
        Me.CheckBox4006.TabIndex = 7
        Me.CheckBox4006.Text = "Remember Me"
        Me.CheckBox4006.UseVisualStyleBackColor = True
        '
        'Label4004
        '
        Me.Label4004.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4004.Location = New System.Drawing.Point(10, 142)
        Me.Label4004.Name = "Label4004"
        Me.Label4004.Size = New System.Drawing.Size(253, 22)
        Me.Label4004.TabIndex = 5
        Me.Label4004.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4003
        '
        Me.Label4003.AutoSize = True
        Me.Label4003.Location = New System.Drawing.Point(10, 120)
        Me.Label4003.Name = "Label4003"
        Me.Label4003.Size = New System.Drawing.Size(148, 16)
        Me.Label4003.TabIndex = 4
        Me.Label4003.Text = "RR Subscription Status:"
        Me.Label4003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.ForeColor = System.Drawing.Color.DarkRed
        Me.Button1.Location = New System.Drawing.Point(10, 172)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 26)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Connect"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4002
        '
        Me.Label4002.AutoSize = True
        Me.Label4002.Location = New System.Drawing.Point(13, 70)
        Me.Label4002.Name = "Label4002"
        Me.Label4002.Size = New System.Drawing.Size(65, 16)
        Me.Label4002.TabIndex = 2
        Me.Label4002.Text = "Password"
        '
        'Label4001
        '
        Me.Label4001.AutoSize = True
        Me.Label4001.Location = New System.Drawing.Point(10, 20)
        Me.Label4001.Name = "Label4001"
        Me.Label4001.Size = New System.Drawing.Size(73, 16)
        Me.Label4001.TabIndex = 0
        Me.Label4001.Text = "User Name"
        '
        'TextBox4002
        '
        Me.TextBox4002.Location = New System.Drawing.Point(10, 91)
        Me.TextBox4002.Name = "TextBox4002"
        Me.TextBox4002.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox4002.Size = New System.Drawing.Size(253, 22)
        Me.TextBox4002.TabIndex = 3
        '
        'TextBox4001
        '
        Me.TextBox4001.AcceptsReturn = True
        Me.TextBox4001.Location = New System.Drawing.Point(10, 41)
        Me.TextBox4001.Name = "TextBox4001"
        Me.TextBox4001.Size = New System.Drawing.Size(253, 22)
        Me.TextBox4001.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Enabled = False
        Me.TabControl1.Location = New System.Drawing.Point(6, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(800, 628)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TextBox2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.Button11)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Button12)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.TreeView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(792, 599)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Select"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(314, 486)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Short Name To Fit Scanner"
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(314, 507)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(463, 22)
        Me.TextBox2.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(314, 434)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Long Name"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(314, 455)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(463, 22)
        Me.TextBox1.TabIndex = 4
        '
        'Button11
        '
        Me.Button11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button11.Location = New System.Drawing.Point(559, 542)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(101, 26)
        Me.Button11.TabIndex = 9
        Me.Button11.Text = "Expand All"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(314, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(463, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Tag = "01"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button12
        '
        Me.Button12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button12.Location = New System.Drawing.Point(676, 542)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(101, 26)
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "Collapse All"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button10.Location = New System.Drawing.Point(314, 542)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(101, 26)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Un Check All"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button9.Location = New System.Drawing.Point(429, 542)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(101, 26)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "Check All"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.CallingForm = MyTreeView_B.Form.[FrmImportRR]
        Me.TreeView1.CheckBoxes = True
        Me.TreeView1.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TreeView1.Indent = 20
        Me.TreeView1.Location = New System.Drawing.Point(314, 36)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedNode1 = Nothing
        Me.TreeView1.SelectedNodes = CType(resources.GetObject("TreeView1.SelectedNodes"), System.Collections.Generic.List(Of System.Windows.Forms.TreeNode))
        Me.TreeView1.SelectionDisable = False
        Me.TreeView1.Size = New System.Drawing.Size(463, 390)
        Me.TreeView1.TabIndex = 2
        Me.TreeView1.TreeViewSelectMode = MyTreeView_B.TreeViewSelectionMode.SingleSelect
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label2006)
        Me.TabPage2.Controls.Add(Me.Label2007)
        Me.TabPage2.Controls.Add(Me.Label2001)
        Me.TabPage2.Controls.Add(Me.ComboBox2001)
        Me.TabPage2.Controls.Add(Me.Label2005)
        Me.TabPage2.Controls.Add(Me.Label2004)
        Me.TabPage2.Controls.Add(Me.TextBox2004)
        Me.TabPage2.Controls.Add(Me.Label2003)
        Me.TabPage2.Controls.Add(Me.TextBox2003)
        Me.TabPage2.Controls.Add(Me.Label2002)
        Me.TabPage2.Controls.Add(Me.TextBox2002)
        Me.TabPage2.Controls.Add(Me.RadioButton2003)
        Me.TabPage2.Controls.Add(Me.RadioButton2002)
        Me.TabPage2.Controls.Add(Me.RadioButton2001)
        Me.TabPage2.Controls.Add(Me.TextBox101)
        Me.TabPage2.Controls.Add(Me.Button2002)
        Me.TabPage2.Controls.Add(Me.Button2001)
        Me.TabPage2.Controls.Add(Me.TextBox2001)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(792, 602)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Search"
        '
        'Label2006
        '
        Me.Label2006.AutoSize = True
        Me.Label2006.Enabled = False
        Me.Label2006.Location = New System.Drawing.Point(192, 110)
        Me.Label2006.Name = "Label2006"
        Me.Label2006.Size = New System.Drawing.Size(76, 16)
        Me.Label2006.TabIndex = 7
        Me.Label2006.Text = "(34.839964)"
        '
        'Label2007
        '
        Me.Label2007.AutoSize = True
        Me.Label2007.Enabled = False
        Me.Label2007.Location = New System.Drawing.Point(292, 110)
        Me.Label2007.Name = "Label2007"
        Me.Label2007.Size = New System.Drawing.Size(86, 16)
        Me.Label2007.TabIndex = 10
        Me.Label2007.Text = "(-115.967051)"
        '
        'Label2001
        '
        Me.Label2001.AutoSize = True
        Me.Label2001.Location = New System.Drawing.Point(164, 14)
        Me.Label2001.Name = "Label2001"
        Me.Label2001.Size = New System.Drawing.Size(59, 16)
        Me.Label2001.TabIndex = 3
        Me.Label2001.Text = "Zip Code"
        '
        'ComboBox2001
        '
        Me.ComboBox2001.FormattingEnabled = True
        Me.ComboBox2001.Location = New System.Drawing.Point(499, 87)
        Me.ComboBox2001.Name = "ComboBox2001"
        Me.ComboBox2001.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox2001.TabIndex = 14
        '
        'Label2005
        '
        Me.Label2005.AutoSize = True
        Me.Label2005.Location = New System.Drawing.Point(499, 66)
        Me.Label2005.Name = "Label2005"
        Me.Label2005.Size = New System.Drawing.Size(31, 16)
        Me.Label2005.TabIndex = 13
        Me.Label2005.Text = "Unit"
        '
        'Label2004
        '
        Me.Label2004.AutoSize = True
        Me.Label2004.Location = New System.Drawing.Point(394, 66)
        Me.Label2004.Name = "Label2004"
        Me.Label2004.Size = New System.Drawing.Size(45, 16)
        Me.Label2004.TabIndex = 11
        Me.Label2004.Text = "Range"
        '
        'TextBox2004
        '
        Me.TextBox2004.Location = New System.Drawing.Point(394, 87)
        Me.TextBox2004.Name = "TextBox2004"
        Me.TextBox2004.Size = New System.Drawing.Size(90, 22)
        Me.TextBox2004.TabIndex = 12
        '
        'Label2003
        '
        Me.Label2003.AutoSize = True
        Me.Label2003.Location = New System.Drawing.Point(289, 66)
        Me.Label2003.Name = "Label2003"
        Me.Label2003.Size = New System.Drawing.Size(64, 16)
        Me.Label2003.TabIndex = 8
        Me.Label2003.Text = "Longitude"
        '
        'TextBox2003
        '
        Me.TextBox2003.Location = New System.Drawing.Point(289, 87)
        Me.TextBox2003.Name = "TextBox2003"
        Me.TextBox2003.Size = New System.Drawing.Size(90, 22)
        Me.TextBox2003.TabIndex = 9
        '
        'Label2002
        '
        Me.Label2002.AutoSize = True
        Me.Label2002.Location = New System.Drawing.Point(184, 66)
        Me.Label2002.Name = "Label2002"
        Me.Label2002.Size = New System.Drawing.Size(54, 16)
        Me.Label2002.TabIndex = 5
        Me.Label2002.Text = "Latitude"
        '
        'TextBox2002
        '
        Me.TextBox2002.Location = New System.Drawing.Point(184, 87)
        Me.TextBox2002.Name = "TextBox2002"
        Me.TextBox2002.Size = New System.Drawing.Size(90, 22)
        Me.TextBox2002.TabIndex = 6
        '
        'RadioButton2003
        '
        Me.RadioButton2003.AutoSize = True
        Me.RadioButton2003.Location = New System.Drawing.Point(9, 66)
        Me.RadioButton2003.Name = "RadioButton2003"
        Me.RadioButton2003.Size = New System.Drawing.Size(163, 20)
        Me.RadioButton2003.TabIndex = 2
        Me.RadioButton2003.Text = "Get Proximity Callsigns"
        Me.RadioButton2003.UseVisualStyleBackColor = True
        '
        'RadioButton2002
        '
        Me.RadioButton2002.AutoSize = True
        Me.RadioButton2002.Location = New System.Drawing.Point(9, 40)
        Me.RadioButton2002.Name = "RadioButton2002"
        Me.RadioButton2002.Size = New System.Drawing.Size(72, 20)
        Me.RadioButton2002.TabIndex = 1
        Me.RadioButton2002.Text = "Callsign"
        Me.RadioButton2002.UseVisualStyleBackColor = True
        '
        'RadioButton2001
        '
        Me.RadioButton2001.AutoSize = True
        Me.RadioButton2001.Checked = True
        Me.RadioButton2001.Location = New System.Drawing.Point(9, 14)
        Me.RadioButton2001.Name = "RadioButton2001"
        Me.RadioButton2001.Size = New System.Drawing.Size(77, 20)
        Me.RadioButton2001.TabIndex = 0
        Me.RadioButton2001.TabStop = True
        Me.RadioButton2001.Text = "Zip Code"
        Me.RadioButton2001.UseVisualStyleBackColor = True
        '
        'TextBox101
        '
        Me.TextBox101.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox101.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox101.Location = New System.Drawing.Point(8, 171)
        Me.TextBox101.Multiline = True
        Me.TextBox101.Name = "TextBox101"
        Me.TextBox101.ReadOnly = True
        Me.TextBox101.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox101.Size = New System.Drawing.Size(778, 422)
        Me.TextBox101.TabIndex = 0
        '
        'Button2002
        '
        Me.Button2002.Location = New System.Drawing.Point(340, 138)
        Me.Button2002.Name = "Button2002"
        Me.Button2002.Size = New System.Drawing.Size(103, 26)
        Me.Button2002.TabIndex = 16
        Me.Button2002.Text = "RR Web Page"
        Me.Button2002.UseVisualStyleBackColor = True
        '
        'Button2001
        '
        Me.Button2001.Location = New System.Drawing.Point(211, 136)
        Me.Button2001.Name = "Button2001"
        Me.Button2001.Size = New System.Drawing.Size(78, 26)
        Me.Button2001.TabIndex = 15
        Me.Button2001.Text = "Search"
        Me.Button2001.UseVisualStyleBackColor = True
        '
        'TextBox2001
        '
        Me.TextBox2001.Location = New System.Drawing.Point(164, 35)
        Me.TextBox2001.Name = "TextBox2001"
        Me.TextBox2001.Size = New System.Drawing.Size(124, 22)
        Me.TextBox2001.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(792, 602)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Direct Entry"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBox6001)
        Me.GroupBox5.Controls.Add(Me.Label6001)
        Me.GroupBox5.Controls.Add(Me.RadioButton6002)
        Me.GroupBox5.Controls.Add(Me.Button6002)
        Me.GroupBox5.Controls.Add(Me.RadioButton6001)
        Me.GroupBox5.Controls.Add(Me.Button6001)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(261, 121)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Direct Enter"
        '
        'TextBox6001
        '
        Me.TextBox6001.Location = New System.Drawing.Point(110, 35)
        Me.TextBox6001.MaxLength = 6
        Me.TextBox6001.Name = "TextBox6001"
        Me.TextBox6001.Size = New System.Drawing.Size(78, 22)
        Me.TextBox6001.TabIndex = 2
        '
        'Label6001
        '
        Me.Label6001.Location = New System.Drawing.Point(67, 38)
        Me.Label6001.Name = "Label6001"
        Me.Label6001.Size = New System.Drawing.Size(30, 13)
        Me.Label6001.TabIndex = 5
        Me.Label6001.Text = "aid ="
        Me.Label6001.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton6002
        '
        Me.RadioButton6002.AutoSize = True
        Me.RadioButton6002.Location = New System.Drawing.Point(20, 45)
        Me.RadioButton6002.Name = "RadioButton6002"
        Me.RadioButton6002.Size = New System.Drawing.Size(43, 20)
        Me.RadioButton6002.TabIndex = 1
        Me.RadioButton6002.Text = "sid"
        Me.RadioButton6002.UseVisualStyleBackColor = True
        '
        'Button6002
        '
        Me.Button6002.AutoSize = True
        Me.Button6002.Location = New System.Drawing.Point(137, 79)
        Me.Button6002.Name = "Button6002"
        Me.Button6002.Size = New System.Drawing.Size(101, 26)
        Me.Button6002.TabIndex = 4
        Me.Button6002.Text = "RR Web Page"
        Me.Button6002.UseVisualStyleBackColor = True
        '
        'RadioButton6001
        '
        Me.RadioButton6001.AutoSize = True
        Me.RadioButton6001.Checked = True
        Me.RadioButton6001.Location = New System.Drawing.Point(20, 24)
        Me.RadioButton6001.Name = "RadioButton6001"
        Me.RadioButton6001.Size = New System.Drawing.Size(43, 20)
        Me.RadioButton6001.TabIndex = 0
        Me.RadioButton6001.TabStop = True
        Me.RadioButton6001.Text = "aid"
        Me.RadioButton6001.UseVisualStyleBackColor = True
        '
        'Button6001
        '
        Me.Button6001.AutoSize = True
        Me.Button6001.Location = New System.Drawing.Point(23, 79)
        Me.Button6001.Name = "Button6001"
        Me.Button6001.Size = New System.Drawing.Size(95, 26)
        Me.Button6001.TabIndex = 3
        Me.Button6001.Text = "Retrieve Data"
        Me.Button6001.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.CheckBox512)
        Me.GroupBox6.Controls.Add(Me.Label510)
        Me.GroupBox6.Controls.Add(Me.TextBox511)
        Me.GroupBox6.Controls.Add(Me.Label509)
        Me.GroupBox6.Controls.Add(Me.Button512)
        Me.GroupBox6.Location = New System.Drawing.Point(816, 294)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(269, 272)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Import"
        '
        'CheckBox512
        '
        Me.CheckBox512.AutoSize = True
        Me.CheckBox512.Location = New System.Drawing.Point(10, 101)
        Me.CheckBox512.Name = "CheckBox512"
        Me.CheckBox512.Size = New System.Drawing.Size(217, 20)
        Me.CheckBox512.TabIndex = 3
        Me.CheckBox512.Text = "Don't Import Encrypted Channels"
        Me.CheckBox512.UseVisualStyleBackColor = True
        '
        'Label510
        '
        Me.Label510.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label510.AutoSize = True
        Me.Label510.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label510.Location = New System.Drawing.Point(64, 54)
        Me.Label510.Name = "Label510"
        Me.Label510.Size = New System.Drawing.Size(143, 18)
        Me.Label510.TabIndex = 2
        Me.Label510.Text = "Bank 0 - List 0 - Item 0"
        Me.Label510.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox511
        '
        Me.TextBox511.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TextBox511.Location = New System.Drawing.Point(10, 54)
        Me.TextBox511.MaxLength = 4
        Me.TextBox511.Name = "TextBox511"
        Me.TextBox511.Size = New System.Drawing.Size(45, 22)
        Me.TextBox511.TabIndex = 1
        Me.TextBox511.Text = "1"
        '
        'Label509
        '
        Me.Label509.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label509.AutoSize = True
        Me.Label509.Location = New System.Drawing.Point(10, 30)
        Me.Label509.Name = "Label509"
        Me.Label509.Size = New System.Drawing.Size(171, 16)
        Me.Label509.TabIndex = 0
        Me.Label509.Text = "Starting Channel (1 To 1100)"
        Me.Label509.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button512
        '
        Me.Button512.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button512.Location = New System.Drawing.Point(88, 218)
        Me.Button512.Name = "Button512"
        Me.Button512.Size = New System.Drawing.Size(101, 26)
        Me.Button512.TabIndex = 4
        Me.Button512.Text = "Import"
        Me.Button512.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button14.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button14.Location = New System.Drawing.Point(904, 592)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(101, 26)
        Me.Button14.TabIndex = 4
        Me.Button14.Text = "Close"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.Button14)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1097, 643)
        Me.Panel1.TabIndex = 0
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(826, 238)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(223, 36)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "Channels - Use Description Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Instead Of Display Name"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'FrmImportRR
        '
        Me.AcceptButton = Me.Button512
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button14
        Me.ClientSize = New System.Drawing.Size(1097, 643)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBox = False
        Me.Name = "FrmImportRR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import RadioReference"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button9 As System.Windows.Forms.Button
    Public WithEvents Button10 As System.Windows.Forms.Button
    Public WithEvents Button11 As System.Windows.Forms.Button
    Public WithEvents Button12 As System.Windows.Forms.Button
    Public WithEvents Button14 As System.Windows.Forms.Button
    Public WithEvents Button2001 As System.Windows.Forms.Button
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents Label111 As System.Windows.Forms.Label
    Public WithEvents Label121 As System.Windows.Forms.Label
    Public WithEvents Label131 As System.Windows.Forms.Label
    Public WithEvents Label141 As System.Windows.Forms.Label
    Public WithEvents Label151 As System.Windows.Forms.Label
    Public WithEvents Label161 As System.Windows.Forms.Label
    Public WithEvents Label171 As System.Windows.Forms.Label
    Public WithEvents Label2006 As System.Windows.Forms.Label
    Public WithEvents Label2007 As System.Windows.Forms.Label
    Public WithEvents Label4001 As System.Windows.Forms.Label
    Public WithEvents Label4002 As System.Windows.Forms.Label
    Public WithEvents Label4003 As System.Windows.Forms.Label
    Public WithEvents Label4004 As System.Windows.Forms.Label
    Public WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents TextBox4001 As System.Windows.Forms.TextBox
    Public WithEvents TextBox4002 As System.Windows.Forms.TextBox

End Class
