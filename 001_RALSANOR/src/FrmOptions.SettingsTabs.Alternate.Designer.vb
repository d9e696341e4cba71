Partial Class FrmOptions
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOptions))
        Me.Button3 = New DMButton()
        Me.Button1 = New DMButton()
        Me.Button2 = New DMButton()
        Me.CheckBox6 = New DMCheckBox()
        Me.CheckBox4 = New DMCheckBox()
        Me.CheckBox2 = New DMCheckBox()
        Me.CheckBox1 = New DMCheckBox()
        Me.CheckBox12 = New DMCheckBox()
        Me.Button81 = New DMButton()
        Me.CheckBox16 = New DMCheckBox()
        Me.ComboBox6 = New DMComboBox()
        Me.Label29 = New DMLabel()
        Me.ComboBox11 = New DMComboBox()
        Me.CheckBox20 = New DMCheckBox()
        Me.ComboBox8 = New DMComboBox()
        Me.Label1 = New DMLabel()
        Me.CheckBox17 = New DMCheckBox()
        Me.Label28 = New DMLabel()
        Me.TextBox1 = New DMTextBox()
        Me.Label25 = New DMLabel()
        Me.TextBox2 = New DMTextBox()
        Me.CheckBox7 = New DMCheckBox()
        Me.Label3 = New DMLabel()
        Me.ComboBox5 = New DMComboBox()
        Me.Button4 = New DMButton()
        Me.Label20 = New DMLabel()
        Me.Label2 = New DMLabel()
        Me.Label13 = New DMLabel()
        Me.Button5 = New DMButton()
        Me.CheckBox10 = New DMCheckBox()
        Me.Label26 = New DMLabel()
        Me.TextBox3 = New DMTextBox()
        Me.CheckBox14 = New DMCheckBox()
        Me.CheckBox11 = New DMCheckBox()
        Me.CheckBox8 = New DMCheckBox()
        Me.ComboBox9 = New DMComboBox()
        Me.Label8 = New DMLabel()
        Me.Label10 = New DMLabel()
        Me.Label19 = New DMLabel()
        Me.Label7 = New DMLabel()
        Me.Label6 = New DMLabel()
        Me.Label5 = New DMLabel()
        Me.CheckBox13 = New DMCheckBox()
        Me.Label11 = New DMLabel()
        Me.Label12 = New DMLabel()
        Me.Label14 = New DMLabel()
        Me.ComboBox14 = New DMComboBox()
        Me.Label9 = New DMLabel()
        Me.CheckBox5 = New DMCheckBox()
        Me.Label18 = New DMLabel()
        Me.Label22 = New DMLabel()
        Me.Label24 = New DMLabel()
        Me.TabControl1 = New DMTabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DmCheckBox4 = New DMCheckBox()
        Me.DmLabel1 = New DMLabel()
        Me.ComboBox45 = New DMComboBox()
        Me.Label69 = New DMLabel()
        Me.ComboBox35 = New DMComboBox()
        Me.CheckBox35 = New DMCheckBox()
        Me.CheckBox31 = New DMCheckBox()
        Me.CheckBox30 = New DMCheckBox()
        Me.CheckBox29 = New DMCheckBox()
        Me.CheckBox28 = New DMCheckBox()
        Me.CheckBox27 = New DMCheckBox()
        Me.Button6 = New DMButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DmCheckBox7 = New DMCheckBox()
        Me.DmCheckBox6 = New DMCheckBox()
        Me.DmCheckBox5 = New DMCheckBox()
        Me.MyColorComboBox1 = New MyColorComboBox()
        Me.DmLabel2 = New DMLabel()
        Me.DmCheckBox3 = New DMCheckBox()
        Me.ComboBox37 = New DMComboBox()
        Me.Label71 = New DMLabel()
        Me.Label64 = New DMLabel()
        Me.ComboBox32 = New DMComboBox()
        Me.Label57 = New DMLabel()
        Me.CheckBox40 = New DMCheckBox()
        Me.Label35 = New DMLabel()
        Me.ComboBox25 = New DMComboBox()
        Me.CheckBox37 = New DMCheckBox()
        Me.ComboBox21 = New MyColorComboBox()
        Me.Label33 = New DMLabel()
        Me.Label23 = New DMLabel()
        Me.ComboBox12 = New DMComboBox()
        Me.CheckBox34 = New DMCheckBox()
        Me.CheckBox32 = New DMCheckBox()
        Me.Label15 = New DMLabel()
        Me.CheckBox26 = New DMCheckBox()
        Me.CheckBox24 = New DMCheckBox()
        Me.ComboBox7 = New MyColorComboBox()
        Me.ComboBox1 = New MyColorComboBox()
        Me.ComboBox2 = New MyColorComboBox()
        Me.ComboBox3 = New MyColorComboBox()
        Me.ComboBox4 = New MyColorComboBox()
        Me.Label54 = New DMLabel()
        Me.Label16 = New DMLabel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DmGroupBox1 = New DMGroupBox()
        Me.Label166 = New DMLabel()
        Me.DmTextBox1 = New DMTextBox()
        Me.DmCheckBox2 = New DMCheckBox()
        Me.GroupBox4 = New DMGroupBox()
        Me.Label89 = New DMLabel()
        Me.Label63 = New DMLabel()
        Me.TextBox10 = New DMTextBox()
        Me.CheckBox51 = New DMCheckBox()
        Me.CheckBox50 = New DMCheckBox()
        Me.CheckBox49 = New DMCheckBox()
        Me.CheckBox15 = New DMCheckBox()
        Me.ComboBox31 = New DMComboBox()
        Me.Label62 = New DMLabel()
        Me.CheckBox54 = New DMCheckBox()
        Me.GroupBox3 = New DMGroupBox()
        Me.Label84 = New DMLabel()
        Me.CheckBox52 = New DMCheckBox()
        Me.ComboBox28 = New DMComboBox()
        Me.Label52 = New DMLabel()
        Me.CheckBox48 = New DMCheckBox()
        Me.CheckBox33 = New DMCheckBox()
        Me.GroupBox1 = New DMGroupBox()
        Me.Label83 = New DMLabel()
        Me.Label72 = New DMLabel()
        Me.Label70 = New DMLabel()
        Me.ComboBox36 = New DMComboBox()
        Me.CheckBox41 = New DMCheckBox()
        Me.CheckBox46 = New DMCheckBox()
        Me.CheckBox36 = New DMCheckBox()
        Me.ComboBox13 = New DMComboBox()
        Me.Label4 = New DMLabel()
        Me.CheckBox21 = New DMCheckBox()
        Me.Label50 = New DMLabel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New DMGroupBox()
        Me.DmCheckBox1 = New DMCheckBox()
        Me.CheckBox3 = New DMCheckBox()
        Me.Label99 = New DMLabel()
        Me.Button10 = New DMButton()
        Me.Label98 = New DMLabel()
        Me.Label95 = New DMLabel()
        Me.TextBox12 = New DMTextBox()
        Me.TextBox11 = New DMTextBox()
        Me.Label96 = New DMLabel()
        Me.GroupBox5 = New DMGroupBox()
        Me.Label48 = New DMLabel()
        Me.ComboBox26 = New DMComboBox()
        Me.GroupBox2 = New DMGroupBox()
        Me.Label51 = New DMLabel()
        Me.CheckBox23 = New DMCheckBox()
        Me.Label66 = New DMLabel()
        Me.Label73 = New DMLabel()
        Me.ComboBox15 = New DMComboBox()
        Me.Label76 = New DMLabel()
        Me.Label67 = New DMLabel()
        Me.CheckBox39 = New DMCheckBox()
        Me.ComboBox38 = New DMComboBox()
        Me.Label68 = New DMLabel()
        Me.Label58 = New DMLabel()
        Me.Label55 = New DMLabel()
        Me.Label17 = New DMLabel()
        Me.Label21 = New DMLabel()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.DmLabel4 = New DMLabel()
        Me.DmComboBox1 = New DMComboBox()
        Me.DmLabel3 = New DMLabel()
        Me.ComboBox44 = New DMComboBox()
        Me.Label80 = New DMLabel()
        Me.Label82 = New DMLabel()
        Me.ComboBox43 = New DMComboBox()
        Me.CheckBox19 = New DMCheckBox()
        Me.ComboBox42 = New MyColorComboBox()
        Me.Label78 = New DMLabel()
        Me.ComboBox41 = New MyColorComboBox()
        Me.Label81 = New DMLabel()
        Me.Label79 = New DMLabel()
        Me.ComboBox40 = New DMComboBox()
        Me.ComboBox39 = New DMComboBox()
        Me.Label176 = New DMLabel()
        Me.CheckBox9 = New DMCheckBox()
        Me.Label77 = New DMLabel()
        Me.ComboBox10 = New MyColorComboBox()
        Me.Label74 = New DMLabel()
        Me.Label75 = New DMLabel()
        Me.ComboBox34 = New MyColorComboBox()
        Me.ComboBox33 = New MyComboBoxSpecial()
        Me.Label61 = New DMLabel()
        Me.Label60 = New DMLabel()
        Me.ComboBox30 = New DMComboBox()
        Me.Label53 = New DMLabel()
        Me.ComboBox29 = New MyColorComboBox()
        Me.ComboBox24 = New MyComboBoxSpecial()
        Me.Label34 = New DMLabel()
        Me.Label31 = New DMLabel()
        Me.ComboBox23 = New DMComboBox()
        Me.Button9 = New DMButton()
        Me.Button8 = New DMButton()
        Me.Label30 = New DMLabel()
        Me.ComboBox22 = New DMComboBox()
        Me.Button7 = New DMButton()
        Me.CheckBox38 = New DMCheckBox()
        Me.Label32 = New DMLabel()
        Me.ComboBox20 = New DMComboBox()
        Me.CheckBox25 = New DMCheckBox()
        Me.ComboBox19 = New MyColorComboBox()
        Me.ComboBox18 = New MyColorComboBox()
        Me.ComboBox16 = New MyColorComboBox()
        Me.ComboBox17 = New MyColorComboBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label65 = New DMLabel()
        Me.Label27 = New DMLabel()
        Me.Label59 = New DMLabel()
        Me.Label56 = New DMLabel()
        Me.Label40 = New DMLabel()
        Me.Label36 = New DMLabel()
        Me.CheckBox45 = New DMCheckBox()
        Me.CheckBox44 = New DMCheckBox()
        Me.Label49 = New DMLabel()
        Me.TextBox9 = New DMTextBox()
        Me.Label47 = New DMLabel()
        Me.TextBox8 = New DMTextBox()
        Me.CheckBox43 = New DMCheckBox()
        Me.Label45 = New DMLabel()
        Me.Label46 = New DMLabel()
        Me.TextBox6 = New DMTextBox()
        Me.Label43 = New DMLabel()
        Me.Label44 = New DMLabel()
        Me.TextBox5 = New DMTextBox()
        Me.Label42 = New DMLabel()
        Me.Label39 = New DMLabel()
        Me.TextBox7 = New DMTextBox()
        Me.Label41 = New DMLabel()
        Me.Label37 = New DMLabel()
        Me.TextBox4 = New DMTextBox()
        Me.Label38 = New DMLabel()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.CheckedListBox4 = New DMCheckedListBox()
        Me.CheckedListBox3 = New DMCheckedListBox()
        Me.CheckedListBox2 = New DMCheckedListBox()
        Me.DmLabel9 = New DMLabel()
        Me.CheckedListBox1 = New DMCheckedListBox()
        Me.DmLabel8 = New DMLabel()
        Me.DmLabel7 = New DMLabel()
        Me.DmLabel6 = New DMLabel()
        Me.DmLabel5 = New DMLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.DmGroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.SuspendLayout()
        'Button3
        Me.Button3.AutoSize = True
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button3.Location = New System.Drawing.Point(711, 665)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(88, 27)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "OK"
        Me.Button3.UseVisualStyleBackColor = True
        'Button1
        Me.Button1.AutoSize = True
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(471, 665)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 27)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        'Button2
        Me.Button2.AutoSize = True
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Location = New System.Drawing.Point(590, 665)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 27)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Apply"
        Me.Button2.UseVisualStyleBackColor = True
        'CheckBox6
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox6.Location = New System.Drawing.Point(16, 94)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(333, 19)
        Me.CheckBox6.TabIndex = 4
        Me.CheckBox6.Text = "Check For Newest Version Upon Startup And Once A Day"
        Me.CheckBox6.UseVisualStyleBackColor = False
        'CheckBox4
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox4.Location = New System.Drawing.Point(16, 68)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(223, 19)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "Load Recordings && UID Recordings"
        Me.CheckBox4.UseVisualStyleBackColor = False
        'CheckBox2
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox2.Location = New System.Drawing.Point(16, 42)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(259, 19)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "Load Logging Data (History, Fire Tone-Out)"
        Me.CheckBox2.UseVisualStyleBackColor = False
        'CheckBox1
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox1.Location = New System.Drawing.Point(16, 16)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(111, 19)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Load Database"
        Me.CheckBox1.UseVisualStyleBackColor = False
        'CheckBox12
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox12.Location = New System.Drawing.Point(16, 72)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(200, 19)
        Me.CheckBox12.TabIndex = 4
        Me.CheckBox12.Text = "Logging To ""History Log.txt"" File "
        Me.CheckBox12.UseVisualStyleBackColor = False
        'Button81
        Me.Button81.AutoSize = True
        Me.Button81.BackColor = System.Drawing.SystemColors.Control
        Me.Button81.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button81.Location = New System.Drawing.Point(220, 68)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(179, 27)
        Me.Button81.TabIndex = 5
        Me.Button81.Text = """History Log.txt"" Location"
        Me.Button81.UseVisualStyleBackColor = True
        'CheckBox16
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox16.Location = New System.Drawing.Point(16, 20)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(547, 19)
        Me.CheckBox16.TabIndex = 0
        Me.CheckBox16.Text = "Wait For Tones Conventional Channels - 5 Sec. Time Out (DMA) or 20 Sec. Time Out ("& _
            "Non-DMA)"
        Me.CheckBox16.UseVisualStyleBackColor = False
        'ComboBox6
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(119, 94)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(80, 23)
        Me.ComboBox6.TabIndex = 7
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Location = New System.Drawing.Point(16, 168)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(149, 15)
        Me.Label29.TabIndex = 13
        Me.Label29.Text = "Recording Prepend Buffer"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox11
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.Location = New System.Drawing.Point(179, 164)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(95, 23)
        Me.ComboBox11.TabIndex = 14
        'CheckBox20
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox20.Location = New System.Drawing.Point(16, 192)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(199, 19)
        Me.CheckBox20.TabIndex = 15
        Me.CheckBox20.Text = "Tone At Beginning Of Recording"
        Me.CheckBox20.UseVisualStyleBackColor = False
        'ComboBox8
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(148, 66)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(101, 23)
        Me.ComboBox8.TabIndex = 5
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(16, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Recordings Auto Delete"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox17
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox17.Location = New System.Drawing.Point(16, 20)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(547, 19)
        Me.CheckBox17.TabIndex = 0
        Me.CheckBox17.Text = "Wait For Tones Conventional Channels - 5 Sec. Time Out (DMA) or 20 Sec. Time Out ("& _
            "Non-DMA)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CheckBox17.UseVisualStyleBackColor = False
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Location = New System.Drawing.Point(64, 114)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(106, 15)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Example:  %D\%S"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TextBox1
        Me.TextBox1.Location = New System.Drawing.Point(64, 92)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(368, 21)
        Me.TextBox1.TabIndex = 5
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Location = New System.Drawing.Point(64, 183)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(113, 15)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "Example:  %S - %C"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TextBox2
        Me.TextBox2.Location = New System.Drawing.Point(64, 160)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(368, 21)
        Me.TextBox2.TabIndex = 8
        'CheckBox7
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox7.Location = New System.Drawing.Point(16, 44)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(195, 19)
        Me.CheckBox7.TabIndex = 3
        Me.CheckBox7.Text = "Append TO [Time] To Filename"
        Me.CheckBox7.UseVisualStyleBackColor = False
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(16, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Max. Recording Time"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox5
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(196, 94)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(50, 23)
        Me.ComboBox5.TabIndex = 8
        'Button4
        Me.Button4.AutoSize = True
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(415, 42)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(152, 27)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Recordings Location"
        Me.Button4.UseVisualStyleBackColor = True
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Location = New System.Drawing.Point(16, 140)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(396, 15)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Custom Filename Format (See Custom Formatters) - Except VOX Mode"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(16, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(404, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Custom Recording Folders (See Custom Formatters) - Except VOX Mode"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(16, 94)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(116, 15)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Audio Scopes Color"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Button5
        Me.Button5.AutoSize = True
        Me.Button5.BackColor = System.Drawing.SystemColors.Control
        Me.Button5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button5.Location = New System.Drawing.Point(320, 38)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(151, 27)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "Select Program Icon"
        Me.Button5.UseVisualStyleBackColor = True
        'CheckBox10
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox10.Location = New System.Drawing.Point(16, 250)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(606, 19)
        Me.CheckBox10.TabIndex = 28
        Me.CheckBox10.Text = """Are You Sure"" Prompt When Disconnecting The Source Client, Stopping The Web Serv"& _
            "er, Or RSOIP Server"
        Me.CheckBox10.UseVisualStyleBackColor = False
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Location = New System.Drawing.Point(340, 88)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(222, 15)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "Example:  Scanner #1 - %ST - %S - %C"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TextBox3
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3.Location = New System.Drawing.Point(340, 66)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(269, 21)
        Me.TextBox3.TabIndex = 15
        'CheckBox14
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox14.Location = New System.Drawing.Point(16, 224)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(345, 19)
        Me.CheckBox14.TabIndex = 27
        Me.CheckBox14.Text = "Write Current Channel Information To ""Current Channel.txt"""
        Me.CheckBox14.UseVisualStyleBackColor = False
        'CheckBox11
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox11.Location = New System.Drawing.Point(16, 172)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(295, 19)
        Me.CheckBox11.TabIndex = 24
        Me.CheckBox11.Text = "Bypass Scanner Type Check Download && Upload"
        Me.CheckBox11.UseVisualStyleBackColor = False
        'CheckBox8
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox8.Location = New System.Drawing.Point(16, 198)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(205, 19)
        Me.CheckBox8.TabIndex = 26
        Me.CheckBox8.Text = "Minimize To The Notification Area"
        Me.CheckBox8.UseVisualStyleBackColor = False
        'ComboBox9
        Me.ComboBox9.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(138, 118)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(110, 23)
        Me.ComboBox9.TabIndex = 20
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(16, 122)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 15)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Mouse Wheel Scroll"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(16, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 15)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Program Icon"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Location = New System.Drawing.Point(16, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(314, 15)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Custom Caption / Title Format (See Custom Formatters)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(564, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(159, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Activity Display Border Color"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(289, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 15)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Display Back Color"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(16, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Display Fore Color"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox13
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox13.Location = New System.Drawing.Point(16, 146)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(101, 19)
        Me.CheckBox13.TabIndex = 21
        Me.CheckBox13.Text = "24 Hour Time"
        Me.CheckBox13.UseVisualStyleBackColor = False
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Location = New System.Drawing.Point(436, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 15)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Fore"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Location = New System.Drawing.Point(638, 137)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 15)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Back"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(16, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(280, 15)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Display Fonts (All Except BC780XLT) Monospaced"
        'ComboBox14
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.Location = New System.Drawing.Point(304, 12)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(170, 23)
        Me.ComboBox14.TabIndex = 1
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(16, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 15)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Squelch"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox5
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox5.Location = New System.Drawing.Point(16, 42)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(441, 19)
        Me.CheckBox5.TabIndex = 2
        Me.CheckBox5.Text = "LCD / Dot Matrix Fonts  (BC250D, BC296D, BC780XLT, BC785D, && BC796D)"
        Me.CheckBox5.UseVisualStyleBackColor = True
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Location = New System.Drawing.Point(16, 69)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(1006, 45)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = resources.GetString("Label18.Text")
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Location = New System.Drawing.Point(237, 137)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(28, 15)
        Me.Label22.TabIndex = 8
        Me.Label22.Text = "Text"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Location = New System.Drawing.Point(16, 112)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(1037, 15)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Band Scope Colors (BC346XT, BC346XTC, BCD160DN, BCD260DN, BCD325P2, BCD396T, BCD3" & _
            "96XT, BCD996P2, BCD996T, BCD996XT, BCT15, BCT15X, UBCD160DN, && UBCD260DN)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1251, 641)
        Me.TabControl1.TabIndex = 0
        'TabPage1
        Me.TabPage1.Controls.Add(Me.DmCheckBox4)
        Me.TabPage1.Controls.Add(Me.DmLabel1)
        Me.TabPage1.Controls.Add(Me.ComboBox45)
        Me.TabPage1.Controls.Add(Me.Label69)
        Me.TabPage1.Controls.Add(Me.ComboBox35)
        Me.TabPage1.Controls.Add(Me.CheckBox35)
        Me.TabPage1.Controls.Add(Me.CheckBox31)
        Me.TabPage1.Controls.Add(Me.CheckBox30)
        Me.TabPage1.Controls.Add(Me.CheckBox29)
        Me.TabPage1.Controls.Add(Me.CheckBox28)
        Me.TabPage1.Controls.Add(Me.CheckBox27)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.CheckBox6)
        Me.TabPage1.Controls.Add(Me.CheckBox4)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.CheckBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1243, 612)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Startup"
        'DmCheckBox4
        Me.DmCheckBox4.AutoSize = True
        Me.DmCheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me.DmCheckBox4.Location = New System.Drawing.Point(202, 16)
        Me.DmCheckBox4.Name = "DmCheckBox4"
        Me.DmCheckBox4.Size = New System.Drawing.Size(127, 19)
        Me.DmCheckBox4.TabIndex = 1
        Me.DmCheckBox4.Text = "Load Profile Editor"
        Me.DmCheckBox4.UseVisualStyleBackColor = False
        'DmLabel1
        Me.DmLabel1.AutoSize = True
        Me.DmLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.DmLabel1.Location = New System.Drawing.Point(16, 302)
        Me.DmLabel1.Name = "DmLabel1"
        Me.DmLabel1.Size = New System.Drawing.Size(125, 15)
        Me.DmLabel1.TabIndex = 14
        Me.DmLabel1.Text = "Dark Mode on Startup"
        Me.DmLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox45
        Me.ComboBox45.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox45.FormattingEnabled = True
        Me.ComboBox45.Items.AddRange(New Object() {"Off", "On"})
        Me.ComboBox45.Location = New System.Drawing.Point(155, 298)
        Me.ComboBox45.Name = "ComboBox45"
        Me.ComboBox45.Size = New System.Drawing.Size(64, 23)
        Me.ComboBox45.TabIndex = 15
        'Label69
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.SystemColors.Control
        Me.Label69.Location = New System.Drawing.Point(16, 276)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(116, 15)
        Me.Label69.TabIndex = 12
        Me.Label69.Text = "Minimize On Startup"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox35
        Me.ComboBox35.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox35.FormattingEnabled = True
        Me.ComboBox35.Items.AddRange(New Object() {"Off", "Taskbar", "Notification Area"})
        Me.ComboBox35.Location = New System.Drawing.Point(144, 272)
        Me.ComboBox35.Name = "ComboBox35"
        Me.ComboBox35.Size = New System.Drawing.Size(120, 23)
        Me.ComboBox35.TabIndex = 13
        'CheckBox35
        Me.CheckBox35.AutoSize = True
        Me.CheckBox35.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox35.Location = New System.Drawing.Point(16, 224)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Size = New System.Drawing.Size(668, 19)
        Me.CheckBox35.TabIndex = 10
        Me.CheckBox35.Text = "Wait For Internet Connection Upon Start Up For 5 Minutes When Source Client, Web "& _
            "Server, Or RSOIP Set To Auto Start"
        Me.CheckBox35.UseVisualStyleBackColor = False
        'CheckBox31
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox31.Location = New System.Drawing.Point(16, 250)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(198, 19)
        Me.CheckBox31.TabIndex = 11
        Me.CheckBox31.Text = "Check Font Setting Not At 100%"
        Me.CheckBox31.UseVisualStyleBackColor = False
        'CheckBox30
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox30.Location = New System.Drawing.Point(16, 198)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(271, 19)
        Me.CheckBox30.TabIndex = 9
        Me.CheckBox30.Text = "Remote Scanner Over IP Client Auto Connect"
        Me.CheckBox30.UseVisualStyleBackColor = False
        'CheckBox29
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox29.Location = New System.Drawing.Point(16, 172)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(253, 19)
        Me.CheckBox29.TabIndex = 8
        Me.CheckBox29.Text = "Remote Scanner Over IP Server Auto Start"
        Me.CheckBox29.UseVisualStyleBackColor = False
        'CheckBox28
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox28.Location = New System.Drawing.Point(16, 146)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(143, 19)
        Me.CheckBox28.TabIndex = 7
        Me.CheckBox28.Text = "Web Server Auto Start"
        Me.CheckBox28.UseVisualStyleBackColor = False
        'CheckBox27
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox27.Location = New System.Drawing.Point(16, 120)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(175, 19)
        Me.CheckBox27.TabIndex = 6
        Me.CheckBox27.Text = "Source Client Auto Connect"
        Me.CheckBox27.UseVisualStyleBackColor = False
        'Button6
        Me.Button6.AutoSize = True
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button6.Location = New System.Drawing.Point(368, 90)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(231, 27)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Check For Newest Version Now"
        Me.Button6.UseVisualStyleBackColor = True
        'TabPage2
        Me.TabPage2.Controls.Add(Me.DmCheckBox7)
        Me.TabPage2.Controls.Add(Me.DmCheckBox6)
        Me.TabPage2.Controls.Add(Me.DmCheckBox5)
        Me.TabPage2.Controls.Add(Me.MyColorComboBox1)
        Me.TabPage2.Controls.Add(Me.DmLabel2)
        Me.TabPage2.Controls.Add(Me.DmCheckBox3)
        Me.TabPage2.Controls.Add(Me.ComboBox37)
        Me.TabPage2.Controls.Add(Me.Label71)
        Me.TabPage2.Controls.Add(Me.Label64)
        Me.TabPage2.Controls.Add(Me.ComboBox32)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.CheckBox40)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.ComboBox25)
        Me.TabPage2.Controls.Add(Me.CheckBox37)
        Me.TabPage2.Controls.Add(Me.ComboBox21)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.ComboBox12)
        Me.TabPage2.Controls.Add(Me.CheckBox34)
        Me.TabPage2.Controls.Add(Me.CheckBox32)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.CheckBox26)
        Me.TabPage2.Controls.Add(Me.CheckBox24)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.ComboBox7)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.CheckBox13)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.ComboBox1)
        Me.TabPage2.Controls.Add(Me.ComboBox2)
        Me.TabPage2.Controls.Add(Me.CheckBox10)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.ComboBox3)
        Me.TabPage2.Controls.Add(Me.TextBox3)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.CheckBox14)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.CheckBox11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.ComboBox4)
        Me.TabPage2.Controls.Add(Me.CheckBox8)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.ComboBox9)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1243, 612)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "General"
        'DmCheckBox7
        Me.DmCheckBox7.AutoSize = True
        Me.DmCheckBox7.BackColor = System.Drawing.SystemColors.Control
        Me.DmCheckBox7.Location = New System.Drawing.Point(16, 519)
        Me.DmCheckBox7.Name = "DmCheckBox7"
        Me.DmCheckBox7.Size = New System.Drawing.Size(191, 19)
        Me.DmCheckBox7.TabIndex = 46
        Me.DmCheckBox7.Text = "Display Disable Mouse Wheel"
        Me.DmCheckBox7.UseVisualStyleBackColor = False
        'DmCheckBox6
        Me.DmCheckBox6.AutoSize = True
        Me.DmCheckBox6.BackColor = System.Drawing.SystemColors.Control
        Me.DmCheckBox6.Location = New System.Drawing.Point(16, 495)
        Me.DmCheckBox6.Name = "DmCheckBox6"
        Me.DmCheckBox6.Size = New System.Drawing.Size(226, 19)
        Me.DmCheckBox6.TabIndex = 45
        Me.DmCheckBox6.Text = "Display Disable Mouse Double Click"
        Me.DmCheckBox6.UseVisualStyleBackColor = False
        'DmCheckBox5
        Me.DmCheckBox5.AutoSize = True
        Me.DmCheckBox5.BackColor = System.Drawing.SystemColors.Control
        Me.DmCheckBox5.Location = New System.Drawing.Point(16, 471)
        Me.DmCheckBox5.Name = "DmCheckBox5"
        Me.DmCheckBox5.Size = New System.Drawing.Size(183, 19)
        Me.DmCheckBox5.TabIndex = 44
        Me.DmCheckBox5.Text = "Display Disable Mouse Click"
        Me.DmCheckBox5.UseVisualStyleBackColor = False
        'MyColorComboBox1
        Me.MyColorComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.MyColorComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MyColorComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MyColorComboBox1.Location = New System.Drawing.Point(1042, 38)
        Me.MyColorComboBox1.MaxDropDownItems = 20
        Me.MyColorComboBox1.Name = "MyColorComboBox1"
        Me.MyColorComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MyColorComboBox1.Size = New System.Drawing.Size(150, 22)
        Me.MyColorComboBox1.TabIndex = 13
        'DmLabel2
        Me.DmLabel2.AutoSize = True
        Me.DmLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.DmLabel2.Location = New System.Drawing.Point(887, 33)
        Me.DmLabel2.Name = "DmLabel2"
        Me.DmLabel2.Size = New System.Drawing.Size(147, 15)
        Me.DmLabel2.TabIndex = 12
        Me.DmLabel2.Text = "Activity Display Fore Color"
        Me.DmLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'DmCheckBox3
        Me.DmCheckBox3.AutoSize = True
        Me.DmCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me.DmCheckBox3.Location = New System.Drawing.Point(16, 447)
        Me.DmCheckBox3.Name = "DmCheckBox3"
        Me.DmCheckBox3.Size = New System.Drawing.Size(242, 19)
        Me.DmCheckBox3.TabIndex = 43
        Me.DmCheckBox3.Text = "Bypass Frequency Out Of Range Check"
        Me.DmCheckBox3.UseVisualStyleBackColor = False
        'ComboBox37
        Me.ComboBox37.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox37.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox37.FormattingEnabled = True
        Me.ComboBox37.Items.AddRange(New Object() {"Off", "All Data", "All Data With ASCII Codes", "GLG Only"})
        Me.ComboBox37.Location = New System.Drawing.Point(248, 298)
        Me.ComboBox37.Name = "ComboBox37"
        Me.ComboBox37.Size = New System.Drawing.Size(180, 23)
        Me.ComboBox37.TabIndex = 35
        'Label71
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.SystemColors.Control
        Me.Label71.Location = New System.Drawing.Point(16, 302)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(221, 15)
        Me.Label71.TabIndex = 34
        Me.Label71.Text = "Scanner Data To ""Scanner Data.txt"" File"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label64
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.Location = New System.Drawing.Point(16, 422)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(222, 15)
        Me.Label64.TabIndex = 41
        Me.Label64.Text = "Opening Database - Tree Expand Level"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox32
        Me.ComboBox32.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox32.FormattingEnabled = True
        Me.ComboBox32.Items.AddRange(New Object() {"Collapse", "Level 1", "Level 2", "Level 3 (Favorites Lists Scanners)"})
        Me.ComboBox32.Location = New System.Drawing.Point(252, 418)
        Me.ComboBox32.Name = "ComboBox32"
        Me.ComboBox32.Size = New System.Drawing.Size(250, 23)
        Me.ComboBox32.TabIndex = 42
        'Label57
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.Location = New System.Drawing.Point(784, 286)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(149, 67)
        Me.Label57.TabIndex = 32
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox40
        Me.CheckBox40.AutoSize = True
        Me.CheckBox40.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox40.Location = New System.Drawing.Point(339, 170)
        Me.CheckBox40.Name = "CheckBox40"
        Me.CheckBox40.Size = New System.Drawing.Size(172, 19)
        Me.CheckBox40.TabIndex = 25
        Me.CheckBox40.Text = "Show Scroll Bars Main Tab"
        Me.CheckBox40.UseVisualStyleBackColor = False
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Location = New System.Drawing.Point(336, 146)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(162, 15)
        Me.Label35.TabIndex = 22
        Me.Label35.Text = "Date Month/Day/Year Format"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox25
        Me.ComboBox25.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox25.FormattingEnabled = True
        Me.ComboBox25.Items.AddRange(New Object() {"MM/dd/yy", "MM/dd/yyyy", "dd/MM/yy", "dd/MM/yyyy"})
        Me.ComboBox25.Location = New System.Drawing.Point(517, 142)
        Me.ComboBox25.Name = "ComboBox25"
        Me.ComboBox25.Size = New System.Drawing.Size(90, 23)
        Me.ComboBox25.TabIndex = 23
        'CheckBox37
        Me.CheckBox37.AutoSize = True
        Me.CheckBox37.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox37.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox37.Location = New System.Drawing.Point(16, 397)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.Size = New System.Drawing.Size(253, 19)
        Me.CheckBox37.TabIndex = 40
        Me.CheckBox37.Text = "Clicking Speaker Icon Mutes All Instances"
        Me.CheckBox37.UseVisualStyleBackColor = False
        'ComboBox21
        Me.ComboBox21.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox21.Location = New System.Drawing.Point(1042, 12)
        Me.ComboBox21.MaxDropDownItems = 20
        Me.ComboBox21.Name = "ComboBox21"
        Me.ComboBox21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox21.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox21.TabIndex = 7
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Location = New System.Drawing.Point(887, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(149, 15)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Activity Display Back Color"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Location = New System.Drawing.Point(16, 376)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(412, 15)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "Show Hold Button && Mute Button On Display Only && Borderless View Types"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox12
        Me.ComboBox12.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.Items.AddRange(New Object() {"Off", "Horizontal", "Vertical"})
        Me.ComboBox12.Location = New System.Drawing.Point(441, 372)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(80, 23)
        Me.ComboBox12.TabIndex = 39
        'CheckBox34
        Me.CheckBox34.AutoSize = True
        Me.CheckBox34.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox34.Location = New System.Drawing.Point(16, 350)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Size = New System.Drawing.Size(112, 19)
        Me.CheckBox34.TabIndex = 37
        Me.CheckBox34.Text = "Show Mute Icon"
        Me.CheckBox34.UseVisualStyleBackColor = False
        'CheckBox32
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox32.Location = New System.Drawing.Point(16, 326)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(414, 19)
        Me.CheckBox32.TabIndex = 36
        Me.CheckBox32.Text = "Show Passwords In The Clear - Source Client,  Web Server, And RSOIP"
        Me.CheckBox32.UseVisualStyleBackColor = False
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(704, 66)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 15)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Custom Formatters: "
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox26
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox26.Location = New System.Drawing.Point(476, 44)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(223, 19)
        Me.CheckBox26.TabIndex = 11
        Me.CheckBox26.Text = "Show Activity Color On Program Icon"
        Me.CheckBox26.UseVisualStyleBackColor = False
        'CheckBox24
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox24.Location = New System.Drawing.Point(16, 276)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(586, 19)
        Me.CheckBox24.TabIndex = 33
        Me.CheckBox24.Text = "Don't Prompt ""Clients Connected"" Message When Stopping The Web Server Or Scanner " & _
            "Over IP Server"
        Me.CheckBox24.UseVisualStyleBackColor = False
        'ComboBox7
        Me.ComboBox7.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox7.Location = New System.Drawing.Point(138, 90)
        Me.ComboBox7.MaxDropDownItems = 20
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox7.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox7.TabIndex = 17
        'ComboBox1
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox1.Location = New System.Drawing.Point(131, 12)
        Me.ComboBox1.MaxDropDownItems = 20
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox1.TabIndex = 1
        'ComboBox2
        Me.ComboBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox2.Location = New System.Drawing.Point(406, 12)
        Me.ComboBox2.MaxDropDownItems = 20
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox2.TabIndex = 3
        'ComboBox3
        Me.ComboBox3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox3.Location = New System.Drawing.Point(729, 12)
        Me.ComboBox3.MaxDropDownItems = 20
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox3.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox3.TabIndex = 5
        'ComboBox4
        Me.ComboBox4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox4.Location = New System.Drawing.Point(131, 38)
        Me.ComboBox4.MaxDropDownItems = 20
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox4.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox4.TabIndex = 9
        'Label54
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label54.Location = New System.Drawing.Point(838, 85)
        Me.Label54.Name = "Label54"
        Me.Label54.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.Label54.Size = New System.Drawing.Size(72, 19)
        Me.Label54.TabIndex = 31
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Location = New System.Drawing.Point(704, 85)
        Me.Label16.Name = "Label16"
        Me.Label16.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.Label16.Size = New System.Drawing.Size(126, 21)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "%ST = Scanner Type"
        'TabPage3
        Me.TabPage3.Controls.Add(Me.DmGroupBox1)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1243, 612)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Logging"
        'DmGroupBox1
        Me.DmGroupBox1.Controls.Add(Me.Label166)
        Me.DmGroupBox1.Controls.Add(Me.DmTextBox1)
        Me.DmGroupBox1.Controls.Add(Me.DmCheckBox2)
        Me.DmGroupBox1.Location = New System.Drawing.Point(622, 181)
        Me.DmGroupBox1.Name = "DmGroupBox1"
        Me.DmGroupBox1.Size = New System.Drawing.Size(610, 76)
        Me.DmGroupBox1.TabIndex = 4
        Me.DmGroupBox1.TabStop = False
        Me.DmGroupBox1.Text = "Webhook"
        'Label166
        Me.Label166.AutoSize = True
        Me.Label166.BackColor = System.Drawing.Color.Transparent
        Me.Label166.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label166.Location = New System.Drawing.Point(246, 42)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(199, 15)
        Me.Label166.TabIndex = 2
        Me.Label166.Text = "Example: http://myserver/read_json"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'DmTextBox1
        Me.DmTextBox1.Location = New System.Drawing.Point(246, 18)
        Me.DmTextBox1.Name = "DmTextBox1"
        Me.DmTextBox1.Size = New System.Drawing.Size(329, 21)
        Me.DmTextBox1.TabIndex = 1
        'DmCheckBox2
        Me.DmCheckBox2.AutoSize = True
        Me.DmCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me.DmCheckBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DmCheckBox2.Location = New System.Drawing.Point(16, 20)
        Me.DmCheckBox2.Name = "DmCheckBox2"
        Me.DmCheckBox2.Size = New System.Drawing.Size(220, 19)
        Me.DmCheckBox2.TabIndex = 0
        Me.DmCheckBox2.Text = "Send Data As HTTP POST JSON To"
        Me.DmCheckBox2.UseVisualStyleBackColor = False
        'GroupBox4
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Label89)
        Me.GroupBox4.Controls.Add(Me.Label63)
        Me.GroupBox4.Controls.Add(Me.TextBox10)
        Me.GroupBox4.Controls.Add(Me.CheckBox51)
        Me.GroupBox4.Controls.Add(Me.CheckBox50)
        Me.GroupBox4.Controls.Add(Me.CheckBox49)
        Me.GroupBox4.Controls.Add(Me.CheckBox15)
        Me.GroupBox4.Controls.Add(Me.ComboBox31)
        Me.GroupBox4.Controls.Add(Me.Label62)
        Me.GroupBox4.Controls.Add(Me.CheckBox54)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 305)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(585, 150)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "All Logging: History, FTO, Recorder, && UID Recorder"
        'Label89
        Me.Label89.AutoSize = True
        Me.Label89.ForeColor = System.Drawing.Color.Blue
        Me.Label89.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label89.Location = New System.Drawing.Point(12, 20)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(401, 15)
        Me.Label89.TabIndex = 0
        Me.Label89.Text = "Same Functions On The Logging (History, UID, && FTO), && Recorder Tabs"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label63
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.Location = New System.Drawing.Point(386, 82)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(51, 15)
        Me.Label63.TabIndex = 7
        Me.Label63.Text = "Custom"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TextBox10
        Me.TextBox10.Location = New System.Drawing.Point(443, 78)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(88, 21)
        Me.TextBox10.TabIndex = 8
        'CheckBox51
        Me.CheckBox51.AutoSize = True
        Me.CheckBox51.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox51.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox51.Location = New System.Drawing.Point(12, 121)
        Me.CheckBox51.Name = "CheckBox51"
        Me.CheckBox51.Size = New System.Drawing.Size(360, 19)
        Me.CheckBox51.TabIndex = 4
        Me.CheckBox51.Text = "Copy Recorder Grid To ""Recorder Grid Log.txt"" File Each Hour"
        Me.CheckBox51.UseVisualStyleBackColor = False
        'CheckBox50
        Me.CheckBox50.AutoSize = True
        Me.CheckBox50.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox50.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox50.Location = New System.Drawing.Point(12, 95)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.Size = New System.Drawing.Size(304, 19)
        Me.CheckBox50.TabIndex = 3
        Me.CheckBox50.Text = "Copy FTO Grid To ""FTO Grid Log.txt"" File Each Hour"
        Me.CheckBox50.UseVisualStyleBackColor = False
        'CheckBox49
        Me.CheckBox49.AutoSize = True
        Me.CheckBox49.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox49.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox49.Location = New System.Drawing.Point(12, 69)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.Size = New System.Drawing.Size(354, 19)
        Me.CheckBox49.TabIndex = 2
        Me.CheckBox49.Text = "Copy UID Recorder Grid To ""UID Grid Log.txt"" File Each Hour"
        Me.CheckBox49.UseVisualStyleBackColor = False
        'CheckBox15
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox15.Location = New System.Drawing.Point(12, 43)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(334, 19)
        Me.CheckBox15.TabIndex = 1
        Me.CheckBox15.Text = "Copy History Grid To ""History Grid Log.txt"" File Each Hour"
        Me.CheckBox15.UseVisualStyleBackColor = False
        'ComboBox31
        Me.ComboBox31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox31.FormattingEnabled = True
        Me.ComboBox31.Items.AddRange(New Object() {"Tab", "Comma", "Custom"})
        Me.ComboBox31.Location = New System.Drawing.Point(437, 51)
        Me.ComboBox31.Name = "ComboBox31"
        Me.ComboBox31.Size = New System.Drawing.Size(93, 23)
        Me.ComboBox31.TabIndex = 6
        'Label62
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.Location = New System.Drawing.Point(374, 55)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(57, 15)
        Me.Label62.TabIndex = 5
        Me.Label62.Text = "Delimiter"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox54
        Me.CheckBox54.AutoSize = True
        Me.CheckBox54.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox54.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox54.Location = New System.Drawing.Point(382, 108)
        Me.CheckBox54.Name = "CheckBox54"
        Me.CheckBox54.Size = New System.Drawing.Size(195, 19)
        Me.CheckBox54.TabIndex = 9
        Me.CheckBox54.Text = "Don't Pad With Trailing Spaces"
        Me.CheckBox54.UseVisualStyleBackColor = False
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.Label84)
        Me.GroupBox3.Controls.Add(Me.CheckBox52)
        Me.GroupBox3.Controls.Add(Me.ComboBox28)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.CheckBox48)
        Me.GroupBox3.Controls.Add(Me.CheckBox33)
        Me.GroupBox3.Location = New System.Drawing.Point(622, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(610, 146)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "FTO Grid"
        'Label84
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.SystemColors.Control
        Me.Label84.Location = New System.Drawing.Point(42, 66)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(404, 15)
        Me.Label84.TabIndex = 19
        Me.Label84.Text = "'Active Row At Top' && 'Active Row At Bottom' Options Overrides This Option"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox52
        Me.CheckBox52.AutoSize = True
        Me.CheckBox52.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox52.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox52.Location = New System.Drawing.Point(16, 118)
        Me.CheckBox52.Name = "CheckBox52"
        Me.CheckBox52.Size = New System.Drawing.Size(185, 19)
        Me.CheckBox52.TabIndex = 4
        Me.CheckBox52.Text = "Reset Hit Counter At Midnight"
        Me.CheckBox52.UseVisualStyleBackColor = False
        'ComboBox28
        Me.ComboBox28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox28.FormattingEnabled = True
        Me.ComboBox28.Location = New System.Drawing.Point(119, 16)
        Me.ComboBox28.Name = "ComboBox28"
        Me.ComboBox28.Size = New System.Drawing.Size(80, 23)
        Me.ComboBox28.TabIndex = 1
        'Label52
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.SystemColors.Control
        Me.Label52.Location = New System.Drawing.Point(16, 20)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(95, 15)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "Grid Auto Delete"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox48
        Me.CheckBox48.AutoSize = True
        Me.CheckBox48.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox48.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox48.Location = New System.Drawing.Point(16, 92)
        Me.CheckBox48.Name = "CheckBox48"
        Me.CheckBox48.Size = New System.Drawing.Size(143, 19)
        Me.CheckBox48.TabIndex = 3
        Me.CheckBox48.Text = "Disable Grid Logging"
        Me.CheckBox48.UseVisualStyleBackColor = False
        'CheckBox33
        Me.CheckBox33.AutoSize = True
        Me.CheckBox33.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox33.Location = New System.Drawing.Point(16, 46)
        Me.CheckBox33.Name = "CheckBox33"
        Me.CheckBox33.Size = New System.Drawing.Size(554, 19)
        Me.CheckBox33.TabIndex = 2
        Me.CheckBox33.Text = "New Entries Auto Sort - Based On Last Column Sorted Indicated By Sort Glyph In Col" & _
            "umn Header"
        Me.CheckBox33.UseVisualStyleBackColor = False
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Label83)
        Me.GroupBox1.Controls.Add(Me.Label72)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.ComboBox36)
        Me.GroupBox1.Controls.Add(Me.CheckBox41)
        Me.GroupBox1.Controls.Add(Me.CheckBox46)
        Me.GroupBox1.Controls.Add(Me.CheckBox36)
        Me.GroupBox1.Controls.Add(Me.ComboBox13)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CheckBox16)
        Me.GroupBox1.Controls.Add(Me.ComboBox6)
        Me.GroupBox1.Controls.Add(Me.CheckBox21)
        Me.GroupBox1.Controls.Add(Me.Button81)
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.CheckBox12)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(585, 275)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "History Grid"
        'Label83
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.SystemColors.Control
        Me.Label83.Location = New System.Drawing.Point(42, 144)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(404, 15)
        Me.Label83.TabIndex = 18
        Me.Label83.Text = "'Active Row At Top' && 'Active Row At Bottom' Options Overrides This Option"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label72
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.SystemColors.Control
        Me.Label72.Location = New System.Drawing.Point(16, 46)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(53, 15)
        Me.Label72.TabIndex = 1
        Me.Label72.Text = "Delete <"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label70
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.SystemColors.Control
        Me.Label70.Location = New System.Drawing.Point(168, 46)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(156, 15)
        Me.Label70.TabIndex = 3
        Me.Label70.Text = "Seconds Entries From Grid"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox36
        Me.ComboBox36.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox36.FormattingEnabled = True
        Me.ComboBox36.Items.AddRange(New Object() {"Off", "1 Second", "2 Seconds", "3 Seconds", "4 Seconds", "5 Seconds", "6 Seconds", "7 Seconds", "8 Seconds", "9 Seconds", "10 Seconds"})
        Me.ComboBox36.Location = New System.Drawing.Point(70, 42)
        Me.ComboBox36.Name = "ComboBox36"
        Me.ComboBox36.Size = New System.Drawing.Size(95, 23)
        Me.ComboBox36.TabIndex = 2
        'CheckBox41
        Me.CheckBox41.AutoSize = True
        Me.CheckBox41.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox41.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox41.Location = New System.Drawing.Point(16, 248)
        Me.CheckBox41.Name = "CheckBox41"
        Me.CheckBox41.Size = New System.Drawing.Size(185, 19)
        Me.CheckBox41.TabIndex = 13
        Me.CheckBox41.Text = "Reset Hit Counter At Midnight"
        Me.CheckBox41.UseVisualStyleBackColor = False
        'CheckBox46
        Me.CheckBox46.AutoSize = True
        Me.CheckBox46.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox46.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox46.Location = New System.Drawing.Point(16, 222)
        Me.CheckBox46.Name = "CheckBox46"
        Me.CheckBox46.Size = New System.Drawing.Size(143, 19)
        Me.CheckBox46.TabIndex = 12
        Me.CheckBox46.Text = "Disable Grid Logging"
        Me.CheckBox46.UseVisualStyleBackColor = False
        'CheckBox36
        Me.CheckBox36.AutoSize = True
        Me.CheckBox36.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox36.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox36.Location = New System.Drawing.Point(16, 196)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Size = New System.Drawing.Size(477, 19)
        Me.CheckBox36.TabIndex = 11
        Me.CheckBox36.Text = "RSSI - Checked Uses S-Meter Bars, Uncheck Use PWR Or SG Protocol Command"
        Me.CheckBox36.UseVisualStyleBackColor = False
        'ComboBox13
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.Location = New System.Drawing.Point(100, 166)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(130, 23)
        Me.ComboBox13.TabIndex = 10
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(16, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "UID Column"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox21
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox21.Location = New System.Drawing.Point(16, 124)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(554, 19)
        Me.CheckBox21.TabIndex = 8
        Me.CheckBox21.Text = "New Entries Auto Sort - Based On Last Column Sorted Indicated By Sort Glyph In Col" & _
            "umn Header"
        Me.CheckBox21.UseVisualStyleBackColor = False
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.Location = New System.Drawing.Point(16, 98)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(95, 15)
        Me.Label50.TabIndex = 6
        Me.Label50.Text = "Grid Auto Delete"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TabPage4
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.Label58)
        Me.TabPage4.Controls.Add(Me.Label55)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1243, 612)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Recorders"
        'GroupBox6
        Me.GroupBox6.Controls.Add(Me.DmCheckBox1)
        Me.GroupBox6.Controls.Add(Me.CheckBox3)
        Me.GroupBox6.Controls.Add(Me.Label99)
        Me.GroupBox6.Controls.Add(Me.Button10)
        Me.GroupBox6.Controls.Add(Me.Label98)
        Me.GroupBox6.Controls.Add(Me.Label95)
        Me.GroupBox6.Controls.Add(Me.TextBox12)
        Me.GroupBox6.Controls.Add(Me.TextBox11)
        Me.GroupBox6.Controls.Add(Me.Label96)
        Me.GroupBox6.Location = New System.Drawing.Point(622, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(610, 211)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "UID Logging / Recorder"
        'DmCheckBox1
        Me.DmCheckBox1.AutoSize = True
        Me.DmCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me.DmCheckBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DmCheckBox1.Location = New System.Drawing.Point(16, 184)
        Me.DmCheckBox1.Name = "DmCheckBox1"
        Me.DmCheckBox1.Size = New System.Drawing.Size(417, 19)
        Me.DmCheckBox1.TabIndex = 8
        Me.DmCheckBox1.Text = "Logging Only - Hide Recorder Controls and Logs Without Creating Files"
        Me.DmCheckBox1.UseVisualStyleBackColor = False
        'CheckBox3
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox3.Location = New System.Drawing.Point(16, 159)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(185, 19)
        Me.CheckBox3.TabIndex = 7
        Me.CheckBox3.Text = "Reset Hit Counter At Midnight"
        Me.CheckBox3.UseVisualStyleBackColor = False
        'Label99
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.SystemColors.Control
        Me.Label99.Location = New System.Drawing.Point(16, 88)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(315, 15)
        Me.Label99.TabIndex = 4
        Me.Label99.Text = "Custom UID Filename Format (See Custom Formatters)"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Button10
        Me.Button10.AutoSize = True
        Me.Button10.BackColor = System.Drawing.SystemColors.Control
        Me.Button10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button10.Location = New System.Drawing.Point(426, 10)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(180, 27)
        Me.Button10.TabIndex = 3
        Me.Button10.Text = "UID Recordings Location"
        Me.Button10.UseVisualStyleBackColor = True
        'Label98
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.SystemColors.Control
        Me.Label98.Location = New System.Drawing.Point(16, 20)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(323, 15)
        Me.Label98.TabIndex = 0
        Me.Label98.Text = "Custom UID Recording Folders (See Custom Formatters)"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label95
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.SystemColors.Control
        Me.Label95.Location = New System.Drawing.Point(64, 62)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(106, 15)
        Me.Label95.TabIndex = 2
        Me.Label95.Text = "Example:  %D\%S"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TextBox12
        Me.TextBox12.Location = New System.Drawing.Point(64, 108)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(368, 21)
        Me.TextBox12.TabIndex = 5
        'TextBox11
        Me.TextBox11.Location = New System.Drawing.Point(64, 40)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(368, 21)
        Me.TextBox11.TabIndex = 1
        'Label96
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.Location = New System.Drawing.Point(64, 131)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(147, 15)
        Me.Label96.TabIndex = 6
        Me.Label96.Text = "Example:  %S - UID: %U1"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'GroupBox5
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.CheckBox17)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Button4)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.TextBox2)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.TextBox1)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Controls.Add(Me.ComboBox26)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 280)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(587, 208)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Recorder"
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Location = New System.Drawing.Point(16, 46)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(75, 15)
        Me.Label48.TabIndex = 1
        Me.Label48.Text = "UID Column"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox26
        Me.ComboBox26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox26.FormattingEnabled = True
        Me.ComboBox26.Location = New System.Drawing.Point(100, 42)
        Me.ComboBox26.Name = "ComboBox26"
        Me.ComboBox26.Size = New System.Drawing.Size(130, 23)
        Me.ComboBox26.TabIndex = 2
        'GroupBox2
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.ComboBox11)
        Me.GroupBox2.Controls.Add(Me.ComboBox5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.CheckBox7)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ComboBox8)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.CheckBox23)
        Me.GroupBox2.Controls.Add(Me.Label66)
        Me.GroupBox2.Controls.Add(Me.Label73)
        Me.GroupBox2.Controls.Add(Me.ComboBox15)
        Me.GroupBox2.Controls.Add(Me.Label76)
        Me.GroupBox2.Controls.Add(Me.Label67)
        Me.GroupBox2.Controls.Add(Me.CheckBox39)
        Me.GroupBox2.Controls.Add(Me.ComboBox38)
        Me.GroupBox2.Controls.Add(Me.CheckBox20)
        Me.GroupBox2.Controls.Add(Me.Label68)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(585, 248)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Recorders"
        'Label51
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Location = New System.Drawing.Point(42, 142)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(404, 15)
        Me.Label51.TabIndex = 17
        Me.Label51.Text = "'Active Row At Top' && 'Active Row At Bottom' Options Overrides This Option"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox23
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox23.Location = New System.Drawing.Point(16, 122)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(554, 19)
        Me.CheckBox23.TabIndex = 12
        Me.CheckBox23.Text = "New Entries Auto Sort - Based On Last Column Sorted Indicated By Sort Glyph In Col" & _
            "umn Header"
        Me.CheckBox23.UseVisualStyleBackColor = False
        'Label66
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.SystemColors.Control
        Me.Label66.Location = New System.Drawing.Point(155, 98)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(35, 15)
        Me.Label66.TabIndex = 7
        Me.Label66.Text = "Days"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label73
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.SystemColors.Control
        Me.Label73.Location = New System.Drawing.Point(16, 20)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(53, 15)
        Me.Label73.TabIndex = 0
        Me.Label73.Text = "Delete <"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboBox15
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.Location = New System.Drawing.Point(306, 94)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(50, 23)
        Me.ComboBox15.TabIndex = 10
        'Label76
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.SystemColors.Control
        Me.Label76.Location = New System.Drawing.Point(169, 20)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(160, 15)
        Me.Label76.TabIndex = 2
        Me.Label76.Text = "Seconds From Grid And File"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label67
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.SystemColors.Control
        Me.Label67.Location = New System.Drawing.Point(257, 98)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(41, 15)
        Me.Label67.TabIndex = 9
        Me.Label67.Text = "Hours"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox39
        Me.CheckBox39.AutoSize = True
        Me.CheckBox39.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox39.Location = New System.Drawing.Point(16, 218)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.Size = New System.Drawing.Size(497, 19)
        Me.CheckBox39.TabIndex = 16
        Me.CheckBox39.Text = "Recording Files When Deleted Send To Recycle Bin (100 times slower when checked)"
        Me.CheckBox39.UseVisualStyleBackColor = False
        'ComboBox38
        Me.ComboBox38.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox38.FormattingEnabled = True
        Me.ComboBox38.Items.AddRange(New Object() {"Off", "1 Second", "2 Seconds", "3 Seconds", "4 Seconds", "5 Seconds", "6 Seconds", "7 Seconds", "8 Seconds", "9 Seconds", "10 Seconds"})
        Me.ComboBox38.Location = New System.Drawing.Point(71, 16)
        Me.ComboBox38.Name = "ComboBox38"
        Me.ComboBox38.Size = New System.Drawing.Size(95, 23)
        Me.ComboBox38.TabIndex = 1
        'Label68
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.SystemColors.Control
        Me.Label68.Location = New System.Drawing.Point(364, 98)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(52, 15)
        Me.Label68.TabIndex = 11
        Me.Label68.Text = "0:0 = Off"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label58
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.Location = New System.Drawing.Point(742, 292)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(149, 67)
        Me.Label58.TabIndex = 6
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label55
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label55.Location = New System.Drawing.Point(848, 255)
        Me.Label55.Name = "Label55"
        Me.Label55.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.Label55.Size = New System.Drawing.Size(105, 19)
        Me.Label55.TabIndex = 5
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(714, 236)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 15)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Custom Formatters: "
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Location = New System.Drawing.Point(714, 255)
        Me.Label21.Name = "Label21"
        Me.Label21.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.Label21.Size = New System.Drawing.Size(126, 21)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "%ST = Scanner Type"
        'TabPage5
        Me.TabPage5.Controls.Add(Me.DmLabel4)
        Me.TabPage5.Controls.Add(Me.DmComboBox1)
        Me.TabPage5.Controls.Add(Me.DmLabel3)
        Me.TabPage5.Controls.Add(Me.ComboBox44)
        Me.TabPage5.Controls.Add(Me.Label80)
        Me.TabPage5.Controls.Add(Me.Label82)
        Me.TabPage5.Controls.Add(Me.ComboBox43)
        Me.TabPage5.Controls.Add(Me.CheckBox19)
        Me.TabPage5.Controls.Add(Me.ComboBox42)
        Me.TabPage5.Controls.Add(Me.Label78)
        Me.TabPage5.Controls.Add(Me.ComboBox41)
        Me.TabPage5.Controls.Add(Me.Label81)
        Me.TabPage5.Controls.Add(Me.Label79)
        Me.TabPage5.Controls.Add(Me.ComboBox40)
        Me.TabPage5.Controls.Add(Me.ComboBox39)
        Me.TabPage5.Controls.Add(Me.Label176)
        Me.TabPage5.Controls.Add(Me.CheckBox9)
        Me.TabPage5.Controls.Add(Me.Label77)
        Me.TabPage5.Controls.Add(Me.ComboBox10)
        Me.TabPage5.Controls.Add(Me.Label74)
        Me.TabPage5.Controls.Add(Me.Label75)
        Me.TabPage5.Controls.Add(Me.ComboBox34)
        Me.TabPage5.Controls.Add(Me.ComboBox33)
        Me.TabPage5.Controls.Add(Me.Label61)
        Me.TabPage5.Controls.Add(Me.Label60)
        Me.TabPage5.Controls.Add(Me.ComboBox30)
        Me.TabPage5.Controls.Add(Me.Label53)
        Me.TabPage5.Controls.Add(Me.ComboBox29)
        Me.TabPage5.Controls.Add(Me.ComboBox24)
        Me.TabPage5.Controls.Add(Me.Label34)
        Me.TabPage5.Controls.Add(Me.Label31)
        Me.TabPage5.Controls.Add(Me.ComboBox23)
        Me.TabPage5.Controls.Add(Me.Button9)
        Me.TabPage5.Controls.Add(Me.Button8)
        Me.TabPage5.Controls.Add(Me.Label30)
        Me.TabPage5.Controls.Add(Me.ComboBox22)
        Me.TabPage5.Controls.Add(Me.Button7)
        Me.TabPage5.Controls.Add(Me.CheckBox38)
        Me.TabPage5.Controls.Add(Me.Label32)
        Me.TabPage5.Controls.Add(Me.ComboBox20)
        Me.TabPage5.Controls.Add(Me.CheckBox25)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.ComboBox19)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.Label24)
        Me.TabPage5.Controls.Add(Me.ComboBox18)
        Me.TabPage5.Controls.Add(Me.ComboBox16)
        Me.TabPage5.Controls.Add(Me.Label22)
        Me.TabPage5.Controls.Add(Me.ComboBox14)
        Me.TabPage5.Controls.Add(Me.CheckBox5)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.ComboBox17)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1243, 612)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Scanner Specific"
        'DmLabel4
        Me.DmLabel4.AutoSize = True
        Me.DmLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.DmLabel4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DmLabel4.Location = New System.Drawing.Point(35, 481)
        Me.DmLabel4.Name = "DmLabel4"
        Me.DmLabel4.Size = New System.Drawing.Size(811, 15)
        Me.DmLabel4.TabIndex = 38
        Me.DmLabel4.Text = "Service Types (BCD436HP, BCD536HP, SDS100, SDS150, SDS100E, SDS200, SDS200E, UBCD3" & _
            "600XLT, UBCD436PT, UBCD536PT, && USDS100)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        'DmComboBox1
        Me.DmComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DmComboBox1.FormattingEnabled = True
        Me.DmComboBox1.Items.AddRange(New Object() {"Off", "Alert Light", "Service Types"})
        Me.DmComboBox1.Location = New System.Drawing.Point(591, 360)
        Me.DmComboBox1.Name = "DmComboBox1"
        Me.DmComboBox1.Size = New System.Drawing.Size(127, 23)
        Me.DmComboBox1.TabIndex = 28
        'DmLabel3
        Me.DmLabel3.AutoSize = True
        Me.DmLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.DmLabel3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DmLabel3.Location = New System.Drawing.Point(381, 364)
        Me.DmLabel3.Name = "DmLabel3"
        Me.DmLabel3.Size = New System.Drawing.Size(199, 15)
        Me.DmLabel3.TabIndex = 27
        Me.DmLabel3.Text = "Select Activity Display Fore Color By"
        'ComboBox44
        Me.ComboBox44.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox44.FormattingEnabled = True
        Me.ComboBox44.Items.AddRange(New Object() {"Frequency Pointer >>> Marker Frequency (nearest step)", "Frequency Pointer >>> Center Frequency (nearest step)"})
        Me.ComboBox44.Location = New System.Drawing.Point(252, 537)
        Me.ComboBox44.Name = "ComboBox44"
        Me.ComboBox44.Size = New System.Drawing.Size(338, 23)
        Me.ComboBox44.TabIndex = 43
        'Label80
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.SystemColors.Control
        Me.Label80.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label80.Location = New System.Drawing.Point(26, 541)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(212, 15)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Frequency Pointer Double Click Mode"
        'Label82
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.SystemColors.Control
        Me.Label82.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label82.Location = New System.Drawing.Point(296, 572)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(140, 15)
        Me.Label82.TabIndex = 50
        Me.Label82.Text = "Color Mode - FFT Levels"
        'ComboBox43
        Me.ComboBox43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox43.FormattingEnabled = True
        Me.ComboBox43.Items.AddRange(New Object() {"15 Colors (Same as Scanner & Sentinel)", "16 Colors", "5 Colors", "5 Colors Blended"})
        Me.ComboBox43.Location = New System.Drawing.Point(447, 568)
        Me.ComboBox43.Name = "ComboBox43"
        Me.ComboBox43.Size = New System.Drawing.Size(252, 23)
        Me.ComboBox43.TabIndex = 51
        'CheckBox19
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox19.Location = New System.Drawing.Point(135, 571)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(133, 19)
        Me.CheckBox19.TabIndex = 49
        Me.CheckBox19.Text = "Display Color Chart"
        Me.CheckBox19.UseVisualStyleBackColor = False
        'ComboBox42
        Me.ComboBox42.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox42.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox42.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox42.Location = New System.Drawing.Point(905, 537)
        Me.ComboBox42.MaxDropDownItems = 20
        Me.ComboBox42.Name = "ComboBox42"
        Me.ComboBox42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox42.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox42.TabIndex = 47
        'Label78
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.SystemColors.Control
        Me.Label78.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label78.Location = New System.Drawing.Point(845, 541)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(46, 15)
        Me.Label78.TabIndex = 46
        Me.Label78.Text = "Pointer"
        'ComboBox41
        Me.ComboBox41.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox41.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox41.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox41.Location = New System.Drawing.Point(675, 537)
        Me.ComboBox41.MaxDropDownItems = 20
        Me.ComboBox41.Name = "ComboBox41"
        Me.ComboBox41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox41.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox41.TabIndex = 45
        'Label81
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.SystemColors.Control
        Me.Label81.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label81.Location = New System.Drawing.Point(628, 541)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(31, 15)
        Me.Label81.TabIndex = 44
        Me.Label81.Text = "Line"
        'Label79
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.SystemColors.Control
        Me.Label79.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label79.Location = New System.Drawing.Point(389, 511)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(165, 15)
        Me.Label79.TabIndex = 40
        Me.Label79.Text = "Colors - FFT Levels && Marker"
        'ComboBox40
        Me.ComboBox40.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox40.FormattingEnabled = True
        Me.ComboBox40.Items.AddRange(New Object() {"Use Sentinel Waterfall Colors", "Use Sentinel Default Colors Without Sentinel Installed"})
        Me.ComboBox40.Location = New System.Drawing.Point(568, 507)
        Me.ComboBox40.Name = "ComboBox40"
        Me.ComboBox40.Size = New System.Drawing.Size(320, 23)
        Me.ComboBox40.TabIndex = 41
        'ComboBox39
        Me.ComboBox39.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox39.ItemHeight = 15
        Me.ComboBox39.Items.AddRange(New Object() {"None", "Test 1", "Test 2", "Test 3", "Test 4", "Test 5"})
        Me.ComboBox39.Location = New System.Drawing.Point(803, 568)
        Me.ComboBox39.MaxDropDownItems = 10
        Me.ComboBox39.Name = "ComboBox39"
        Me.ComboBox39.Size = New System.Drawing.Size(69, 23)
        Me.ComboBox39.TabIndex = 53
        'Label176
        Me.Label176.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label176.AutoSize = True
        Me.Label176.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label176.Location = New System.Drawing.Point(717, 572)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(75, 15)
        Me.Label176.TabIndex = 52
        Me.Label176.Text = "Test Signals"
        'CheckBox9
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox9.Location = New System.Drawing.Point(26, 571)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(89, 19)
        Me.CheckBox9.TabIndex = 48
        Me.CheckBox9.Text = "Bar Display"
        Me.CheckBox9.UseVisualStyleBackColor = False
        'Label77
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.SystemColors.Control
        Me.Label77.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label77.Location = New System.Drawing.Point(16, 511)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(408, 15)
        Me.Label77.TabIndex = 39
        Me.Label77.Text = "Waterfall (SDS100, SDS150, SDS100E, SDS200, SDS200E, && USDS100)"
        'ComboBox10
        Me.ComboBox10.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox10.Location = New System.Drawing.Point(1051, 66)
        Me.ComboBox10.MaxDropDownItems = 20
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox10.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox10.TabIndex = 4
        'Label74
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.SystemColors.Control
        Me.Label74.Location = New System.Drawing.Point(35, 391)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(71, 15)
        Me.Label74.TabIndex = 29
        Me.Label74.Text = "Alert Colors"
        'Label75
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.SystemColors.Control
        Me.Label75.Location = New System.Drawing.Point(388, 391)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(90, 15)
        Me.Label75.TabIndex = 31
        Me.Label75.Text = "Change Shade"
        'ComboBox34
        Me.ComboBox34.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox34.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox34.Location = New System.Drawing.Point(484, 389)
        Me.ComboBox34.MaxDropDownItems = 20
        Me.ComboBox34.Name = "ComboBox34"
        Me.ComboBox34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox34.Size = New System.Drawing.Size(140, 22)
        Me.ComboBox34.TabIndex = 32
        'ComboBox33
        Me.ComboBox33.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox33.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox33.FormattingEnabled = True
        Me.ComboBox33.ItemHeight = 15
        Me.ComboBox33.Location = New System.Drawing.Point(123, 389)
        Me.ComboBox33.Name = "ComboBox33"
        Me.ComboBox33.Size = New System.Drawing.Size(255, 21)
        Me.ComboBox33.TabIndex = 30
        'Label61
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.SystemColors.Control
        Me.Label61.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label61.Location = New System.Drawing.Point(35, 413)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(647, 30)
        Me.Label61.TabIndex = 33
        Me.Label61.Text = "Alert Light (BC346XT, BC346XTC, BCD325P2, BCD396XT, BCD436HP, BCD536HP, BCD996P2, " & _
            "BCD996XT,  BCT15X," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " SDS100, SDS150, SDS100E, SDS200, SDS200E, UBCD3600XLT, UB" & _
            "CD436PT, UBCD536PT, && USDS100)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        'Label60
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.Location = New System.Drawing.Point(35, 459)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(82, 15)
        Me.Label60.TabIndex = 34
        Me.Label60.Text = "Service Types"
        'ComboBox30
        Me.ComboBox30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox30.FormattingEnabled = True
        Me.ComboBox30.Items.AddRange(New Object() {"Off", "Alert Light", "Service Types"})
        Me.ComboBox30.Location = New System.Drawing.Point(226, 360)
        Me.ComboBox30.Name = "ComboBox30"
        Me.ComboBox30.Size = New System.Drawing.Size(127, 23)
        Me.ComboBox30.TabIndex = 26
        'Label53
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.Location = New System.Drawing.Point(388, 459)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(84, 15)
        Me.Label53.TabIndex = 36
        Me.Label53.Text = "Change Color"
        'ComboBox29
        Me.ComboBox29.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox29.Location = New System.Drawing.Point(484, 457)
        Me.ComboBox29.MaxDropDownItems = 20
        Me.ComboBox29.Name = "ComboBox29"
        Me.ComboBox29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox29.Size = New System.Drawing.Size(140, 22)
        Me.ComboBox29.TabIndex = 37
        'ComboBox24
        Me.ComboBox24.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox24.FormattingEnabled = True
        Me.ComboBox24.ItemHeight = 15
        Me.ComboBox24.Location = New System.Drawing.Point(123, 457)
        Me.ComboBox24.Name = "ComboBox24"
        Me.ComboBox24.Size = New System.Drawing.Size(255, 21)
        Me.ComboBox24.TabIndex = 35
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label34.Location = New System.Drawing.Point(16, 364)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(201, 15)
        Me.Label34.TabIndex = 25
        Me.Label34.Text = "Select Activity Display Back Color By"
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label31.Location = New System.Drawing.Point(16, 192)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(686, 15)
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "Change C-CH Output When ProScan Exits (BC346XT, BC346XTC, BCD325P2, BCD396XT, BCD9" & _
            "96P2, BCD996XT, BCT15X)"
        'ComboBox23
        Me.ComboBox23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox23.FormattingEnabled = True
        Me.ComboBox23.Items.AddRange(New Object() {"Do Nothing", "Off", "On", "Extended Data"})
        Me.ComboBox23.Location = New System.Drawing.Point(728, 188)
        Me.ComboBox23.Name = "ComboBox23"
        Me.ComboBox23.Size = New System.Drawing.Size(135, 23)
        Me.ComboBox23.TabIndex = 16
        'Button9
        Me.Button9.AutoSize = True
        Me.Button9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button9.Location = New System.Drawing.Point(762, 320)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(250, 27)
        Me.Button9.TabIndex = 24
        Me.Button9.Text = "Re-read The Sentinel profile.cfg File"
        Me.Button9.UseVisualStyleBackColor = True
        'Button8
        Me.Button8.AutoSize = True
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button8.Location = New System.Drawing.Point(502, 320)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(241, 27)
        Me.Button8.TabIndex = 23
        Me.Button8.Text = "Sentinel profile.cfg Folder Location"
        Me.Button8.UseVisualStyleBackColor = True
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label30.Location = New System.Drawing.Point(16, 292)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(467, 15)
        Me.Label30.TabIndex = 21
        Me.Label30.Text = "Display Color Mode (SDS100, SDS150, SDS100E, SDS200, SDS200E, && USDS100)"
        'ComboBox22
        Me.ComboBox22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox22.FormattingEnabled = True
        Me.ComboBox22.Items.AddRange(New Object() {"Use Sentinel Display Colors", "Use ProScan Defined Colors", "Use Sentinel Default Colors Without Sentinel Installed"})
        Me.ComboBox22.Location = New System.Drawing.Point(502, 288)
        Me.ComboBox22.Name = "ComboBox22"
        Me.ComboBox22.Size = New System.Drawing.Size(320, 23)
        Me.ComboBox22.TabIndex = 22
        'Button7
        Me.Button7.AutoSize = True
        Me.Button7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button7.Location = New System.Drawing.Point(651, 243)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(197, 27)
        Me.Button7.TabIndex = 20
        Me.Button7.Text = "Update Scanner Clock Now"
        Me.Button7.UseVisualStyleBackColor = True
        'CheckBox38
        Me.CheckBox38.AutoSize = True
        Me.CheckBox38.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox38.Location = New System.Drawing.Point(16, 247)
        Me.CheckBox38.Name = "CheckBox38"
        Me.CheckBox38.Size = New System.Drawing.Size(623, 34)
        Me.CheckBox38.TabIndex = 19
        Me.CheckBox38.Text = "Update Scanner Clock Upon Start Up And Once A Day (BCD436HP, BCD536HP, SDS100, SDS" & _
            "150, SDS100E, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SDS200, SDS200E, UBCD3600XLT, UBCD436PT, UBCD536PT, && USDS100)"
        Me.CheckBox38.UseVisualStyleBackColor = True
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label32.Location = New System.Drawing.Point(16, 221)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(353, 15)
        Me.Label32.TabIndex = 17
        Me.Label32.Text = "Mute Button Characteristics (BCD536HP, SDS200, && SDS200E)"
        'ComboBox20
        Me.ComboBox20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox20.FormattingEnabled = True
        Me.ComboBox20.Items.AddRange(New Object() {"Mute Scanner Audio & LAN", "Mute Scanner Audio Only", "Mute LANt Only"})
        Me.ComboBox20.Location = New System.Drawing.Point(380, 217)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New System.Drawing.Size(180, 23)
        Me.ComboBox20.TabIndex = 18
        'CheckBox25
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox25.Location = New System.Drawing.Point(16, 162)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(908, 19)
        Me.CheckBox25.TabIndex = 14
        Me.CheckBox25.Text = "Turn Off C-CH Output When ProScan Starts Communications With The Scanner (BC346XT," & _
            " BC346XTC, BCD325P2, BCD396XT, BCD996P2, BCD996XT, BCT15X)"
        Me.CheckBox25.UseVisualStyleBackColor = True
        'ComboBox19
        Me.ComboBox19.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox19.Location = New System.Drawing.Point(270, 133)
        Me.ComboBox19.MaxDropDownItems = 20
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox19.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox19.TabIndex = 9
        'ComboBox18
        Me.ComboBox18.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox18.Location = New System.Drawing.Point(678, 133)
        Me.ComboBox18.MaxDropDownItems = 20
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox18.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox18.TabIndex = 13
        'ComboBox16
        Me.ComboBox16.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox16.Location = New System.Drawing.Point(473, 133)
        Me.ComboBox16.MaxDropDownItems = 20
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox16.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox16.TabIndex = 11
        'ComboBox17
        Me.ComboBox17.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox17.Location = New System.Drawing.Point(74, 133)
        Me.ComboBox17.MaxDropDownItems = 20
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox17.Size = New System.Drawing.Size(150, 22)
        Me.ComboBox17.TabIndex = 7
        'TabPage6
        Me.TabPage6.Controls.Add(Me.Label65)
        Me.TabPage6.Controls.Add(Me.Label27)
        Me.TabPage6.Controls.Add(Me.Label59)
        Me.TabPage6.Controls.Add(Me.Label56)
        Me.TabPage6.Controls.Add(Me.Label40)
        Me.TabPage6.Controls.Add(Me.Label36)
        Me.TabPage6.Controls.Add(Me.CheckBox45)
        Me.TabPage6.Controls.Add(Me.CheckBox44)
        Me.TabPage6.Controls.Add(Me.Label49)
        Me.TabPage6.Controls.Add(Me.TextBox9)
        Me.TabPage6.Controls.Add(Me.Label47)
        Me.TabPage6.Controls.Add(Me.TextBox8)
        Me.TabPage6.Controls.Add(Me.CheckBox43)
        Me.TabPage6.Controls.Add(Me.Label45)
        Me.TabPage6.Controls.Add(Me.Label46)
        Me.TabPage6.Controls.Add(Me.TextBox6)
        Me.TabPage6.Controls.Add(Me.Label43)
        Me.TabPage6.Controls.Add(Me.Label44)
        Me.TabPage6.Controls.Add(Me.TextBox5)
        Me.TabPage6.Controls.Add(Me.Label42)
        Me.TabPage6.Controls.Add(Me.Label39)
        Me.TabPage6.Controls.Add(Me.TextBox7)
        Me.TabPage6.Controls.Add(Me.Label41)
        Me.TabPage6.Controls.Add(Me.Label37)
        Me.TabPage6.Controls.Add(Me.TextBox4)
        Me.TabPage6.Controls.Add(Me.Label38)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1243, 612)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Recording Text Tags"
        'Label65
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.Location = New System.Drawing.Point(438, 30)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(61, 15)
        Me.Label65.TabIndex = 28
        Me.Label65.Text = "WAV Files"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Location = New System.Drawing.Point(38, 30)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 15)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "MP3 Files"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label59
        Me.Label59.BackColor = System.Drawing.SystemColors.Control
        Me.Label59.Location = New System.Drawing.Point(781, 292)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(149, 67)
        Me.Label59.TabIndex = 26
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label56
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label56.Location = New System.Drawing.Point(848, 255)
        Me.Label56.Name = "Label56"
        Me.Label56.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.Label56.Size = New System.Drawing.Size(125, 19)
        Me.Label56.TabIndex = 25
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Location = New System.Drawing.Point(448, 114)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(142, 15)
        Me.Label40.TabIndex = 21
        Me.Label40.Text = "WinAmp 1st, Groove 2nd"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Location = New System.Drawing.Point(448, 72)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(176, 15)
        Me.Label36.TabIndex = 18
        Me.Label36.Text = "WinAmp 2nd, Groove 1st, WMP"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckBox45
        Me.CheckBox45.AutoSize = True
        Me.CheckBox45.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox45.Location = New System.Drawing.Point(186, 293)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.Size = New System.Drawing.Size(415, 34)
        Me.CheckBox45.TabIndex = 14
        Me.CheckBox45.Text = "Each Second - Put In File Date/Time Custom Formater Specified Above " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and/or Elapsed Time (I" & _
            "f Checked)"
        Me.CheckBox45.UseVisualStyleBackColor = False
        Me.CheckBox45.Visible = False
        'CheckBox44
        Me.CheckBox44.AutoSize = True
        Me.CheckBox44.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox44.Location = New System.Drawing.Point(186, 261)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Size = New System.Drawing.Size(153, 19)
        Me.CheckBox44.TabIndex = 13
        Me.CheckBox44.Text = "Prepend Elapsed Time"
        Me.CheckBox44.UseVisualStyleBackColor = False
        Me.CheckBox44.Visible = False
        'Label49
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.Location = New System.Drawing.Point(438, 96)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(71, 15)
        Me.Label49.TabIndex = 20
        Me.Label49.Text = "IART (Artist)"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TextBox9
        Me.TextBox9.Location = New System.Drawing.Point(586, 92)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(159, 21)
        Me.TextBox9.TabIndex = 22
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Location = New System.Drawing.Point(438, 54)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(69, 15)
        Me.Label47.TabIndex = 17
        Me.Label47.Text = "INAM (Title)"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TextBox8
        Me.TextBox8.Location = New System.Drawing.Point(586, 50)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(159, 21)
        Me.TextBox8.TabIndex = 19
        'CheckBox43
        Me.CheckBox43.AutoSize = True
        Me.CheckBox43.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox43.Location = New System.Drawing.Point(24, 200)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.Size = New System.Drawing.Size(227, 19)
        Me.CheckBox43.TabIndex = 11
        Me.CheckBox43.Text = "MP3 Lyrics3v2 Syncronized Text Tags"
        Me.CheckBox43.UseVisualStyleBackColor = False
        Me.CheckBox43.Visible = False
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.Location = New System.Drawing.Point(48, 160)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(128, 15)
        Me.Label45.TabIndex = 9
        Me.Label45.Text = "WMP 2nd, Groove 2nd"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.Location = New System.Drawing.Point(38, 142)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(75, 15)
        Me.Label46.TabIndex = 8
        Me.Label46.Text = "TPE2 (Artist)"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TextBox6
        Me.TextBox6.Location = New System.Drawing.Point(186, 138)
        Me.TextBox6.MaxLength = 253
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(159, 21)
        Me.TextBox6.TabIndex = 10
        'Label43
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Location = New System.Drawing.Point(48, 114)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(122, 15)
        Me.Label43.TabIndex = 6
        Me.Label43.Text = "WinAmp 1st, VLC 1st"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label44
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Location = New System.Drawing.Point(38, 96)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(75, 15)
        Me.Label44.TabIndex = 5
        Me.Label44.Text = "TPE1 (Artist)"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TextBox5
        Me.TextBox5.Location = New System.Drawing.Point(186, 92)
        Me.TextBox5.MaxLength = 253
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(159, 21)
        Me.TextBox5.TabIndex = 7
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Location = New System.Drawing.Point(48, 72)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(249, 15)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "WinAmp 2nd, VLC 2nd, WMP 1st, Groove 1st"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Location = New System.Drawing.Point(51, 336)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(400, 15)
        Me.Label39.TabIndex = 15
        Me.Label39.Text = "MP3 Syncronized text tags maximum duration is 59 minutes 59 seconds"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label39.Visible = False
        'TextBox7
        Me.TextBox7.Location = New System.Drawing.Point(186, 226)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(159, 21)
        Me.TextBox7.TabIndex = 12
        Me.TextBox7.Visible = False
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Location = New System.Drawing.Point(38, 54)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 15)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "TIT2 (Title)"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(714, 236)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120, 15)
        Me.Label37.TabIndex = 23
        Me.Label37.Text = "Custom Formatters: "
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TextBox4
        Me.TextBox4.Location = New System.Drawing.Point(186, 50)
        Me.TextBox4.MaxLength = 253
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(159, 21)
        Me.TextBox4.TabIndex = 4
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.Location = New System.Drawing.Point(714, 255)
        Me.Label38.Name = "Label38"
        Me.Label38.Padding = New System.Windows.Forms.Padding(4, 4, 0, 0)
        Me.Label38.Size = New System.Drawing.Size(126, 21)
        Me.Label38.TabIndex = 24
        Me.Label38.Text = "%ST = Scanner Type"
        'TabPage7
        Me.TabPage7.Controls.Add(Me.CheckedListBox4)
        Me.TabPage7.Controls.Add(Me.CheckedListBox3)
        Me.TabPage7.Controls.Add(Me.CheckedListBox2)
        Me.TabPage7.Controls.Add(Me.DmLabel9)
        Me.TabPage7.Controls.Add(Me.CheckedListBox1)
        Me.TabPage7.Controls.Add(Me.DmLabel8)
        Me.TabPage7.Controls.Add(Me.DmLabel7)
        Me.TabPage7.Controls.Add(Me.DmLabel6)
        Me.TabPage7.Controls.Add(Me.DmLabel5)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(1243, 612)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Hide Logging Grid Columns"
        'CheckedListBox4
        Me.CheckedListBox4.CheckOnClick = True
        Me.CheckedListBox4.FormattingEnabled = True
        Me.CheckedListBox4.Location = New System.Drawing.Point(736, 60)
        Me.CheckedListBox4.Name = "CheckedListBox4"
        Me.CheckedListBox4.Size = New System.Drawing.Size(210, 532)
        Me.CheckedListBox4.TabIndex = 8
        'CheckedListBox3
        Me.CheckedListBox3.CheckOnClick = True
        Me.CheckedListBox3.FormattingEnabled = True
        Me.CheckedListBox3.Location = New System.Drawing.Point(496, 60)
        Me.CheckedListBox3.Name = "CheckedListBox3"
        Me.CheckedListBox3.Size = New System.Drawing.Size(210, 532)
        Me.CheckedListBox3.TabIndex = 6
        'CheckedListBox2
        Me.CheckedListBox2.CheckOnClick = True
        Me.CheckedListBox2.FormattingEnabled = True
        Me.CheckedListBox2.Location = New System.Drawing.Point(256, 60)
        Me.CheckedListBox2.Name = "CheckedListBox2"
        Me.CheckedListBox2.Size = New System.Drawing.Size(210, 532)
        Me.CheckedListBox2.TabIndex = 4
        'DmLabel9
        Me.DmLabel9.AutoSize = True
        Me.DmLabel9.BackColor = System.Drawing.SystemColors.Control
        Me.DmLabel9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DmLabel9.Location = New System.Drawing.Point(397, 16)
        Me.DmLabel9.Name = "DmLabel9"
        Me.DmLabel9.Size = New System.Drawing.Size(158, 16)
        Me.DmLabel9.TabIndex = 0
        Me.DmLabel9.Text = "Checkmark Hides Column"
        Me.DmLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CheckedListBox1
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(16, 60)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(210, 532)
        Me.CheckedListBox1.TabIndex = 2
        'DmLabel8
        Me.DmLabel8.AutoSize = True
        Me.DmLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.DmLabel8.Location = New System.Drawing.Point(496, 40)
        Me.DmLabel8.Name = "DmLabel8"
        Me.DmLabel8.Size = New System.Drawing.Size(162, 15)
        Me.DmLabel8.TabIndex = 5
        Me.DmLabel8.Text = "UID Logging / Recorder Grid"
        Me.DmLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'DmLabel7
        Me.DmLabel7.AutoSize = True
        Me.DmLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.DmLabel7.Location = New System.Drawing.Point(256, 40)
        Me.DmLabel7.Name = "DmLabel7"
        Me.DmLabel7.Size = New System.Drawing.Size(84, 15)
        Me.DmLabel7.TabIndex = 3
        Me.DmLabel7.Text = "Recorder Grid"
        Me.DmLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'DmLabel6
        Me.DmLabel6.AutoSize = True
        Me.DmLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.DmLabel6.Location = New System.Drawing.Point(736, 40)
        Me.DmLabel6.Name = "DmLabel6"
        Me.DmLabel6.Size = New System.Drawing.Size(56, 15)
        Me.DmLabel6.TabIndex = 7
        Me.DmLabel6.Text = "FTO Grid"
        Me.DmLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'DmLabel5
        Me.DmLabel5.AutoSize = True
        Me.DmLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.DmLabel5.Location = New System.Drawing.Point(16, 40)
        Me.DmLabel5.Name = "DmLabel5"
        Me.DmLabel5.Size = New System.Drawing.Size(71, 15)
        Me.DmLabel5.TabIndex = 1
        Me.DmLabel5.Text = "History Grid"
        Me.DmLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'FrmOptions
        Me.AcceptButton = Me.Button3
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(1271, 707)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = ""
        Me.Text = "Options"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.DmGroupBox1.ResumeLayout(False)
        Me.DmGroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
