Option Strict Off
Option Explicit On

Partial Public Class FrmRRImport
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBox191 = New System.Windows.Forms.ComboBox()
        Me.Button192 = New System.Windows.Forms.Button()
        Me.Button191 = New System.Windows.Forms.Button()
        Me.ComboBox171 = New System.Windows.Forms.ComboBox()
        Me.ComboBox181 = New System.Windows.Forms.ComboBox()
        Me.ComboBox141 = New System.Windows.Forms.ComboBox()
        Me.Button162 = New System.Windows.Forms.Button()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.ComboBox161 = New System.Windows.Forms.ComboBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Button142 = New System.Windows.Forms.Button()
        Me.Button141 = New System.Windows.Forms.Button()
        Me.Button182 = New System.Windows.Forms.Button()
        Me.Button172 = New System.Windows.Forms.Button()
        Me.Button132 = New System.Windows.Forms.Button()
        Me.Button111 = New System.Windows.Forms.Button()
        Me.Button121 = New System.Windows.Forms.Button()
        Me.Button181 = New System.Windows.Forms.Button()
        Me.Button171 = New System.Windows.Forms.Button()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.Button151 = New System.Windows.Forms.Button()
        Me.Button131 = New System.Windows.Forms.Button()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.ComboBox131 = New System.Windows.Forms.ComboBox()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.ComboBox151 = New System.Windows.Forms.ComboBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.ComboBox121 = New System.Windows.Forms.ComboBox()
        Me.ComboBox111 = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckBox4006 = New System.Windows.Forms.CheckBox()
        Me.Label4004 = New System.Windows.Forms.Label()
        Me.Label4003 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4002 = New System.Windows.Forms.Label()
        Me.Label4001 = New System.Windows.Forms.Label()
        Me.TextBox4002 = New System.Windows.Forms.TextBox()
        Me.TextBox4001 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.TreeView1 = New MyTreeView_B()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox413 = New System.Windows.Forms.TextBox()
        Me.Label412 = New System.Windows.Forms.Label()
        Me.TextBox451 = New System.Windows.Forms.TextBox()
        Me.TextBox449 = New System.Windows.Forms.TextBox()
        Me.TextBox447 = New System.Windows.Forms.TextBox()
        Me.TextBox445 = New System.Windows.Forms.TextBox()
        Me.TextBox443 = New System.Windows.Forms.TextBox()
        Me.TextBox429 = New System.Windows.Forms.TextBox()
        Me.TextBox411 = New System.Windows.Forms.TextBox()
        Me.Label410 = New System.Windows.Forms.Label()
        Me.TextBox427 = New System.Windows.Forms.TextBox()
        Me.TextBox425 = New System.Windows.Forms.TextBox()
        Me.TextBox423 = New System.Windows.Forms.TextBox()
        Me.TextBox409 = New System.Windows.Forms.TextBox()
        Me.TextBox405 = New System.Windows.Forms.TextBox()
        Me.TextBox407 = New System.Windows.Forms.TextBox()
        Me.TextBox403 = New System.Windows.Forms.TextBox()
        Me.Label408 = New System.Windows.Forms.Label()
        Me.Label422 = New System.Windows.Forms.Label()
        Me.CheckBox421 = New System.Windows.Forms.CheckBox()
        Me.CheckBox420 = New System.Windows.Forms.CheckBox()
        Me.Label426 = New System.Windows.Forms.Label()
        Me.Label424 = New System.Windows.Forms.Label()
        Me.Label450 = New System.Windows.Forms.Label()
        Me.Label444 = New System.Windows.Forms.Label()
        Me.Label428 = New System.Windows.Forms.Label()
        Me.Button421 = New System.Windows.Forms.Button()
        Me.Label442 = New System.Windows.Forms.Label()
        Me.Label448 = New System.Windows.Forms.Label()
        Me.Label406 = New System.Windows.Forms.Label()
        Me.Label404 = New System.Windows.Forms.Label()
        Me.Label402 = New System.Windows.Forms.Label()
        Me.Label446 = New System.Windows.Forms.Label()
        Me.Label401 = New System.Windows.Forms.Label()
        Me.Label421 = New System.Windows.Forms.Label()
        Me.Label441 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox335 = New System.Windows.Forms.TextBox()
        Me.Label334 = New System.Windows.Forms.Label()
        Me.TextBox333 = New System.Windows.Forms.TextBox()
        Me.Label332 = New System.Windows.Forms.Label()
        Me.TextBox331 = New System.Windows.Forms.TextBox()
        Me.Label330 = New System.Windows.Forms.Label()
        Me.Button321 = New System.Windows.Forms.Button()
        Me.TextBox329 = New System.Windows.Forms.TextBox()
        Me.Label328 = New System.Windows.Forms.Label()
        Me.TextBox327 = New System.Windows.Forms.TextBox()
        Me.TextBox325 = New System.Windows.Forms.TextBox()
        Me.TextBox323 = New System.Windows.Forms.TextBox()
        Me.Label324 = New System.Windows.Forms.Label()
        Me.Label322 = New System.Windows.Forms.Label()
        Me.Label326 = New System.Windows.Forms.Label()
        Me.Label321 = New System.Windows.Forms.Label()
        Me.TextBox315 = New System.Windows.Forms.TextBox()
        Me.Label314 = New System.Windows.Forms.Label()
        Me.TextBox313 = New System.Windows.Forms.TextBox()
        Me.Label312 = New System.Windows.Forms.Label()
        Me.Label311 = New System.Windows.Forms.Label()
        Me.TextBox303 = New System.Windows.Forms.TextBox()
        Me.Label302 = New System.Windows.Forms.Label()
        Me.Label301 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label2006 = New System.Windows.Forms.Label()
        Me.Label2007 = New System.Windows.Forms.Label()
        Me.Label2001 = New System.Windows.Forms.Label()
        Me.ComboBox2001 = New System.Windows.Forms.ComboBox()
        Me.Label2005 = New System.Windows.Forms.Label()
        Me.Label2004 = New System.Windows.Forms.Label()
        Me.TextBox2004 = New System.Windows.Forms.TextBox()
        Me.Label2003 = New System.Windows.Forms.Label()
        Me.TextBox2003 = New System.Windows.Forms.TextBox()
        Me.Label2002 = New System.Windows.Forms.Label()
        Me.TextBox2002 = New System.Windows.Forms.TextBox()
        Me.RadioButton2003 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2002 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2001 = New System.Windows.Forms.RadioButton()
        Me.TextBox101 = New System.Windows.Forms.TextBox()
        Me.Button2002 = New System.Windows.Forms.Button()
        Me.Button2001 = New System.Windows.Forms.Button()
        Me.TextBox2001 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextBox6001 = New System.Windows.Forms.TextBox()
        Me.Label6001 = New System.Windows.Forms.Label()
        Me.RadioButton6002 = New System.Windows.Forms.RadioButton()
        Me.Button6002 = New System.Windows.Forms.Button()
        Me.RadioButton6001 = New System.Windows.Forms.RadioButton()
        Me.Button6001 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TextBox511 = New System.Windows.Forms.TextBox()
        Me.CheckBox507 = New System.Windows.Forms.CheckBox()
        Me.Label510 = New System.Windows.Forms.Label()
        Me.Label509 = New System.Windows.Forms.Label()
        Me.ComboBox506 = New System.Windows.Forms.ComboBox()
        Me.ComboBox504 = New System.Windows.Forms.ComboBox()
        Me.Label503 = New System.Windows.Forms.Label()
        Me.Label505 = New System.Windows.Forms.Label()
        Me.Label501 = New System.Windows.Forms.Label()
        Me.TextBox502 = New System.Windows.Forms.TextBox()
        Me.Button512 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Dim Label181 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label1 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label181
        '
        Label181.Location = New System.Drawing.Point(9, 451)
        Label181.Name = "Label181"
        Label181.Size = New System.Drawing.Size(74, 36)
        Label181.TabIndex = 28
        Label181.Text = "County Trunk Systems"
        '
        'Label1
        '
        Label1.Location = New System.Drawing.Point(10, 66)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(74, 36)
        Label1.TabIndex = 3
        Label1.Text = "Nationwide Systems"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox191)
        Me.GroupBox1.Controls.Add(Me.Button192)
        Me.GroupBox1.Controls.Add(Me.Button191)
        Me.GroupBox1.Controls.Add(Label1)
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
        Me.GroupBox1.Size = New System.Drawing.Size(292, 512)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select"
        '
        'ComboBox191
        '
        Me.ComboBox191.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox191.Enabled = False
        Me.ComboBox191.FormattingEnabled = True
        Me.ComboBox191.Location = New System.Drawing.Point(10, 94)
        Me.ComboBox191.Name = "ComboBox191"
        Me.ComboBox191.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox191.Sorted = True
        Me.ComboBox191.TabIndex = 4
        '
        'Button192
        '
        Me.Button192.Location = New System.Drawing.Point(101, 70)
        Me.Button192.Name = "Button192"
        Me.Button192.Size = New System.Drawing.Size(86, 21)
        Me.Button192.TabIndex = 5
        Me.Button192.Text = "Retrieve Data"
        Me.Button192.UseVisualStyleBackColor = True
        '
        'Button191
        '
        Me.Button191.Location = New System.Drawing.Point(195, 70)
        Me.Button191.Name = "Button191"
        Me.Button191.Size = New System.Drawing.Size(86, 21)
        Me.Button191.TabIndex = 6
        Me.Button191.Text = "RR Web Page"
        Me.Button191.UseVisualStyleBackColor = True
        '
        'ComboBox171
        '
        Me.ComboBox171.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox171.Enabled = False
        Me.ComboBox171.FormattingEnabled = True
        Me.ComboBox171.Location = New System.Drawing.Point(9, 424)
        Me.ComboBox171.Name = "ComboBox171"
        Me.ComboBox171.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox171.Sorted = True
        Me.ComboBox171.TabIndex = 25
        '
        'ComboBox181
        '
        Me.ComboBox181.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox181.Enabled = False
        Me.ComboBox181.FormattingEnabled = True
        Me.ComboBox181.Location = New System.Drawing.Point(9, 479)
        Me.ComboBox181.Name = "ComboBox181"
        Me.ComboBox181.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox181.Sorted = True
        Me.ComboBox181.TabIndex = 29
        '
        'ComboBox141
        '
        Me.ComboBox141.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox141.Enabled = False
        Me.ComboBox141.FormattingEnabled = True
        Me.ComboBox141.Location = New System.Drawing.Point(10, 259)
        Me.ComboBox141.Name = "ComboBox141"
        Me.ComboBox141.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox141.Sorted = True
        Me.ComboBox141.TabIndex = 15
        '
        'Button162
        '
        Me.Button162.Location = New System.Drawing.Point(100, 345)
        Me.Button162.Name = "Button162"
        Me.Button162.Size = New System.Drawing.Size(86, 21)
        Me.Button162.TabIndex = 23
        Me.Button162.Text = "Retrieve Data"
        Me.Button162.UseVisualStyleBackColor = True
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(9, 352)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(82, 13)
        Me.Label161.TabIndex = 21
        Me.Label161.Text = "County Systems"
        '
        'ComboBox161
        '
        Me.ComboBox161.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox161.Enabled = False
        Me.ComboBox161.FormattingEnabled = True
        Me.ComboBox161.Location = New System.Drawing.Point(9, 369)
        Me.ComboBox161.Name = "ComboBox161"
        Me.ComboBox161.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox161.Sorted = True
        Me.ComboBox161.TabIndex = 22
        '
        'Label141
        '
        Me.Label141.Location = New System.Drawing.Point(10, 231)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(74, 36)
        Me.Label141.TabIndex = 14
        Me.Label141.Text = "State Trunk Systems"
        '
        'Button142
        '
        Me.Button142.Location = New System.Drawing.Point(101, 235)
        Me.Button142.Name = "Button142"
        Me.Button142.Size = New System.Drawing.Size(86, 21)
        Me.Button142.TabIndex = 16
        Me.Button142.Text = "Retrieve Data"
        Me.Button142.UseVisualStyleBackColor = True
        '
        'Button141
        '
        Me.Button141.Location = New System.Drawing.Point(195, 235)
        Me.Button141.Name = "Button141"
        Me.Button141.Size = New System.Drawing.Size(86, 21)
        Me.Button141.TabIndex = 17
        Me.Button141.Text = "RR Web Page"
        Me.Button141.UseVisualStyleBackColor = True
        '
        'Button182
        '
        Me.Button182.Location = New System.Drawing.Point(100, 455)
        Me.Button182.Name = "Button182"
        Me.Button182.Size = New System.Drawing.Size(86, 21)
        Me.Button182.TabIndex = 30
        Me.Button182.Text = "Retrieve Data"
        Me.Button182.UseVisualStyleBackColor = True
        '
        'Button172
        '
        Me.Button172.Location = New System.Drawing.Point(100, 400)
        Me.Button172.Name = "Button172"
        Me.Button172.Size = New System.Drawing.Size(86, 21)
        Me.Button172.TabIndex = 26
        Me.Button172.Text = "Retrieve Data"
        Me.Button172.UseVisualStyleBackColor = True
        '
        'Button132
        '
        Me.Button132.Location = New System.Drawing.Point(101, 180)
        Me.Button132.Name = "Button132"
        Me.Button132.Size = New System.Drawing.Size(86, 21)
        Me.Button132.TabIndex = 12
        Me.Button132.Text = "Retrieve Data"
        Me.Button132.UseVisualStyleBackColor = True
        '
        'Button111
        '
        Me.Button111.Location = New System.Drawing.Point(195, 15)
        Me.Button111.Name = "Button111"
        Me.Button111.Size = New System.Drawing.Size(86, 21)
        Me.Button111.TabIndex = 2
        Me.Button111.Text = "RR Web Page"
        Me.Button111.UseVisualStyleBackColor = True
        '
        'Button121
        '
        Me.Button121.Location = New System.Drawing.Point(195, 125)
        Me.Button121.Name = "Button121"
        Me.Button121.Size = New System.Drawing.Size(86, 21)
        Me.Button121.TabIndex = 9
        Me.Button121.Text = "RR Web Page"
        Me.Button121.UseVisualStyleBackColor = True
        '
        'Button181
        '
        Me.Button181.Location = New System.Drawing.Point(194, 455)
        Me.Button181.Name = "Button181"
        Me.Button181.Size = New System.Drawing.Size(86, 21)
        Me.Button181.TabIndex = 31
        Me.Button181.Text = "RR Web Page"
        Me.Button181.UseVisualStyleBackColor = True
        '
        'Button171
        '
        Me.Button171.Location = New System.Drawing.Point(194, 400)
        Me.Button171.Name = "Button171"
        Me.Button171.Size = New System.Drawing.Size(86, 21)
        Me.Button171.TabIndex = 27
        Me.Button171.Text = "RR Web Page"
        Me.Button171.UseVisualStyleBackColor = True
        '
        'Label171
        '
        Me.Label171.Location = New System.Drawing.Point(9, 396)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(74, 36)
        Me.Label171.TabIndex = 24
        Me.Label171.Text = "Other County Systems"
        '
        'Button151
        '
        Me.Button151.Location = New System.Drawing.Point(195, 290)
        Me.Button151.Name = "Button151"
        Me.Button151.Size = New System.Drawing.Size(86, 21)
        Me.Button151.TabIndex = 20
        Me.Button151.Text = "RR Web Page"
        Me.Button151.UseVisualStyleBackColor = True
        '
        'Button131
        '
        Me.Button131.Location = New System.Drawing.Point(195, 180)
        Me.Button131.Name = "Button131"
        Me.Button131.Size = New System.Drawing.Size(86, 21)
        Me.Button131.TabIndex = 13
        Me.Button131.Text = "RR Web Page"
        Me.Button131.UseVisualStyleBackColor = True
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(10, 187)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(74, 13)
        Me.Label131.TabIndex = 10
        Me.Label131.Text = "State Systems"
        '
        'ComboBox131
        '
        Me.ComboBox131.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox131.Enabled = False
        Me.ComboBox131.FormattingEnabled = True
        Me.ComboBox131.Location = New System.Drawing.Point(10, 204)
        Me.ComboBox131.Name = "ComboBox131"
        Me.ComboBox131.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox131.Sorted = True
        Me.ComboBox131.TabIndex = 11
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(10, 297)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(40, 13)
        Me.Label151.TabIndex = 18
        Me.Label151.Text = "County"
        '
        'ComboBox151
        '
        Me.ComboBox151.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox151.Enabled = False
        Me.ComboBox151.FormattingEnabled = True
        Me.ComboBox151.Location = New System.Drawing.Point(10, 314)
        Me.ComboBox151.Name = "ComboBox151"
        Me.ComboBox151.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox151.Sorted = True
        Me.ComboBox151.TabIndex = 19
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(10, 132)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(97, 13)
        Me.Label121.TabIndex = 7
        Me.Label121.Text = "State / Providence"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(10, 22)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(43, 13)
        Me.Label111.TabIndex = 0
        Me.Label111.Text = "Country"
        '
        'ComboBox121
        '
        Me.ComboBox121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox121.Enabled = False
        Me.ComboBox121.FormattingEnabled = True
        Me.ComboBox121.Location = New System.Drawing.Point(10, 149)
        Me.ComboBox121.Name = "ComboBox121"
        Me.ComboBox121.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox121.Sorted = True
        Me.ComboBox121.TabIndex = 8
        '
        'ComboBox111
        '
        Me.ComboBox111.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox111.Enabled = False
        Me.ComboBox111.FormattingEnabled = True
        Me.ComboBox111.Location = New System.Drawing.Point(10, 39)
        Me.ComboBox111.Name = "ComboBox111"
        Me.ComboBox111.Size = New System.Drawing.Size(272, 21)
        Me.ComboBox111.Sorted = True
        Me.ComboBox111.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBox4006)
        Me.GroupBox4.Controls.Add(Me.Label4004)
        Me.GroupBox4.Controls.Add(Me.Label4003)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.Label4002)
        Me.GroupBox4.Controls.Add(Me.Label4001)
        Me.GroupBox4.Controls.Add(Me.TextBox4002)
        Me.GroupBox4.Controls.Add(Me.TextBox4001)
        Me.GroupBox4.Location = New System.Drawing.Point(997, 23)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(189, 186)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Login"
        '
        'CheckBox4006
        '
        Me.CheckBox4006.AutoSize = True
        Me.CheckBox4006.Location = New System.Drawing.Point(10, 152)
        Me.CheckBox4006.Name = "CheckBox4006"
        Me.CheckBox4006.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox4006.TabIndex = 6
        Me.CheckBox4006.Text = "Remember Me"
        Me.CheckBox4006.UseVisualStyleBackColor = True
        '
        'Label4004
        '
        Me.Label4004.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4004.Location = New System.Drawing.Point(10, 120)
        Me.Label4004.Name = "Label4004"
        Me.Label4004.Size = New System.Drawing.Size(167, 22)
        Me.Label4004.TabIndex = 5
        Me.Label4004.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4003
        '
        Me.Label4003.AutoSize = True
        Me.Label4003.Location = New System.Drawing.Point(10, 102)
        Me.Label4003.Name = "Label4003"
        Me.Label4003.Size = New System.Drawing.Size(120, 13)
        Me.Label4003.TabIndex = 4
        Me.Label4003.Text = "RR Subscription Status:"
        Me.Label4003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.DarkRed
        Me.Button1.Location = New System.Drawing.Point(107, 148)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Connect"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4002
        '
        Me.Label4002.AutoSize = True
        Me.Label4002.Location = New System.Drawing.Point(13, 60)
        Me.Label4002.Name = "Label4002"
        Me.Label4002.Size = New System.Drawing.Size(53, 13)
        Me.Label4002.TabIndex = 2
        Me.Label4002.Text = "Password"
        '
        'Label4001
        '
        Me.Label4001.AutoSize = True
        Me.Label4001.Location = New System.Drawing.Point(10, 18)
        Me.Label4001.Name = "Label4001"
        Me.Label4001.Size = New System.Drawing.Size(60, 13)
        Me.Label4001.TabIndex = 0
        Me.Label4001.Text = "User Name"
        '
        'TextBox4002
        '
        Me.TextBox4002.Location = New System.Drawing.Point(10, 77)
        Me.TextBox4002.Name = "TextBox4002"
        Me.TextBox4002.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox4002.Size = New System.Drawing.Size(167, 20)
        Me.TextBox4002.TabIndex = 3
        '
        'TextBox4001
        '
        Me.TextBox4001.AcceptsReturn = True
        Me.TextBox4001.Location = New System.Drawing.Point(10, 35)
        Me.TextBox4001.Name = "TextBox4001"
        Me.TextBox4001.Size = New System.Drawing.Size(167, 20)
        Me.TextBox4001.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Enabled = False
        Me.TabControl1.Location = New System.Drawing.Point(6, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(981, 562)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Button11)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Button12)
        Me.TabPage1.Controls.Add(Me.TreeView1)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(973, 536)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Select"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(317, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(281, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Tag = "01"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(479, 455)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(87, 23)
        Me.Button11.TabIndex = 5
        Me.Button11.Text = "Expand All"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(479, 487)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(87, 23)
        Me.Button12.TabIndex = 6
        Me.Button12.Text = "Collapse All"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.CallingForm = MyTreeView_B.Form.FrmImportRR
        Me.TreeView1.CheckBoxes = True
        Me.TreeView1.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TreeView1.Indent = 20
        Me.TreeView1.Location = New System.Drawing.Point(317, 34)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(281, 400)
        Me.TreeView1.TabIndex = 1
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(349, 487)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(87, 23)
        Me.Button10.TabIndex = 4
        Me.Button10.Text = "Un Check All"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(349, 455)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(87, 23)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Check All"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox413)
        Me.GroupBox3.Controls.Add(Me.Label412)
        Me.GroupBox3.Controls.Add(Me.TextBox451)
        Me.GroupBox3.Controls.Add(Me.TextBox449)
        Me.GroupBox3.Controls.Add(Me.TextBox447)
        Me.GroupBox3.Controls.Add(Me.TextBox445)
        Me.GroupBox3.Controls.Add(Me.TextBox443)
        Me.GroupBox3.Controls.Add(Me.TextBox429)
        Me.GroupBox3.Controls.Add(Me.TextBox411)
        Me.GroupBox3.Controls.Add(Me.Label410)
        Me.GroupBox3.Controls.Add(Me.TextBox427)
        Me.GroupBox3.Controls.Add(Me.TextBox425)
        Me.GroupBox3.Controls.Add(Me.TextBox423)
        Me.GroupBox3.Controls.Add(Me.TextBox409)
        Me.GroupBox3.Controls.Add(Me.TextBox405)
        Me.GroupBox3.Controls.Add(Me.TextBox407)
        Me.GroupBox3.Controls.Add(Me.TextBox403)
        Me.GroupBox3.Controls.Add(Me.Label408)
        Me.GroupBox3.Controls.Add(Me.Label422)
        Me.GroupBox3.Controls.Add(Me.CheckBox421)
        Me.GroupBox3.Controls.Add(Me.CheckBox420)
        Me.GroupBox3.Controls.Add(Me.Label426)
        Me.GroupBox3.Controls.Add(Me.Label424)
        Me.GroupBox3.Controls.Add(Me.Label450)
        Me.GroupBox3.Controls.Add(Me.Label444)
        Me.GroupBox3.Controls.Add(Me.Label428)
        Me.GroupBox3.Controls.Add(Me.Button421)
        Me.GroupBox3.Controls.Add(Me.Label442)
        Me.GroupBox3.Controls.Add(Me.Label448)
        Me.GroupBox3.Controls.Add(Me.Label406)
        Me.GroupBox3.Controls.Add(Me.Label404)
        Me.GroupBox3.Controls.Add(Me.Label402)
        Me.GroupBox3.Controls.Add(Me.Label446)
        Me.GroupBox3.Controls.Add(Me.Label401)
        Me.GroupBox3.Controls.Add(Me.Label421)
        Me.GroupBox3.Controls.Add(Me.Label441)
        Me.GroupBox3.Location = New System.Drawing.Point(613, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(347, 512)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "From RadioReference Database"
        Me.GroupBox3.Visible = False
        '
        'TextBox413
        '
        Me.TextBox413.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox413.Location = New System.Drawing.Point(86, 183)
        Me.TextBox413.Name = "TextBox413"
        Me.TextBox413.ReadOnly = True
        Me.TextBox413.Size = New System.Drawing.Size(254, 20)
        Me.TextBox413.TabIndex = 12
        '
        'Label412
        '
        Me.Label412.AutoSize = True
        Me.Label412.Location = New System.Drawing.Point(9, 184)
        Me.Label412.Name = "Label412"
        Me.Label412.Size = New System.Drawing.Size(48, 13)
        Me.Label412.TabIndex = 11
        Me.Label412.Text = "Location"
        '
        'TextBox451
        '
        Me.TextBox451.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox451.Location = New System.Drawing.Point(86, 463)
        Me.TextBox451.Name = "TextBox451"
        Me.TextBox451.ReadOnly = True
        Me.TextBox451.Size = New System.Drawing.Size(144, 20)
        Me.TextBox451.TabIndex = 35
        '
        'TextBox449
        '
        Me.TextBox449.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox449.Location = New System.Drawing.Point(292, 441)
        Me.TextBox449.Name = "TextBox449"
        Me.TextBox449.ReadOnly = True
        Me.TextBox449.Size = New System.Drawing.Size(46, 20)
        Me.TextBox449.TabIndex = 33
        '
        'TextBox447
        '
        Me.TextBox447.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox447.Location = New System.Drawing.Point(86, 441)
        Me.TextBox447.Name = "TextBox447"
        Me.TextBox447.ReadOnly = True
        Me.TextBox447.Size = New System.Drawing.Size(144, 20)
        Me.TextBox447.TabIndex = 31
        '
        'TextBox445
        '
        Me.TextBox445.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox445.Location = New System.Drawing.Point(86, 419)
        Me.TextBox445.Name = "TextBox445"
        Me.TextBox445.ReadOnly = True
        Me.TextBox445.Size = New System.Drawing.Size(254, 20)
        Me.TextBox445.TabIndex = 29
        '
        'TextBox443
        '
        Me.TextBox443.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox443.Location = New System.Drawing.Point(86, 397)
        Me.TextBox443.Name = "TextBox443"
        Me.TextBox443.ReadOnly = True
        Me.TextBox443.Size = New System.Drawing.Size(254, 20)
        Me.TextBox443.TabIndex = 27
        '
        'TextBox429
        '
        Me.TextBox429.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox429.Location = New System.Drawing.Point(86, 331)
        Me.TextBox429.Name = "TextBox429"
        Me.TextBox429.ReadOnly = True
        Me.TextBox429.Size = New System.Drawing.Size(144, 20)
        Me.TextBox429.TabIndex = 21
        '
        'TextBox411
        '
        Me.TextBox411.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox411.Location = New System.Drawing.Point(86, 125)
        Me.TextBox411.Multiline = True
        Me.TextBox411.Name = "TextBox411"
        Me.TextBox411.ReadOnly = True
        Me.TextBox411.Size = New System.Drawing.Size(254, 56)
        Me.TextBox411.TabIndex = 10
        '
        'Label410
        '
        Me.Label410.AutoSize = True
        Me.Label410.Location = New System.Drawing.Point(9, 126)
        Me.Label410.Name = "Label410"
        Me.Label410.Size = New System.Drawing.Size(56, 13)
        Me.Label410.TabIndex = 9
        Me.Label410.Text = "Band Plan"
        '
        'TextBox427
        '
        Me.TextBox427.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox427.Location = New System.Drawing.Point(86, 273)
        Me.TextBox427.Multiline = True
        Me.TextBox427.Name = "TextBox427"
        Me.TextBox427.ReadOnly = True
        Me.TextBox427.Size = New System.Drawing.Size(254, 56)
        Me.TextBox427.TabIndex = 19
        '
        'TextBox425
        '
        Me.TextBox425.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox425.Location = New System.Drawing.Point(86, 251)
        Me.TextBox425.Name = "TextBox425"
        Me.TextBox425.ReadOnly = True
        Me.TextBox425.Size = New System.Drawing.Size(254, 20)
        Me.TextBox425.TabIndex = 17
        '
        'TextBox423
        '
        Me.TextBox423.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox423.Location = New System.Drawing.Point(86, 229)
        Me.TextBox423.Name = "TextBox423"
        Me.TextBox423.ReadOnly = True
        Me.TextBox423.Size = New System.Drawing.Size(254, 20)
        Me.TextBox423.TabIndex = 15
        '
        'TextBox409
        '
        Me.TextBox409.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox409.Location = New System.Drawing.Point(86, 103)
        Me.TextBox409.Name = "TextBox409"
        Me.TextBox409.ReadOnly = True
        Me.TextBox409.Size = New System.Drawing.Size(254, 20)
        Me.TextBox409.TabIndex = 8
        '
        'TextBox405
        '
        Me.TextBox405.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox405.Location = New System.Drawing.Point(86, 59)
        Me.TextBox405.Name = "TextBox405"
        Me.TextBox405.ReadOnly = True
        Me.TextBox405.Size = New System.Drawing.Size(254, 20)
        Me.TextBox405.TabIndex = 4
        '
        'TextBox407
        '
        Me.TextBox407.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox407.Location = New System.Drawing.Point(86, 81)
        Me.TextBox407.Name = "TextBox407"
        Me.TextBox407.ReadOnly = True
        Me.TextBox407.Size = New System.Drawing.Size(254, 20)
        Me.TextBox407.TabIndex = 6
        '
        'TextBox403
        '
        Me.TextBox403.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox403.Location = New System.Drawing.Point(86, 37)
        Me.TextBox403.MaxLength = 0
        Me.TextBox403.Name = "TextBox403"
        Me.TextBox403.ReadOnly = True
        Me.TextBox403.Size = New System.Drawing.Size(254, 20)
        Me.TextBox403.TabIndex = 2
        '
        'Label408
        '
        Me.Label408.AutoSize = True
        Me.Label408.Location = New System.Drawing.Point(10, 104)
        Me.Label408.Name = "Label408"
        Me.Label408.Size = New System.Drawing.Size(54, 13)
        Me.Label408.TabIndex = 7
        Me.Label408.Text = "Fleet Map"
        '
        'Label422
        '
        Me.Label422.AutoSize = True
        Me.Label422.Location = New System.Drawing.Point(8, 230)
        Me.Label422.Name = "Label422"
        Me.Label422.Size = New System.Drawing.Size(67, 13)
        Me.Label422.TabIndex = 14
        Me.Label422.Text = "Group Name"
        '
        'CheckBox421
        '
        Me.CheckBox421.AutoCheck = False
        Me.CheckBox421.AutoSize = True
        Me.CheckBox421.Location = New System.Drawing.Point(155, 354)
        Me.CheckBox421.Name = "CheckBox421"
        Me.CheckBox421.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox421.TabIndex = 24
        Me.CheckBox421.Text = "Rebanded"
        Me.CheckBox421.UseVisualStyleBackColor = True
        '
        'CheckBox420
        '
        Me.CheckBox420.AutoCheck = False
        Me.CheckBox420.AutoSize = True
        Me.CheckBox420.Location = New System.Drawing.Point(86, 354)
        Me.CheckBox420.Name = "CheckBox420"
        Me.CheckBox420.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox420.TabIndex = 23
        Me.CheckBox420.Text = "Splinter"
        Me.CheckBox420.UseVisualStyleBackColor = True
        '
        'Label426
        '
        Me.Label426.AutoSize = True
        Me.Label426.Location = New System.Drawing.Point(8, 274)
        Me.Label426.Name = "Label426"
        Me.Label426.Size = New System.Drawing.Size(56, 13)
        Me.Label426.TabIndex = 18
        Me.Label426.Text = "Band Plan"
        '
        'Label424
        '
        Me.Label424.AutoSize = True
        Me.Label424.Location = New System.Drawing.Point(8, 252)
        Me.Label424.Name = "Label424"
        Me.Label424.Size = New System.Drawing.Size(48, 13)
        Me.Label424.TabIndex = 16
        Me.Label424.Text = "Location"
        '
        'Label450
        '
        Me.Label450.AutoSize = True
        Me.Label450.Location = New System.Drawing.Point(8, 462)
        Me.Label450.Name = "Label450"
        Me.Label450.Size = New System.Drawing.Size(34, 13)
        Me.Label450.TabIndex = 34
        Me.Label450.Text = "Mode"
        '
        'Label444
        '
        Me.Label444.AutoSize = True
        Me.Label444.Location = New System.Drawing.Point(8, 420)
        Me.Label444.Name = "Label444"
        Me.Label444.Size = New System.Drawing.Size(77, 13)
        Me.Label444.TabIndex = 28
        Me.Label444.Text = "Channel Desc."
        '
        'Label428
        '
        Me.Label428.AutoSize = True
        Me.Label428.Location = New System.Drawing.Point(8, 330)
        Me.Label428.Name = "Label428"
        Me.Label428.Size = New System.Drawing.Size(43, 13)
        Me.Label428.TabIndex = 20
        Me.Label428.Text = "Callsign"
        '
        'Button421
        '
        Me.Button421.Location = New System.Drawing.Point(244, 331)
        Me.Button421.Name = "Button421"
        Me.Button421.Size = New System.Drawing.Size(96, 21)
        Me.Button421.TabIndex = 22
        Me.Button421.Text = "RR Web Page"
        Me.Button421.UseVisualStyleBackColor = True
        '
        'Label442
        '
        Me.Label442.AutoSize = True
        Me.Label442.Location = New System.Drawing.Point(8, 398)
        Me.Label442.Name = "Label442"
        Me.Label442.Size = New System.Drawing.Size(77, 13)
        Me.Label442.TabIndex = 26
        Me.Label442.Text = "Channel Name"
        '
        'Label448
        '
        Me.Label448.AutoSize = True
        Me.Label448.Location = New System.Drawing.Point(246, 442)
        Me.Label448.Name = "Label448"
        Me.Label448.Size = New System.Drawing.Size(28, 13)
        Me.Label448.TabIndex = 32
        Me.Label448.Text = "LCN"
        '
        'Label406
        '
        Me.Label406.AutoSize = True
        Me.Label406.Location = New System.Drawing.Point(10, 82)
        Me.Label406.Name = "Label406"
        Me.Label406.Size = New System.Drawing.Size(34, 13)
        Me.Label406.TabIndex = 5
        Me.Label406.Text = "Voice"
        '
        'Label404
        '
        Me.Label404.AutoSize = True
        Me.Label404.Location = New System.Drawing.Point(8, 60)
        Me.Label404.Name = "Label404"
        Me.Label404.Size = New System.Drawing.Size(69, 13)
        Me.Label404.TabIndex = 3
        Me.Label404.Text = "Type - Flavor"
        '
        'Label402
        '
        Me.Label402.AutoSize = True
        Me.Label402.Location = New System.Drawing.Point(8, 38)
        Me.Label402.Name = "Label402"
        Me.Label402.Size = New System.Drawing.Size(72, 13)
        Me.Label402.TabIndex = 1
        Me.Label402.Text = "System Name"
        '
        'Label446
        '
        Me.Label446.AutoSize = True
        Me.Label446.Location = New System.Drawing.Point(8, 442)
        Me.Label446.Name = "Label446"
        Me.Label446.Size = New System.Drawing.Size(57, 13)
        Me.Label446.TabIndex = 30
        Me.Label446.Text = "Frequency"
        '
        'Label401
        '
        Me.Label401.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label401.Location = New System.Drawing.Point(2, 18)
        Me.Label401.Name = "Label401"
        Me.Label401.Size = New System.Drawing.Size(342, 13)
        Me.Label401.TabIndex = 0
        Me.Label401.Text = "System - Trunk"
        Me.Label401.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label421
        '
        Me.Label421.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label421.Location = New System.Drawing.Point(2, 209)
        Me.Label421.Name = "Label421"
        Me.Label421.Size = New System.Drawing.Size(342, 13)
        Me.Label421.TabIndex = 13
        Me.Label421.Text = "   Group"
        Me.Label421.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label441
        '
        Me.Label441.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label441.Location = New System.Drawing.Point(2, 377)
        Me.Label441.Name = "Label441"
        Me.Label441.Size = New System.Drawing.Size(342, 13)
        Me.Label441.TabIndex = 25
        Me.Label441.Text = "   Channel"
        Me.Label441.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox335)
        Me.GroupBox2.Controls.Add(Me.Label334)
        Me.GroupBox2.Controls.Add(Me.TextBox333)
        Me.GroupBox2.Controls.Add(Me.Label332)
        Me.GroupBox2.Controls.Add(Me.TextBox331)
        Me.GroupBox2.Controls.Add(Me.Label330)
        Me.GroupBox2.Controls.Add(Me.Button321)
        Me.GroupBox2.Controls.Add(Me.TextBox329)
        Me.GroupBox2.Controls.Add(Me.Label328)
        Me.GroupBox2.Controls.Add(Me.TextBox327)
        Me.GroupBox2.Controls.Add(Me.TextBox325)
        Me.GroupBox2.Controls.Add(Me.TextBox323)
        Me.GroupBox2.Controls.Add(Me.Label324)
        Me.GroupBox2.Controls.Add(Me.Label322)
        Me.GroupBox2.Controls.Add(Me.Label326)
        Me.GroupBox2.Controls.Add(Me.Label321)
        Me.GroupBox2.Controls.Add(Me.TextBox315)
        Me.GroupBox2.Controls.Add(Me.Label314)
        Me.GroupBox2.Controls.Add(Me.TextBox313)
        Me.GroupBox2.Controls.Add(Me.Label312)
        Me.GroupBox2.Controls.Add(Me.Label311)
        Me.GroupBox2.Controls.Add(Me.TextBox303)
        Me.GroupBox2.Controls.Add(Me.Label302)
        Me.GroupBox2.Controls.Add(Me.Label301)
        Me.GroupBox2.Location = New System.Drawing.Point(613, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(347, 512)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "From RadioReference Database"
        Me.GroupBox2.Visible = False
        '
        'TextBox335
        '
        Me.TextBox335.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox335.Location = New System.Drawing.Point(86, 312)
        Me.TextBox335.Name = "TextBox335"
        Me.TextBox335.ReadOnly = True
        Me.TextBox335.Size = New System.Drawing.Size(254, 20)
        Me.TextBox335.TabIndex = 23
        '
        'Label334
        '
        Me.Label334.AutoSize = True
        Me.Label334.Location = New System.Drawing.Point(8, 313)
        Me.Label334.Name = "Label334"
        Me.Label334.Size = New System.Drawing.Size(32, 13)
        Me.Label334.TabIndex = 22
        Me.Label334.Text = "Class"
        '
        'TextBox333
        '
        Me.TextBox333.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox333.Location = New System.Drawing.Point(86, 290)
        Me.TextBox333.Name = "TextBox333"
        Me.TextBox333.ReadOnly = True
        Me.TextBox333.Size = New System.Drawing.Size(254, 20)
        Me.TextBox333.TabIndex = 21
        '
        'Label332
        '
        Me.Label332.AutoSize = True
        Me.Label332.Location = New System.Drawing.Point(8, 291)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(34, 13)
        Me.Label332.TabIndex = 20
        Me.Label332.Text = "Mode"
        '
        'TextBox331
        '
        Me.TextBox331.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox331.Location = New System.Drawing.Point(86, 268)
        Me.TextBox331.Name = "TextBox331"
        Me.TextBox331.ReadOnly = True
        Me.TextBox331.Size = New System.Drawing.Size(144, 20)
        Me.TextBox331.TabIndex = 18
        '
        'Label330
        '
        Me.Label330.AutoSize = True
        Me.Label330.Location = New System.Drawing.Point(8, 269)
        Me.Label330.Name = "Label330"
        Me.Label330.Size = New System.Drawing.Size(43, 13)
        Me.Label330.TabIndex = 17
        Me.Label330.Text = "Callsign"
        '
        'Button321
        '
        Me.Button321.Location = New System.Drawing.Point(244, 265)
        Me.Button321.Name = "Button321"
        Me.Button321.Size = New System.Drawing.Size(96, 21)
        Me.Button321.TabIndex = 19
        Me.Button321.Text = "RR Web Page"
        Me.Button321.UseVisualStyleBackColor = True
        '
        'TextBox329
        '
        Me.TextBox329.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox329.Location = New System.Drawing.Point(86, 246)
        Me.TextBox329.Name = "TextBox329"
        Me.TextBox329.ReadOnly = True
        Me.TextBox329.Size = New System.Drawing.Size(144, 20)
        Me.TextBox329.TabIndex = 16
        '
        'Label328
        '
        Me.Label328.AutoSize = True
        Me.Label328.Location = New System.Drawing.Point(8, 247)
        Me.Label328.Name = "Label328"
        Me.Label328.Size = New System.Drawing.Size(32, 13)
        Me.Label328.TabIndex = 15
        Me.Label328.Text = "Tone"
        '
        'TextBox327
        '
        Me.TextBox327.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox327.Location = New System.Drawing.Point(86, 224)
        Me.TextBox327.Name = "TextBox327"
        Me.TextBox327.ReadOnly = True
        Me.TextBox327.Size = New System.Drawing.Size(144, 20)
        Me.TextBox327.TabIndex = 14
        '
        'TextBox325
        '
        Me.TextBox325.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox325.Location = New System.Drawing.Point(86, 202)
        Me.TextBox325.Name = "TextBox325"
        Me.TextBox325.ReadOnly = True
        Me.TextBox325.Size = New System.Drawing.Size(254, 20)
        Me.TextBox325.TabIndex = 12
        '
        'TextBox323
        '
        Me.TextBox323.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox323.Location = New System.Drawing.Point(86, 180)
        Me.TextBox323.Name = "TextBox323"
        Me.TextBox323.ReadOnly = True
        Me.TextBox323.Size = New System.Drawing.Size(254, 20)
        Me.TextBox323.TabIndex = 10
        '
        'Label324
        '
        Me.Label324.AutoSize = True
        Me.Label324.Location = New System.Drawing.Point(8, 203)
        Me.Label324.Name = "Label324"
        Me.Label324.Size = New System.Drawing.Size(77, 13)
        Me.Label324.TabIndex = 11
        Me.Label324.Text = "Channel Desc."
        '
        'Label322
        '
        Me.Label322.AutoSize = True
        Me.Label322.Location = New System.Drawing.Point(8, 181)
        Me.Label322.Name = "Label322"
        Me.Label322.Size = New System.Drawing.Size(77, 13)
        Me.Label322.TabIndex = 9
        Me.Label322.Text = "Channel Name"
        '
        'Label326
        '
        Me.Label326.AutoSize = True
        Me.Label326.Location = New System.Drawing.Point(8, 225)
        Me.Label326.Name = "Label326"
        Me.Label326.Size = New System.Drawing.Size(57, 13)
        Me.Label326.TabIndex = 13
        Me.Label326.Text = "Frequency"
        '
        'Label321
        '
        Me.Label321.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label321.Location = New System.Drawing.Point(2, 161)
        Me.Label321.Name = "Label321"
        Me.Label321.Size = New System.Drawing.Size(342, 13)
        Me.Label321.TabIndex = 8
        Me.Label321.Text = "   Channel"
        Me.Label321.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox315
        '
        Me.TextBox315.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox315.Location = New System.Drawing.Point(86, 125)
        Me.TextBox315.Name = "TextBox315"
        Me.TextBox315.ReadOnly = True
        Me.TextBox315.Size = New System.Drawing.Size(254, 20)
        Me.TextBox315.TabIndex = 7
        '
        'Label314
        '
        Me.Label314.AutoSize = True
        Me.Label314.Location = New System.Drawing.Point(8, 126)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(48, 13)
        Me.Label314.TabIndex = 6
        Me.Label314.Text = "Location"
        '
        'TextBox313
        '
        Me.TextBox313.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox313.Location = New System.Drawing.Point(86, 103)
        Me.TextBox313.Name = "TextBox313"
        Me.TextBox313.ReadOnly = True
        Me.TextBox313.Size = New System.Drawing.Size(254, 20)
        Me.TextBox313.TabIndex = 5
        '
        'Label312
        '
        Me.Label312.AutoSize = True
        Me.Label312.Location = New System.Drawing.Point(8, 104)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(67, 13)
        Me.Label312.TabIndex = 4
        Me.Label312.Text = "Group Name"
        '
        'Label311
        '
        Me.Label311.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label311.Location = New System.Drawing.Point(2, 83)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(342, 13)
        Me.Label311.TabIndex = 3
        Me.Label311.Text = "   Group"
        Me.Label311.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox303
        '
        Me.TextBox303.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox303.Location = New System.Drawing.Point(86, 45)
        Me.TextBox303.Name = "TextBox303"
        Me.TextBox303.ReadOnly = True
        Me.TextBox303.Size = New System.Drawing.Size(254, 20)
        Me.TextBox303.TabIndex = 2
        '
        'Label302
        '
        Me.Label302.AutoSize = True
        Me.Label302.Location = New System.Drawing.Point(8, 46)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(72, 13)
        Me.Label302.TabIndex = 1
        Me.Label302.Text = "System Name"
        '
        'Label301
        '
        Me.Label301.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label301.Location = New System.Drawing.Point(2, 25)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(342, 13)
        Me.Label301.TabIndex = 0
        Me.Label301.Text = "System - Conventional"
        Me.Label301.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.TabPage2.Size = New System.Drawing.Size(973, 536)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Search"
        '
        'Label2006
        '
        Me.Label2006.AutoSize = True
        Me.Label2006.Enabled = False
        Me.Label2006.Location = New System.Drawing.Point(172, 106)
        Me.Label2006.Name = "Label2006"
        Me.Label2006.Size = New System.Drawing.Size(64, 13)
        Me.Label2006.TabIndex = 7
        Me.Label2006.Text = "(34.839964)"
        '
        'Label2007
        '
        Me.Label2007.AutoSize = True
        Me.Label2007.Enabled = False
        Me.Label2007.Location = New System.Drawing.Point(272, 106)
        Me.Label2007.Name = "Label2007"
        Me.Label2007.Size = New System.Drawing.Size(73, 13)
        Me.Label2007.TabIndex = 10
        Me.Label2007.Text = "(-115.967051)"
        '
        'Label2001
        '
        Me.Label2001.AutoSize = True
        Me.Label2001.Location = New System.Drawing.Point(164, 14)
        Me.Label2001.Name = "Label2001"
        Me.Label2001.Size = New System.Drawing.Size(50, 13)
        Me.Label2001.TabIndex = 3
        Me.Label2001.Text = "Zip Code"
        '
        'ComboBox2001
        '
        Me.ComboBox2001.FormattingEnabled = True
        Me.ComboBox2001.Location = New System.Drawing.Point(479, 83)
        Me.ComboBox2001.Name = "ComboBox2001"
        Me.ComboBox2001.Size = New System.Drawing.Size(85, 21)
        Me.ComboBox2001.TabIndex = 14
        '
        'Label2005
        '
        Me.Label2005.AutoSize = True
        Me.Label2005.Location = New System.Drawing.Point(479, 66)
        Me.Label2005.Name = "Label2005"
        Me.Label2005.Size = New System.Drawing.Size(26, 13)
        Me.Label2005.TabIndex = 13
        Me.Label2005.Text = "Unit"
        '
        'Label2004
        '
        Me.Label2004.AutoSize = True
        Me.Label2004.Location = New System.Drawing.Point(374, 66)
        Me.Label2004.Name = "Label2004"
        Me.Label2004.Size = New System.Drawing.Size(39, 13)
        Me.Label2004.TabIndex = 11
        Me.Label2004.Text = "Range"
        '
        'TextBox2004
        '
        Me.TextBox2004.Location = New System.Drawing.Point(374, 83)
        Me.TextBox2004.Name = "TextBox2004"
        Me.TextBox2004.Size = New System.Drawing.Size(80, 20)
        Me.TextBox2004.TabIndex = 12
        '
        'Label2003
        '
        Me.Label2003.AutoSize = True
        Me.Label2003.Location = New System.Drawing.Point(269, 66)
        Me.Label2003.Name = "Label2003"
        Me.Label2003.Size = New System.Drawing.Size(54, 13)
        Me.Label2003.TabIndex = 8
        Me.Label2003.Text = "Longitude"
        '
        'TextBox2003
        '
        Me.TextBox2003.Location = New System.Drawing.Point(269, 83)
        Me.TextBox2003.Name = "TextBox2003"
        Me.TextBox2003.Size = New System.Drawing.Size(80, 20)
        Me.TextBox2003.TabIndex = 9
        '
        'Label2002
        '
        Me.Label2002.AutoSize = True
        Me.Label2002.Location = New System.Drawing.Point(164, 66)
        Me.Label2002.Name = "Label2002"
        Me.Label2002.Size = New System.Drawing.Size(45, 13)
        Me.Label2002.TabIndex = 5
        Me.Label2002.Text = "Latitude"
        '
        'TextBox2002
        '
        Me.TextBox2002.Location = New System.Drawing.Point(164, 83)
        Me.TextBox2002.Name = "TextBox2002"
        Me.TextBox2002.Size = New System.Drawing.Size(80, 20)
        Me.TextBox2002.TabIndex = 6
        '
        'RadioButton2003
        '
        Me.RadioButton2003.AutoSize = True
        Me.RadioButton2003.Location = New System.Drawing.Point(9, 66)
        Me.RadioButton2003.Name = "RadioButton2003"
        Me.RadioButton2003.Size = New System.Drawing.Size(130, 17)
        Me.RadioButton2003.TabIndex = 2
        Me.RadioButton2003.Text = "Get Proximity Callsigns"
        Me.RadioButton2003.UseVisualStyleBackColor = True
        '
        'RadioButton2002
        '
        Me.RadioButton2002.AutoSize = True
        Me.RadioButton2002.Location = New System.Drawing.Point(9, 40)
        Me.RadioButton2002.Name = "RadioButton2002"
        Me.RadioButton2002.Size = New System.Drawing.Size(61, 17)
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
        Me.RadioButton2001.Size = New System.Drawing.Size(68, 17)
        Me.RadioButton2001.TabIndex = 0
        Me.RadioButton2001.TabStop = True
        Me.RadioButton2001.Text = "Zip Code"
        Me.RadioButton2001.UseVisualStyleBackColor = True
        '
        'TextBox101
        '
        Me.TextBox101.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox101.Location = New System.Drawing.Point(8, 171)
        Me.TextBox101.Multiline = True
        Me.TextBox101.Name = "TextBox101"
        Me.TextBox101.ReadOnly = True
        Me.TextBox101.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox101.Size = New System.Drawing.Size(636, 526)
        Me.TextBox101.TabIndex = 0
        '
        'Button2002
        '
        Me.Button2002.Location = New System.Drawing.Point(340, 132)
        Me.Button2002.Name = "Button2002"
        Me.Button2002.Size = New System.Drawing.Size(103, 21)
        Me.Button2002.TabIndex = 16
        Me.Button2002.Text = "RR Web Page"
        Me.Button2002.UseVisualStyleBackColor = True
        '
        'Button2001
        '
        Me.Button2001.Location = New System.Drawing.Point(211, 130)
        Me.Button2001.Name = "Button2001"
        Me.Button2001.Size = New System.Drawing.Size(78, 23)
        Me.Button2001.TabIndex = 15
        Me.Button2001.Text = "Search"
        Me.Button2001.UseVisualStyleBackColor = True
        '
        'TextBox2001
        '
        Me.TextBox2001.Location = New System.Drawing.Point(164, 31)
        Me.TextBox2001.Name = "TextBox2001"
        Me.TextBox2001.Size = New System.Drawing.Size(124, 20)
        Me.TextBox2001.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(973, 536)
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
        Me.GroupBox5.Size = New System.Drawing.Size(189, 96)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Direct Enter"
        '
        'TextBox6001
        '
        Me.TextBox6001.Location = New System.Drawing.Point(83, 31)
        Me.TextBox6001.MaxLength = 6
        Me.TextBox6001.Name = "TextBox6001"
        Me.TextBox6001.Size = New System.Drawing.Size(78, 20)
        Me.TextBox6001.TabIndex = 2
        '
        'Label6001
        '
        Me.Label6001.Location = New System.Drawing.Point(53, 34)
        Me.Label6001.Name = "Label6001"
        Me.Label6001.Size = New System.Drawing.Size(30, 13)
        Me.Label6001.TabIndex = 5
        Me.Label6001.Text = "aid ="
        Me.Label6001.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton6002
        '
        Me.RadioButton6002.AutoSize = True
        Me.RadioButton6002.Location = New System.Drawing.Point(15, 41)
        Me.RadioButton6002.Name = "RadioButton6002"
        Me.RadioButton6002.Size = New System.Drawing.Size(38, 17)
        Me.RadioButton6002.TabIndex = 1
        Me.RadioButton6002.Text = "sid"
        Me.RadioButton6002.UseVisualStyleBackColor = True
        '
        'Button6002
        '
        Me.Button6002.Location = New System.Drawing.Point(98, 65)
        Me.Button6002.Name = "Button6002"
        Me.Button6002.Size = New System.Drawing.Size(86, 21)
        Me.Button6002.TabIndex = 4
        Me.Button6002.Text = "RR Web Page"
        Me.Button6002.UseVisualStyleBackColor = True
        '
        'RadioButton6001
        '
        Me.RadioButton6001.AutoSize = True
        Me.RadioButton6001.Checked = True
        Me.RadioButton6001.Location = New System.Drawing.Point(15, 20)
        Me.RadioButton6001.Name = "RadioButton6001"
        Me.RadioButton6001.Size = New System.Drawing.Size(39, 17)
        Me.RadioButton6001.TabIndex = 0
        Me.RadioButton6001.TabStop = True
        Me.RadioButton6001.Text = "aid"
        Me.RadioButton6001.UseVisualStyleBackColor = True
        '
        'Button6001
        '
        Me.Button6001.Location = New System.Drawing.Point(5, 65)
        Me.Button6001.Name = "Button6001"
        Me.Button6001.Size = New System.Drawing.Size(86, 21)
        Me.Button6001.TabIndex = 3
        Me.Button6001.Text = "Retrieve Data"
        Me.Button6001.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TextBox511)
        Me.GroupBox6.Controls.Add(Me.CheckBox507)
        Me.GroupBox6.Controls.Add(Me.Label510)
        Me.GroupBox6.Controls.Add(Me.Label509)
        Me.GroupBox6.Controls.Add(Me.ComboBox506)
        Me.GroupBox6.Controls.Add(Me.ComboBox504)
        Me.GroupBox6.Controls.Add(Me.Label503)
        Me.GroupBox6.Controls.Add(Me.Label505)
        Me.GroupBox6.Controls.Add(Me.Label501)
        Me.GroupBox6.Controls.Add(Me.TextBox502)
        Me.GroupBox6.Controls.Add(Me.Button512)
        Me.GroupBox6.Location = New System.Drawing.Point(997, 258)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(189, 285)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Import"
        '
        'TextBox511
        '
        Me.TextBox511.Location = New System.Drawing.Point(86, 223)
        Me.TextBox511.MaxLength = 16
        Me.TextBox511.Name = "TextBox511"
        Me.TextBox511.Size = New System.Drawing.Size(78, 20)
        Me.TextBox511.TabIndex = 9
        Me.TextBox511.Visible = False
        '
        'CheckBox507
        '
        Me.CheckBox507.AutoSize = True
        Me.CheckBox507.Location = New System.Drawing.Point(12, 178)
        Me.CheckBox507.Name = "CheckBox507"
        Me.CheckBox507.Size = New System.Drawing.Size(162, 17)
        Me.CheckBox507.TabIndex = 6
        Me.CheckBox507.Text = "Import Control Channels Only"
        Me.CheckBox507.UseVisualStyleBackColor = True
        '
        'Label510
        '
        Me.Label510.Location = New System.Drawing.Point(28, 227)
        Me.Label510.Name = "Label510"
        Me.Label510.Size = New System.Drawing.Size(56, 13)
        Me.Label510.TabIndex = 8
        Me.Label510.Text = "1 To"
        Me.Label510.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label510.Visible = False
        '
        'Label509
        '
        Me.Label509.AutoSize = True
        Me.Label509.Location = New System.Drawing.Point(9, 203)
        Me.Label509.Name = "Label509"
        Me.Label509.Size = New System.Drawing.Size(85, 13)
        Me.Label509.TabIndex = 7
        Me.Label509.Text = "Starting Channel"
        Me.Label509.Visible = False
        '
        'ComboBox506
        '
        Me.ComboBox506.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox506.FormattingEnabled = True
        Me.ComboBox506.Location = New System.Drawing.Point(12, 145)
        Me.ComboBox506.Name = "ComboBox506"
        Me.ComboBox506.Size = New System.Drawing.Size(167, 21)
        Me.ComboBox506.TabIndex = 5
        '
        'ComboBox504
        '
        Me.ComboBox504.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox504.FormattingEnabled = True
        Me.ComboBox504.Location = New System.Drawing.Point(12, 93)
        Me.ComboBox504.Name = "ComboBox504"
        Me.ComboBox504.Size = New System.Drawing.Size(167, 21)
        Me.ComboBox504.TabIndex = 3
        '
        'Label503
        '
        Me.Label503.AutoSize = True
        Me.Label503.Location = New System.Drawing.Point(12, 73)
        Me.Label503.Name = "Label503"
        Me.Label503.Size = New System.Drawing.Size(145, 13)
        Me.Label503.TabIndex = 2
        Me.Label503.Text = "Import Trunking System Type"
        '
        'Label505
        '
        Me.Label505.AutoSize = True
        Me.Label505.Location = New System.Drawing.Point(12, 125)
        Me.Label505.Name = "Label505"
        Me.Label505.Size = New System.Drawing.Size(87, 13)
        Me.Label505.TabIndex = 4
        Me.Label505.Text = "Import Site Type "
        '
        'Label501
        '
        Me.Label501.AutoSize = True
        Me.Label501.Location = New System.Drawing.Point(12, 24)
        Me.Label501.Name = "Label501"
        Me.Label501.Size = New System.Drawing.Size(104, 13)
        Me.Label501.TabIndex = 0
        Me.Label501.Text = "Import System Name"
        '
        'TextBox502
        '
        Me.TextBox502.Location = New System.Drawing.Point(12, 42)
        Me.TextBox502.MaxLength = 16
        Me.TextBox502.Name = "TextBox502"
        Me.TextBox502.Size = New System.Drawing.Size(167, 20)
        Me.TextBox502.TabIndex = 1
        '
        'Button512
        '
        Me.Button512.Location = New System.Drawing.Point(45, 254)
        Me.Button512.Name = "Button512"
        Me.Button512.Size = New System.Drawing.Size(98, 23)
        Me.Button512.TabIndex = 0
        Me.Button512.Text = "Import"
        Me.Button512.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button14.Location = New System.Drawing.Point(1040, 552)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(104, 23)
        Me.Button14.TabIndex = 6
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
        Me.Panel1.Size = New System.Drawing.Size(1198, 585)
        Me.Panel1.TabIndex = 0
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(998, 211)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(188, 49)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Channels - Use Description Name Instead Of The Display Name"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'FrmRRImport
        '
        Me.AcceptButton = Me.Button512
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button14
        Me.ClientSize = New System.Drawing.Size(1198, 585)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmRRImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import RadioReference"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
