Partial Class FrmColorSelector_C
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.A6_Button3 = New System.Windows.Forms.Button()
        Me.A1_Button3 = New System.Windows.Forms.Button()
        Me.A6_DisplayColorSelector = New DisplayColorSelector()
        Me.A1_DisplayColorSelector = New DisplayColorSelector()
        Me.A1_Label1 = New System.Windows.Forms.Label()
        Me.A6_Label1 = New System.Windows.Forms.Label()
        Me.A1_Button1 = New System.Windows.Forms.Button()
        Me.A1_Button2 = New System.Windows.Forms.Button()
        Me.A6_Button2 = New System.Windows.Forms.Button()
        Me.A6_Button1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.A7_Button3 = New System.Windows.Forms.Button()
        Me.A2_Button3 = New System.Windows.Forms.Button()
        Me.A2_Label1 = New System.Windows.Forms.Label()
        Me.A7_Label1 = New System.Windows.Forms.Label()
        Me.A2_Button1 = New System.Windows.Forms.Button()
        Me.A2_Button2 = New System.Windows.Forms.Button()
        Me.A7_Button2 = New System.Windows.Forms.Button()
        Me.A7_Button1 = New System.Windows.Forms.Button()
        Me.A7_DisplayColorSelector = New DisplayColorSelector()
        Me.A2_DisplayColorSelector = New DisplayColorSelector()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.A4_Button4 = New System.Windows.Forms.Button()
        Me.A3_Button4 = New System.Windows.Forms.Button()
        Me.A4_Button3 = New System.Windows.Forms.Button()
        Me.A3_Button3 = New System.Windows.Forms.Button()
        Me.A3_Label1 = New System.Windows.Forms.Label()
        Me.A4_Label1 = New System.Windows.Forms.Label()
        Me.A3_Button1 = New System.Windows.Forms.Button()
        Me.A3_Button2 = New System.Windows.Forms.Button()
        Me.A4_Button2 = New System.Windows.Forms.Button()
        Me.A4_Button1 = New System.Windows.Forms.Button()
        Me.A4_DisplayColorSelector = New DisplayColorSelector()
        Me.A3_DisplayColorSelector = New DisplayColorSelector()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.A5_Button4 = New System.Windows.Forms.Button()
        Me.A5_Button3 = New System.Windows.Forms.Button()
        Me.A5_Label1 = New System.Windows.Forms.Label()
        Me.A5_Button1 = New System.Windows.Forms.Button()
        Me.A5_Button2 = New System.Windows.Forms.Button()
        Me.A5_DisplayColorSelector = New DisplayColorSelector()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.BG_ColorPicker = New ColorPicker()
        Me.FG_ColorPicker = New ColorPicker()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(380, 765)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.A6_Button3)
        Me.TabPage1.Controls.Add(Me.A1_Button3)
        Me.TabPage1.Controls.Add(Me.A6_DisplayColorSelector)
        Me.TabPage1.Controls.Add(Me.A1_DisplayColorSelector)
        Me.TabPage1.Controls.Add(Me.A1_Label1)
        Me.TabPage1.Controls.Add(Me.A6_Label1)
        Me.TabPage1.Controls.Add(Me.A1_Button1)
        Me.TabPage1.Controls.Add(Me.A1_Button2)
        Me.TabPage1.Controls.Add(Me.A6_Button2)
        Me.TabPage1.Controls.Add(Me.A6_Button1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 46)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Size = New System.Drawing.Size(372, 715)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Simple Conventional/Trunk"
        '
        'A6_Button3
        '
        Me.A6_Button3.Location = New System.Drawing.Point(16, 681)
        Me.A6_Button3.Name = "A6_Button3"
        Me.A6_Button3.Size = New System.Drawing.Size(133, 26)
        Me.A6_Button3.TabIndex = 9
        Me.A6_Button3.Text = "Random Color Test"
        Me.A6_Button3.UseVisualStyleBackColor = True
        '
        'A1_Button3
        '
        Me.A1_Button3.Location = New System.Drawing.Point(16, 327)
        Me.A1_Button3.Name = "A1_Button3"
        Me.A1_Button3.Size = New System.Drawing.Size(133, 26)
        Me.A1_Button3.TabIndex = 4
        Me.A1_Button3.Text = "Random Color Test"
        Me.A1_Button3.UseVisualStyleBackColor = True
        '
        'A6_DisplayColorSelector
        '
        Me.A6_DisplayColorSelector.BackColor = System.Drawing.Color.Black
        Me.A6_DisplayColorSelector.CausesValidation = False
        Me.A6_DisplayColorSelector.DisplayBackColor1 = System.Drawing.Color.Empty
        Me.A6_DisplayColorSelector.DisplayForeColor = System.Drawing.Color.DeepSkyBlue
        Me.A6_DisplayColorSelector.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.A6_DisplayColorSelector.Location = New System.Drawing.Point(0, 375)
        Me.A6_DisplayColorSelector.Name = "A6_DisplayColorSelector"
        Me.A6_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=0"
        Me.A6_DisplayColorSelector.Size = New System.Drawing.Size(364, 264)
        Me.A6_DisplayColorSelector.TabIndex = 6
        '
        'A1_DisplayColorSelector
        '
        Me.A1_DisplayColorSelector.BackColor = System.Drawing.Color.Black
        Me.A1_DisplayColorSelector.CausesValidation = False
        Me.A1_DisplayColorSelector.DisplayBackColor1 = System.Drawing.Color.Empty
        Me.A1_DisplayColorSelector.DisplayForeColor = System.Drawing.Color.DeepSkyBlue
        Me.A1_DisplayColorSelector.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.A1_DisplayColorSelector.Location = New System.Drawing.Point(3, 23)
        Me.A1_DisplayColorSelector.Name = "A1_DisplayColorSelector"
        Me.A1_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=0"
        Me.A1_DisplayColorSelector.Size = New System.Drawing.Size(364, 264)
        Me.A1_DisplayColorSelector.TabIndex = 1
        '
        'A1_Label1
        '
        Me.A1_Label1.Location = New System.Drawing.Point(3, 4)
        Me.A1_Label1.Name = "A1_Label1"
        Me.A1_Label1.Size = New System.Drawing.Size(364, 16)
        Me.A1_Label1.TabIndex = 0
        Me.A1_Label1.Text = "Simple Conventional"
        Me.A1_Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A6_Label1
        '
        Me.A6_Label1.Location = New System.Drawing.Point(3, 356)
        Me.A6_Label1.Name = "A6_Label1"
        Me.A6_Label1.Size = New System.Drawing.Size(364, 16)
        Me.A6_Label1.TabIndex = 5
        Me.A6_Label1.Text = "Simple Trunk"
        Me.A6_Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A1_Button1
        '
        Me.A1_Button1.Location = New System.Drawing.Point(16, 295)
        Me.A1_Button1.Name = "A1_Button1"
        Me.A1_Button1.Size = New System.Drawing.Size(133, 26)
        Me.A1_Button1.TabIndex = 2
        Me.A1_Button1.Text = "Reset To Initial"
        Me.A1_Button1.UseVisualStyleBackColor = True
        '
        'A1_Button2
        '
        Me.A1_Button2.Location = New System.Drawing.Point(169, 295)
        Me.A1_Button2.Name = "A1_Button2"
        Me.A1_Button2.Size = New System.Drawing.Size(188, 26)
        Me.A1_Button2.TabIndex = 3
        Me.A1_Button2.Text = "Copy To Simple Trunk"
        Me.A1_Button2.UseVisualStyleBackColor = True
        '
        'A6_Button2
        '
        Me.A6_Button2.Location = New System.Drawing.Point(169, 649)
        Me.A6_Button2.Name = "A6_Button2"
        Me.A6_Button2.Size = New System.Drawing.Size(188, 26)
        Me.A6_Button2.TabIndex = 8
        Me.A6_Button2.Text = "Copy To Simple Conventional"
        Me.A6_Button2.UseVisualStyleBackColor = True
        '
        'A6_Button1
        '
        Me.A6_Button1.Location = New System.Drawing.Point(16, 649)
        Me.A6_Button1.Name = "A6_Button1"
        Me.A6_Button1.Size = New System.Drawing.Size(133, 26)
        Me.A6_Button1.TabIndex = 7
        Me.A6_Button1.Text = "Reset To Initial"
        Me.A6_Button1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.A7_Button3)
        Me.TabPage2.Controls.Add(Me.A2_Button3)
        Me.TabPage2.Controls.Add(Me.A2_Label1)
        Me.TabPage2.Controls.Add(Me.A7_Label1)
        Me.TabPage2.Controls.Add(Me.A2_Button1)
        Me.TabPage2.Controls.Add(Me.A2_Button2)
        Me.TabPage2.Controls.Add(Me.A7_Button2)
        Me.TabPage2.Controls.Add(Me.A7_Button1)
        Me.TabPage2.Controls.Add(Me.A7_DisplayColorSelector)
        Me.TabPage2.Controls.Add(Me.A2_DisplayColorSelector)
        Me.TabPage2.Location = New System.Drawing.Point(4, 40)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Size = New System.Drawing.Size(372, 721)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detail Conventional/Trunk"
        '
        'A7_Button3
        '
        Me.A7_Button3.Location = New System.Drawing.Point(16, 681)
        Me.A7_Button3.Name = "A7_Button3"
        Me.A7_Button3.Size = New System.Drawing.Size(133, 26)
        Me.A7_Button3.TabIndex = 19
        Me.A7_Button3.Text = "Random Color Test"
        Me.A7_Button3.UseVisualStyleBackColor = True
        '
        'A2_Button3
        '
        Me.A2_Button3.Location = New System.Drawing.Point(16, 327)
        Me.A2_Button3.Name = "A2_Button3"
        Me.A2_Button3.Size = New System.Drawing.Size(133, 26)
        Me.A2_Button3.TabIndex = 14
        Me.A2_Button3.Text = "Random Color Test"
        Me.A2_Button3.UseVisualStyleBackColor = True
        '
        'A2_Label1
        '
        Me.A2_Label1.Location = New System.Drawing.Point(3, 4)
        Me.A2_Label1.Name = "A2_Label1"
        Me.A2_Label1.Size = New System.Drawing.Size(364, 16)
        Me.A2_Label1.TabIndex = 10
        Me.A2_Label1.Text = "Detail Conventional"
        Me.A2_Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A7_Label1
        '
        Me.A7_Label1.Location = New System.Drawing.Point(3, 356)
        Me.A7_Label1.Name = "A7_Label1"
        Me.A7_Label1.Size = New System.Drawing.Size(364, 16)
        Me.A7_Label1.TabIndex = 15
        Me.A7_Label1.Text = "Detail Trunk"
        Me.A7_Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A2_Button1
        '
        Me.A2_Button1.Location = New System.Drawing.Point(16, 295)
        Me.A2_Button1.Name = "A2_Button1"
        Me.A2_Button1.Size = New System.Drawing.Size(133, 26)
        Me.A2_Button1.TabIndex = 12
        Me.A2_Button1.Text = "Reset To Initial"
        Me.A2_Button1.UseVisualStyleBackColor = True
        '
        'A2_Button2
        '
        Me.A2_Button2.Location = New System.Drawing.Point(169, 295)
        Me.A2_Button2.Name = "A2_Button2"
        Me.A2_Button2.Size = New System.Drawing.Size(188, 26)
        Me.A2_Button2.TabIndex = 13
        Me.A2_Button2.Text = "Copy To Detail Trunk"
        Me.A2_Button2.UseVisualStyleBackColor = True
        '
        'A7_Button2
        '
        Me.A7_Button2.Location = New System.Drawing.Point(169, 649)
        Me.A7_Button2.Name = "A7_Button2"
        Me.A7_Button2.Size = New System.Drawing.Size(188, 26)
        Me.A7_Button2.TabIndex = 18
        Me.A7_Button2.Text = "Copy To Detail Conventional"
        Me.A7_Button2.UseVisualStyleBackColor = True
        '
        'A7_Button1
        '
        Me.A7_Button1.Location = New System.Drawing.Point(16, 649)
        Me.A7_Button1.Name = "A7_Button1"
        Me.A7_Button1.Size = New System.Drawing.Size(133, 26)
        Me.A7_Button1.TabIndex = 17
        Me.A7_Button1.Text = "Reset To Initial"
        Me.A7_Button1.UseVisualStyleBackColor = True
        '
        'A7_DisplayColorSelector
        '
        Me.A7_DisplayColorSelector.BackColor = System.Drawing.Color.Black
        Me.A7_DisplayColorSelector.CausesValidation = False
        Me.A7_DisplayColorSelector.DisplayBackColor1 = System.Drawing.Color.Empty
        Me.A7_DisplayColorSelector.DisplayForeColor = System.Drawing.Color.DeepSkyBlue
        Me.A7_DisplayColorSelector.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.A7_DisplayColorSelector.Location = New System.Drawing.Point(0, 375)
        Me.A7_DisplayColorSelector.Name = "A7_DisplayColorSelector"
        Me.A7_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=0"
        Me.A7_DisplayColorSelector.Size = New System.Drawing.Size(364, 264)
        Me.A7_DisplayColorSelector.TabIndex = 16
        '
        'A2_DisplayColorSelector
        '
        Me.A2_DisplayColorSelector.BackColor = System.Drawing.Color.Black
        Me.A2_DisplayColorSelector.CausesValidation = False
        Me.A2_DisplayColorSelector.DisplayBackColor1 = System.Drawing.Color.Empty
        Me.A2_DisplayColorSelector.DisplayForeColor = System.Drawing.Color.DeepSkyBlue
        Me.A2_DisplayColorSelector.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.A2_DisplayColorSelector.Location = New System.Drawing.Point(3, 23)
        Me.A2_DisplayColorSelector.Name = "A2_DisplayColorSelector"
        Me.A2_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=0"
        Me.A2_DisplayColorSelector.Size = New System.Drawing.Size(364, 264)
        Me.A2_DisplayColorSelector.TabIndex = 11
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.A4_Button4)
        Me.TabPage3.Controls.Add(Me.A3_Button4)
        Me.TabPage3.Controls.Add(Me.A4_Button3)
        Me.TabPage3.Controls.Add(Me.A3_Button3)
        Me.TabPage3.Controls.Add(Me.A3_Label1)
        Me.TabPage3.Controls.Add(Me.A4_Label1)
        Me.TabPage3.Controls.Add(Me.A3_Button1)
        Me.TabPage3.Controls.Add(Me.A3_Button2)
        Me.TabPage3.Controls.Add(Me.A4_Button2)
        Me.TabPage3.Controls.Add(Me.A4_Button1)
        Me.TabPage3.Controls.Add(Me.A4_DisplayColorSelector)
        Me.TabPage3.Controls.Add(Me.A3_DisplayColorSelector)
        Me.TabPage3.Location = New System.Drawing.Point(4, 40)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(372, 721)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Search/Close Call / Weather"
        '
        'A4_Button4
        '
        Me.A4_Button4.Location = New System.Drawing.Point(169, 681)
        Me.A4_Button4.Name = "A4_Button4"
        Me.A4_Button4.Size = New System.Drawing.Size(188, 26)
        Me.A4_Button4.TabIndex = 21
        Me.A4_Button4.Text = "Copy To Tone Out"
        Me.A4_Button4.UseVisualStyleBackColor = True
        '
        'A3_Button4
        '
        Me.A3_Button4.Location = New System.Drawing.Point(169, 327)
        Me.A3_Button4.Name = "A3_Button4"
        Me.A3_Button4.Size = New System.Drawing.Size(188, 26)
        Me.A3_Button4.TabIndex = 20
        Me.A3_Button4.Text = "Copy To Tone Out"
        Me.A3_Button4.UseVisualStyleBackColor = True
        '
        'A4_Button3
        '
        Me.A4_Button3.Location = New System.Drawing.Point(16, 681)
        Me.A4_Button3.Name = "A4_Button3"
        Me.A4_Button3.Size = New System.Drawing.Size(133, 26)
        Me.A4_Button3.TabIndex = 19
        Me.A4_Button3.Text = "Random Color Test"
        Me.A4_Button3.UseVisualStyleBackColor = True
        '
        'A3_Button3
        '
        Me.A3_Button3.Location = New System.Drawing.Point(16, 327)
        Me.A3_Button3.Name = "A3_Button3"
        Me.A3_Button3.Size = New System.Drawing.Size(133, 26)
        Me.A3_Button3.TabIndex = 14
        Me.A3_Button3.Text = "Random Color Test"
        Me.A3_Button3.UseVisualStyleBackColor = True
        '
        'A3_Label1
        '
        Me.A3_Label1.Location = New System.Drawing.Point(3, 4)
        Me.A3_Label1.Name = "A3_Label1"
        Me.A3_Label1.Size = New System.Drawing.Size(364, 16)
        Me.A3_Label1.TabIndex = 10
        Me.A3_Label1.Text = "Search /Close Call"
        Me.A3_Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A4_Label1
        '
        Me.A4_Label1.Location = New System.Drawing.Point(3, 356)
        Me.A4_Label1.Name = "A4_Label1"
        Me.A4_Label1.Size = New System.Drawing.Size(364, 16)
        Me.A4_Label1.TabIndex = 15
        Me.A4_Label1.Text = "Weather"
        Me.A4_Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A3_Button1
        '
        Me.A3_Button1.Location = New System.Drawing.Point(16, 295)
        Me.A3_Button1.Name = "A3_Button1"
        Me.A3_Button1.Size = New System.Drawing.Size(133, 26)
        Me.A3_Button1.TabIndex = 12
        Me.A3_Button1.Text = "Reset To Initial"
        Me.A3_Button1.UseVisualStyleBackColor = True
        '
        'A3_Button2
        '
        Me.A3_Button2.Location = New System.Drawing.Point(169, 295)
        Me.A3_Button2.Name = "A3_Button2"
        Me.A3_Button2.Size = New System.Drawing.Size(188, 26)
        Me.A3_Button2.TabIndex = 13
        Me.A3_Button2.Text = "Copy To Weather"
        Me.A3_Button2.UseVisualStyleBackColor = True
        '
        'A4_Button2
        '
        Me.A4_Button2.Location = New System.Drawing.Point(169, 649)
        Me.A4_Button2.Name = "A4_Button2"
        Me.A4_Button2.Size = New System.Drawing.Size(188, 26)
        Me.A4_Button2.TabIndex = 18
        Me.A4_Button2.Text = "Copy To Simple Conventional"
        Me.A4_Button2.UseVisualStyleBackColor = True
        '
        'A4_Button1
        '
        Me.A4_Button1.Location = New System.Drawing.Point(16, 649)
        Me.A4_Button1.Name = "A4_Button1"
        Me.A4_Button1.Size = New System.Drawing.Size(133, 26)
        Me.A4_Button1.TabIndex = 17
        Me.A4_Button1.Text = "Reset To Initial"
        Me.A4_Button1.UseVisualStyleBackColor = True
        '
        'A4_DisplayColorSelector
        '
        Me.A4_DisplayColorSelector.BackColor = System.Drawing.Color.Black
        Me.A4_DisplayColorSelector.CausesValidation = False
        Me.A4_DisplayColorSelector.DisplayBackColor1 = System.Drawing.Color.Empty
        Me.A4_DisplayColorSelector.DisplayForeColor = System.Drawing.Color.DeepSkyBlue
        Me.A4_DisplayColorSelector.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.A4_DisplayColorSelector.Location = New System.Drawing.Point(0, 375)
        Me.A4_DisplayColorSelector.Name = "A4_DisplayColorSelector"
        Me.A4_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=0"
        Me.A4_DisplayColorSelector.Size = New System.Drawing.Size(364, 264)
        Me.A4_DisplayColorSelector.TabIndex = 16
        '
        'A3_DisplayColorSelector
        '
        Me.A3_DisplayColorSelector.BackColor = System.Drawing.Color.Black
        Me.A3_DisplayColorSelector.CausesValidation = False
        Me.A3_DisplayColorSelector.DisplayBackColor1 = System.Drawing.Color.Empty
        Me.A3_DisplayColorSelector.DisplayForeColor = System.Drawing.Color.DeepSkyBlue
        Me.A3_DisplayColorSelector.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.A3_DisplayColorSelector.Location = New System.Drawing.Point(3, 23)
        Me.A3_DisplayColorSelector.Name = "A3_DisplayColorSelector"
        Me.A3_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=0"
        Me.A3_DisplayColorSelector.Size = New System.Drawing.Size(364, 264)
        Me.A3_DisplayColorSelector.TabIndex = 11
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.A5_Button4)
        Me.TabPage4.Controls.Add(Me.A5_Button3)
        Me.TabPage4.Controls.Add(Me.A5_Label1)
        Me.TabPage4.Controls.Add(Me.A5_Button1)
        Me.TabPage4.Controls.Add(Me.A5_Button2)
        Me.TabPage4.Controls.Add(Me.A5_DisplayColorSelector)
        Me.TabPage4.Location = New System.Drawing.Point(4, 40)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(372, 721)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Tone Out"
        '
        'A5_Button4
        '
        Me.A5_Button4.Location = New System.Drawing.Point(169, 327)
        Me.A5_Button4.Name = "A5_Button4"
        Me.A5_Button4.Size = New System.Drawing.Size(188, 26)
        Me.A5_Button4.TabIndex = 26
        Me.A5_Button4.Text = "Copy To Weather"
        Me.A5_Button4.UseVisualStyleBackColor = True
        '
        'A5_Button3
        '
        Me.A5_Button3.Location = New System.Drawing.Point(16, 327)
        Me.A5_Button3.Name = "A5_Button3"
        Me.A5_Button3.Size = New System.Drawing.Size(133, 26)
        Me.A5_Button3.TabIndex = 25
        Me.A5_Button3.Text = "Random Color Test"
        Me.A5_Button3.UseVisualStyleBackColor = True
        '
        'A5_Label1
        '
        Me.A5_Label1.Location = New System.Drawing.Point(3, 4)
        Me.A5_Label1.Name = "A5_Label1"
        Me.A5_Label1.Size = New System.Drawing.Size(364, 16)
        Me.A5_Label1.TabIndex = 21
        Me.A5_Label1.Text = "Tone Out"
        Me.A5_Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'A5_Button1
        '
        Me.A5_Button1.Location = New System.Drawing.Point(16, 295)
        Me.A5_Button1.Name = "A5_Button1"
        Me.A5_Button1.Size = New System.Drawing.Size(133, 26)
        Me.A5_Button1.TabIndex = 23
        Me.A5_Button1.Text = "Reset To Initial"
        Me.A5_Button1.UseVisualStyleBackColor = True
        '
        'A5_Button2
        '
        Me.A5_Button2.Location = New System.Drawing.Point(169, 295)
        Me.A5_Button2.Name = "A5_Button2"
        Me.A5_Button2.Size = New System.Drawing.Size(188, 26)
        Me.A5_Button2.TabIndex = 24
        Me.A5_Button2.Text = "Copy To Search Close Call"
        Me.A5_Button2.UseVisualStyleBackColor = True
        '
        'A5_DisplayColorSelector
        '
        Me.A5_DisplayColorSelector.BackColor = System.Drawing.Color.Black
        Me.A5_DisplayColorSelector.CausesValidation = False
        Me.A5_DisplayColorSelector.DisplayBackColor1 = System.Drawing.Color.Empty
        Me.A5_DisplayColorSelector.DisplayForeColor = System.Drawing.Color.DeepSkyBlue
        Me.A5_DisplayColorSelector.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.A5_DisplayColorSelector.Location = New System.Drawing.Point(3, 23)
        Me.A5_DisplayColorSelector.Name = "A5_DisplayColorSelector"
        Me.A5_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=0"
        Me.A5_DisplayColorSelector.Size = New System.Drawing.Size(364, 264)
        Me.A5_DisplayColorSelector.TabIndex = 22
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(452, 772)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(235, 26)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Read The Sentinel profile.cfg File"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(704, 772)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(245, 26)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Save Changes To The profile.cfg File"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button3.Location = New System.Drawing.Point(976, 772)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(98, 26)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Close"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(130, 772)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(144, 26)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Import XML File"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(291, 772)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(144, 26)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Export XML File"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'BG_ColorPicker
        '
        Me.BG_ColorPicker.BackColor = System.Drawing.SystemColors.Control
        Me.BG_ColorPicker.Location = New System.Drawing.Point(390, 394)
        Me.BG_ColorPicker.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.BG_ColorPicker.Name = "BG_ColorPicker"
        Me.BG_ColorPicker.Size = New System.Drawing.Size(690, 356)
        Me.BG_ColorPicker.TabIndex = 2
        Me.BG_ColorPicker.Tag = "BG"
        '
        'FG_ColorPicker
        '
        Me.FG_ColorPicker.BackColor = System.Drawing.SystemColors.Control
        Me.FG_ColorPicker.Location = New System.Drawing.Point(390, 20)
        Me.FG_ColorPicker.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FG_ColorPicker.Name = "FG_ColorPicker"
        Me.FG_ColorPicker.Size = New System.Drawing.Size(690, 356)
        Me.FG_ColorPicker.TabIndex = 1
        Me.FG_ColorPicker.Tag = "FG"
        '
        'FrmColorSelector_C
        '
        Me.AcceptButton = Me.Button3
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button3
        Me.ClientSize = New System.Drawing.Size(1090, 810)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.BG_ColorPicker)
        Me.Controls.Add(Me.FG_ColorPicker)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmColorSelector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SDS Display Color Selector"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
End Class
