Partial Class DynamicDatabase_A
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Button4 = New DMButton()
        Me.Button36 = New DMButton()
        Me.Button1 = New DMButton()
        Me.Button2 = New DMButton()
        Me.Button3 = New DMButton()
        Me.Label16 = New DMLabel()
        Me.Label17 = New DMLabel()
        Me.Button33 = New DMButton()
        Me.Button6 = New DMButton()
        Me.Button32 = New DMButton()
        Me.Button39 = New DMButton()
        Me.Button38 = New DMButton()
        Me.Button43 = New DMButton()
        Me.TabControl2 = New DMTabControl()
        Me.TabPage22 = New System.Windows.Forms.TabPage()
        Me.TabControl5 = New DMTabControl()
        Me.TabPage01 = New System.Windows.Forms.TabPage()
        Me.DataGrid11 = New MyDataGrid_A()
        Me.TabPage02 = New System.Windows.Forms.TabPage()
        Me.DataGrid12 = New MyDataGrid_A()
        Me.TabPage03 = New System.Windows.Forms.TabPage()
        Me.DataGrid13 = New MyDataGrid_A()
        Me.TabPage04 = New System.Windows.Forms.TabPage()
        Me.DataGrid14 = New MyDataGrid_A()
        Me.TabPage05 = New System.Windows.Forms.TabPage()
        Me.DataGrid15 = New MyDataGrid_A()
        Me.TabPage06 = New System.Windows.Forms.TabPage()
        Me.DataGrid16 = New MyDataGrid_A()
        Me.TabPage07 = New System.Windows.Forms.TabPage()
        Me.DataGrid17 = New MyDataGrid_A()
        Me.TabPage08 = New System.Windows.Forms.TabPage()
        Me.DataGrid18 = New MyDataGrid_A()
        Me.TabPage09 = New System.Windows.Forms.TabPage()
        Me.DataGrid19 = New MyDataGrid_A()
        Me.TabPage010 = New System.Windows.Forms.TabPage()
        Me.DataGrid20 = New MyDataGrid_A()
        Me.TabPage011 = New System.Windows.Forms.TabPage()
        Me.DataGrid21 = New MyDataGrid_A()
        Me.TabPage23 = New System.Windows.Forms.TabPage()
        Me.DataGrid2 = New MyDataGrid_A()
        Me.DataGrid3 = New MyDataGrid_A()
        Me.GroupBox1 = New DMGroupBox()
        Me.Label52 = New DMLabel()
        Me.TabPage24 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New DMTabControl()
        Me.TabPage30 = New System.Windows.Forms.TabPage()
        Me.DataGrid31 = New MyDataGrid_A()
        Me.TabPage31 = New System.Windows.Forms.TabPage()
        Me.DataGrid32 = New MyDataGrid_A()
        Me.TabPage32 = New System.Windows.Forms.TabPage()
        Me.DataGrid33 = New MyDataGrid_A()
        Me.TabPage33 = New System.Windows.Forms.TabPage()
        Me.DataGrid34 = New MyDataGrid_A()
        Me.TabPage34 = New System.Windows.Forms.TabPage()
        Me.DataGrid35 = New MyDataGrid_A()
        Me.TabPage35 = New System.Windows.Forms.TabPage()
        Me.DataGrid36 = New MyDataGrid_A()
        Me.TabPage36 = New System.Windows.Forms.TabPage()
        Me.DataGrid37 = New MyDataGrid_A()
        Me.TabPage37 = New System.Windows.Forms.TabPage()
        Me.DataGrid38 = New MyDataGrid_A()
        Me.TabPage38 = New System.Windows.Forms.TabPage()
        Me.DataGrid39 = New MyDataGrid_A()
        Me.TabPage39 = New System.Windows.Forms.TabPage()
        Me.DataGrid40 = New MyDataGrid_A()
        Me.TabPage4A = New System.Windows.Forms.TabPage()
        Me.DataGrid41 = New MyDataGrid_A()
        Me.TabPage25 = New System.Windows.Forms.TabPage()
        Me.TabControl2.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.TabControl5.SuspendLayout()
        Me.TabPage01.SuspendLayout()
        CType(Me.DataGrid11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage02.SuspendLayout()
        CType(Me.DataGrid12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage03.SuspendLayout()
        CType(Me.DataGrid13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage04.SuspendLayout()
        CType(Me.DataGrid14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage05.SuspendLayout()
        CType(Me.DataGrid15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage06.SuspendLayout()
        CType(Me.DataGrid16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage07.SuspendLayout()
        CType(Me.DataGrid17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage08.SuspendLayout()
        CType(Me.DataGrid18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage09.SuspendLayout()
        CType(Me.DataGrid19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage010.SuspendLayout()
        CType(Me.DataGrid20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage011.SuspendLayout()
        CType(Me.DataGrid21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage23.SuspendLayout()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage24.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        CType(Me.DataGrid31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage31.SuspendLayout()
        CType(Me.DataGrid32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage32.SuspendLayout()
        CType(Me.DataGrid33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage33.SuspendLayout()
        CType(Me.DataGrid34, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage34.SuspendLayout()
        CType(Me.DataGrid35, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage35.SuspendLayout()
        CType(Me.DataGrid36, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage36.SuspendLayout()
        CType(Me.DataGrid37, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage37.SuspendLayout()
        CType(Me.DataGrid38, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage38.SuspendLayout()
        CType(Me.DataGrid39, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage39.SuspendLayout()
        CType(Me.DataGrid40, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4A.SuspendLayout()
        CType(Me.DataGrid41, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(741, 500)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(124, 24)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Get Clipboard"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.SystemColors.Control
        Me.Button36.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button36.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button36.Location = New System.Drawing.Point(741, 304)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(124, 24)
        Me.Button36.TabIndex = 4
        Me.Button36.Text = "Find && Replace"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(741, 332)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 24)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "FindDuplicates"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(741, 360)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(124, 24)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Update Text Tags"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(741, 388)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(124, 24)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Sort"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(765, 289)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 12)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "All Channels"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label17.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(758, 219)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 14)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Database"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.SystemColors.Control
        Me.Button33.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button33.Location = New System.Drawing.Point(741, 235)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(124, 24)
        Me.Button33.TabIndex = 2
        Me.Button33.Text = "Upload"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button6.Location = New System.Drawing.Point(741, 528)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(124, 24)
        Me.Button6.TabIndex = 9
        Me.Button6.Text = "Data Undo"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.SystemColors.Control
        Me.Button32.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button32.Location = New System.Drawing.Point(741, 264)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(124, 24)
        Me.Button32.TabIndex = 3
        Me.Button32.Text = "Download"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.BackColor = System.Drawing.SystemColors.Control
        Me.Button39.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button39.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button39.Location = New System.Drawing.Point(741, 444)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(124, 24)
        Me.Button39.TabIndex = 7
        Me.Button39.Text = "Copy Selected Rows"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.SystemColors.Control
        Me.Button38.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button38.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button38.Location = New System.Drawing.Point(741, 416)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(124, 24)
        Me.Button38.TabIndex = 6
        Me.Button38.Text = "Move Selected Rows"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.SystemColors.Control
        Me.Button43.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button43.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button43.Location = New System.Drawing.Point(741, 472)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(124, 24)
        Me.Button43.TabIndex = 8
        Me.Button43.Text = "Delete Selected Rows"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage22)
        Me.TabControl2.Controls.Add(Me.TabPage23)
        Me.TabControl2.Controls.Add(Me.TabPage24)
        Me.TabControl2.Controls.Add(Me.TabPage25)
        Me.TabControl2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TabControl2.ItemSize = New System.Drawing.Size(57, 21)
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(909, 579)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage22
        '
        Me.TabPage22.Controls.Add(Me.TabControl5)
        Me.TabPage22.Location = New System.Drawing.Point(4, 25)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Size = New System.Drawing.Size(901, 550)
        Me.TabPage22.TabIndex = 1
        Me.TabPage22.Text = "Channels"
        '
        'TabControl5
        '
        Me.TabControl5.Controls.Add(Me.TabPage01)
        Me.TabControl5.Controls.Add(Me.TabPage02)
        Me.TabControl5.Controls.Add(Me.TabPage03)
        Me.TabControl5.Controls.Add(Me.TabPage04)
        Me.TabControl5.Controls.Add(Me.TabPage05)
        Me.TabControl5.Controls.Add(Me.TabPage06)
        Me.TabControl5.Controls.Add(Me.TabPage07)
        Me.TabControl5.Controls.Add(Me.TabPage08)
        Me.TabControl5.Controls.Add(Me.TabPage09)
        Me.TabControl5.Controls.Add(Me.TabPage010)
        Me.TabControl5.Controls.Add(Me.TabPage011)
        Me.TabControl5.ItemSize = New System.Drawing.Size(53, 21)
        Me.TabControl5.Location = New System.Drawing.Point(0, 0)
        Me.TabControl5.Multiline = True
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(901, 550)
        Me.TabControl5.TabIndex = 0
        '
        'TabPage01
        '
        Me.TabPage01.Controls.Add(Me.DataGrid11)
        Me.TabPage01.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.TabPage01.Location = New System.Drawing.Point(4, 25)
        Me.TabPage01.Name = "TabPage01"
        Me.TabPage01.Size = New System.Drawing.Size(893, 521)
        Me.TabPage01.TabIndex = 9
        Me.TabPage01.Text = "Bank 1"
        '
        'DataGrid11
        '
        Me.DataGrid11.AllowSorting = False
        Me.DataGrid11.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid11.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid11.CaptionText = "Channels - Bank 1"
        Me.DataGrid11.DataMember = ""
        Me.DataGrid11.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid11.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.DataGrid11.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid11.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid11.Name = "DataGrid11"
        Me.DataGrid11.ParentRowsVisible = False
        Me.DataGrid11.PreferredRowHeight = 18
        Me.DataGrid11.RowHeadersVisible = False
        Me.DataGrid11.Size = New System.Drawing.Size(712, 521)
        Me.DataGrid11.TabIndex = 0
        Me.DataGrid11.VertScrollBarVisible = False
        '
        'TabPage02
        '
        Me.TabPage02.Controls.Add(Me.DataGrid12)
        Me.TabPage02.Location = New System.Drawing.Point(4, 25)
        Me.TabPage02.Name = "TabPage02"
        Me.TabPage02.Size = New System.Drawing.Size(893, 521)
        Me.TabPage02.TabIndex = 0
        Me.TabPage02.Text = "Bank 2"
        Me.TabPage02.Visible = False
        '
        'DataGrid12
        '
        Me.DataGrid12.AllowSorting = False
        Me.DataGrid12.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid12.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid12.CaptionText = "Channels - Bank 2"
        Me.DataGrid12.DataMember = ""
        Me.DataGrid12.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid12.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid12.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid12.Name = "DataGrid12"
        Me.DataGrid12.ParentRowsVisible = False
        Me.DataGrid12.PreferredRowHeight = 18
        Me.DataGrid12.RowHeadersVisible = False
        Me.DataGrid12.Size = New System.Drawing.Size(712, 521)
        Me.DataGrid12.TabIndex = 0
        Me.DataGrid12.VertScrollBarVisible = False
        '
        'TabPage03
        '
        Me.TabPage03.Controls.Add(Me.DataGrid13)
        Me.TabPage03.Location = New System.Drawing.Point(4, 25)
        Me.TabPage03.Name = "TabPage03"
        Me.TabPage03.Size = New System.Drawing.Size(893, 521)
        Me.TabPage03.TabIndex = 1
        Me.TabPage03.Text = "Bank 3"
        Me.TabPage03.Visible = False
        '
        'DataGrid13
        '
        Me.DataGrid13.AllowSorting = False
        Me.DataGrid13.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid13.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid13.CaptionText = "Channels - Bank 3"
        Me.DataGrid13.DataMember = ""
        Me.DataGrid13.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid13.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid13.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid13.Name = "DataGrid13"
        Me.DataGrid13.ParentRowsVisible = False
        Me.DataGrid13.PreferredRowHeight = 18
        Me.DataGrid13.RowHeadersVisible = False
        Me.DataGrid13.Size = New System.Drawing.Size(833, 521)
        Me.DataGrid13.TabIndex = 0
        Me.DataGrid13.VertScrollBarVisible = False
        '
        'TabPage04
        '
        Me.TabPage04.Controls.Add(Me.DataGrid14)
        Me.TabPage04.Location = New System.Drawing.Point(4, 25)
        Me.TabPage04.Name = "TabPage04"
        Me.TabPage04.Size = New System.Drawing.Size(893, 521)
        Me.TabPage04.TabIndex = 2
        Me.TabPage04.Text = "Bank 4"
        Me.TabPage04.Visible = False
        '
        'DataGrid14
        '
        Me.DataGrid14.AllowSorting = False
        Me.DataGrid14.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid14.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid14.CaptionText = "Channels - Bank 4"
        Me.DataGrid14.DataMember = ""
        Me.DataGrid14.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid14.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid14.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid14.Name = "DataGrid14"
        Me.DataGrid14.ParentRowsVisible = False
        Me.DataGrid14.PreferredRowHeight = 18
        Me.DataGrid14.RowHeadersVisible = False
        Me.DataGrid14.Size = New System.Drawing.Size(833, 521)
        Me.DataGrid14.TabIndex = 0
        Me.DataGrid14.VertScrollBarVisible = False
        '
        'TabPage05
        '
        Me.TabPage05.Controls.Add(Me.DataGrid15)
        Me.TabPage05.Location = New System.Drawing.Point(4, 25)
        Me.TabPage05.Name = "TabPage05"
        Me.TabPage05.Size = New System.Drawing.Size(893, 521)
        Me.TabPage05.TabIndex = 3
        Me.TabPage05.Text = "Bank 5"
        Me.TabPage05.Visible = False
        '
        'DataGrid15
        '
        Me.DataGrid15.AllowSorting = False
        Me.DataGrid15.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid15.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid15.CaptionText = "Channels - Bank 5"
        Me.DataGrid15.DataMember = ""
        Me.DataGrid15.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid15.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid15.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid15.Name = "DataGrid15"
        Me.DataGrid15.ParentRowsVisible = False
        Me.DataGrid15.PreferredRowHeight = 18
        Me.DataGrid15.RowHeadersVisible = False
        Me.DataGrid15.Size = New System.Drawing.Size(833, 521)
        Me.DataGrid15.TabIndex = 0
        Me.DataGrid15.VertScrollBarVisible = False
        '
        'TabPage06
        '
        Me.TabPage06.Controls.Add(Me.DataGrid16)
        Me.TabPage06.Location = New System.Drawing.Point(4, 25)
        Me.TabPage06.Name = "TabPage06"
        Me.TabPage06.Size = New System.Drawing.Size(893, 521)
        Me.TabPage06.TabIndex = 4
        Me.TabPage06.Text = "Bank 6"
        Me.TabPage06.Visible = False
        '
        'DataGrid16
        '
        Me.DataGrid16.AllowSorting = False
        Me.DataGrid16.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid16.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid16.CaptionText = "Channels - Bank 6"
        Me.DataGrid16.DataMember = ""
        Me.DataGrid16.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid16.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid16.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid16.Name = "DataGrid16"
        Me.DataGrid16.ParentRowsVisible = False
        Me.DataGrid16.PreferredRowHeight = 18
        Me.DataGrid16.RowHeadersVisible = False
        Me.DataGrid16.Size = New System.Drawing.Size(833, 521)
        Me.DataGrid16.TabIndex = 0
        Me.DataGrid16.VertScrollBarVisible = False
        '
        'TabPage07
        '
        Me.TabPage07.Controls.Add(Me.DataGrid17)
        Me.TabPage07.Location = New System.Drawing.Point(4, 25)
        Me.TabPage07.Name = "TabPage07"
        Me.TabPage07.Size = New System.Drawing.Size(893, 521)
        Me.TabPage07.TabIndex = 5
        Me.TabPage07.Text = "Bank 7"
        Me.TabPage07.Visible = False
        '
        'DataGrid17
        '
        Me.DataGrid17.AllowSorting = False
        Me.DataGrid17.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid17.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid17.CaptionText = "Channels - Bank 7"
        Me.DataGrid17.DataMember = ""
        Me.DataGrid17.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid17.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid17.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid17.Name = "DataGrid17"
        Me.DataGrid17.ParentRowsVisible = False
        Me.DataGrid17.PreferredRowHeight = 18
        Me.DataGrid17.RowHeadersVisible = False
        Me.DataGrid17.Size = New System.Drawing.Size(833, 521)
        Me.DataGrid17.TabIndex = 0
        Me.DataGrid17.VertScrollBarVisible = False
        '
        'TabPage08
        '
        Me.TabPage08.Controls.Add(Me.DataGrid18)
        Me.TabPage08.Location = New System.Drawing.Point(4, 25)
        Me.TabPage08.Name = "TabPage08"
        Me.TabPage08.Size = New System.Drawing.Size(893, 521)
        Me.TabPage08.TabIndex = 6
        Me.TabPage08.Text = "Bank 8"
        Me.TabPage08.Visible = False
        '
        'DataGrid18
        '
        Me.DataGrid18.AllowSorting = False
        Me.DataGrid18.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid18.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid18.CaptionText = "Channels - Bank 8"
        Me.DataGrid18.DataMember = ""
        Me.DataGrid18.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid18.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.DataGrid18.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid18.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid18.Name = "DataGrid18"
        Me.DataGrid18.ParentRowsVisible = False
        Me.DataGrid18.PreferredRowHeight = 18
        Me.DataGrid18.RowHeadersVisible = False
        Me.DataGrid18.Size = New System.Drawing.Size(833, 521)
        Me.DataGrid18.TabIndex = 0
        Me.DataGrid18.VertScrollBarVisible = False
        '
        'TabPage09
        '
        Me.TabPage09.Controls.Add(Me.DataGrid19)
        Me.TabPage09.Location = New System.Drawing.Point(4, 25)
        Me.TabPage09.Name = "TabPage09"
        Me.TabPage09.Size = New System.Drawing.Size(893, 521)
        Me.TabPage09.TabIndex = 7
        Me.TabPage09.Text = "Bank 9"
        Me.TabPage09.Visible = False
        '
        'DataGrid19
        '
        Me.DataGrid19.AllowSorting = False
        Me.DataGrid19.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid19.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid19.CaptionText = "Channels - Bank 9"
        Me.DataGrid19.DataMember = ""
        Me.DataGrid19.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid19.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid19.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid19.Name = "DataGrid19"
        Me.DataGrid19.ParentRowsVisible = False
        Me.DataGrid19.PreferredRowHeight = 18
        Me.DataGrid19.RowHeadersVisible = False
        Me.DataGrid19.Size = New System.Drawing.Size(833, 521)
        Me.DataGrid19.TabIndex = 0
        Me.DataGrid19.VertScrollBarVisible = False
        '
        'TabPage010
        '
        Me.TabPage010.Controls.Add(Me.DataGrid20)
        Me.TabPage010.Location = New System.Drawing.Point(4, 25)
        Me.TabPage010.Name = "TabPage010"
        Me.TabPage010.Size = New System.Drawing.Size(893, 521)
        Me.TabPage010.TabIndex = 8
        Me.TabPage010.Text = "Bank 10"
        Me.TabPage010.Visible = False
        '
        'DataGrid20
        '
        Me.DataGrid20.AllowSorting = False
        Me.DataGrid20.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid20.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid20.CaptionText = "Channels - Bank 10"
        Me.DataGrid20.DataMember = ""
        Me.DataGrid20.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid20.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid20.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid20.Name = "DataGrid20"
        Me.DataGrid20.ParentRowsVisible = False
        Me.DataGrid20.PreferredRowHeight = 18
        Me.DataGrid20.RowHeadersVisible = False
        Me.DataGrid20.Size = New System.Drawing.Size(833, 521)
        Me.DataGrid20.TabIndex = 0
        Me.DataGrid20.VertScrollBarVisible = False
        '
        'TabPage011
        '
        Me.TabPage011.Controls.Add(Me.DataGrid21)
        Me.TabPage011.Location = New System.Drawing.Point(4, 25)
        Me.TabPage011.Name = "TabPage011"
        Me.TabPage011.Size = New System.Drawing.Size(893, 521)
        Me.TabPage011.TabIndex = 10
        Me.TabPage011.Text = "Bank 11 (Scratch Pad)"
        '
        'DataGrid21
        '
        Me.DataGrid21.AllowSorting = False
        Me.DataGrid21.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid21.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid21.CaptionText = "Channels - Bank 11 (Scratch Pad)"
        Me.DataGrid21.DataMember = ""
        Me.DataGrid21.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid21.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid21.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid21.Name = "DataGrid21"
        Me.DataGrid21.ParentRowsVisible = False
        Me.DataGrid21.PreferredRowHeight = 18
        Me.DataGrid21.RowHeadersVisible = False
        Me.DataGrid21.Size = New System.Drawing.Size(833, 521)
        Me.DataGrid21.TabIndex = 1
        Me.DataGrid21.VertScrollBarVisible = False
        '
        'TabPage23
        '
        Me.TabPage23.Controls.Add(Me.DataGrid2)
        Me.TabPage23.Controls.Add(Me.DataGrid3)
        Me.TabPage23.Controls.Add(Me.GroupBox1)
        Me.TabPage23.Location = New System.Drawing.Point(4, 25)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Size = New System.Drawing.Size(901, 550)
        Me.TabPage23.TabIndex = 3
        Me.TabPage23.Text = "Scan /  Search Banks"
        '
        'DataGrid2
        '
        Me.DataGrid2.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid2.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid2.CaptionText = "Scan Banks"
        Me.DataGrid2.DataMember = ""
        Me.DataGrid2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid2.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.ParentRowsVisible = False
        Me.DataGrid2.RowHeadersVisible = False
        Me.DataGrid2.Size = New System.Drawing.Size(190, 214)
        Me.DataGrid2.TabIndex = 0
        Me.DataGrid2.VertScrollBarVisible = False
        '
        'DataGrid3
        '
        Me.DataGrid3.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid3.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid3.CaptionText = "Search Banks"
        Me.DataGrid3.DataMember = ""
        Me.DataGrid3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.DataGrid3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid3.Location = New System.Drawing.Point(210, 0)
        Me.DataGrid3.Name = "DataGrid3"
        Me.DataGrid3.ParentRowsVisible = False
        Me.DataGrid3.RowHeadersVisible = False
        Me.DataGrid3.Size = New System.Drawing.Size(510, 214)
        Me.DataGrid3.TabIndex = 1
        Me.DataGrid3.VertScrollBarVisible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Location = New System.Drawing.Point(94, 222)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(566, 50)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Frequency Range"
        '
        'Label52
        '
        Me.Label52.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label52.Location = New System.Drawing.Point(16, 20)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(544, 19)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "25 - 512 MHz  |  806 - 823.9875 MHz  |  849.0125 - 868.9875 MHz  |  894.0125 - " &
            "956 MHz  |  1240 - 1300 MHz"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage24
        '
        Me.TabPage24.Controls.Add(Me.TabControl3)
        Me.TabPage24.Location = New System.Drawing.Point(4, 25)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Size = New System.Drawing.Size(901, 550)
        Me.TabPage24.TabIndex = 2
        Me.TabPage24.Text = "Trunk List"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage30)
        Me.TabControl3.Controls.Add(Me.TabPage31)
        Me.TabControl3.Controls.Add(Me.TabPage32)
        Me.TabControl3.Controls.Add(Me.TabPage33)
        Me.TabControl3.Controls.Add(Me.TabPage34)
        Me.TabControl3.Controls.Add(Me.TabPage35)
        Me.TabControl3.Controls.Add(Me.TabPage36)
        Me.TabControl3.Controls.Add(Me.TabPage37)
        Me.TabControl3.Controls.Add(Me.TabPage38)
        Me.TabControl3.Controls.Add(Me.TabPage39)
        Me.TabControl3.Controls.Add(Me.TabPage4A)
        Me.TabControl3.ItemSize = New System.Drawing.Size(53, 21)
        Me.TabControl3.Location = New System.Drawing.Point(0, 0)
        Me.TabControl3.Multiline = True
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(901, 468)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.DataGrid31)
        Me.TabPage30.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TabPage30.Location = New System.Drawing.Point(4, 25)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Size = New System.Drawing.Size(893, 439)
        Me.TabPage30.TabIndex = 9
        Me.TabPage30.Text = "Bank 1"
        '
        'DataGrid31
        '
        Me.DataGrid31.AllowSorting = False
        Me.DataGrid31.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid31.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid31.CaptionText = "Trunk List - Bank 1"
        Me.DataGrid31.DataMember = ""
        Me.DataGrid31.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid31.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.DataGrid31.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid31.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid31.Name = "DataGrid31"
        Me.DataGrid31.ParentRowsVisible = False
        Me.DataGrid31.PreferredRowHeight = 18
        Me.DataGrid31.RowHeadersVisible = False
        Me.DataGrid31.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid31.TabIndex = 0
        Me.DataGrid31.VertScrollBarVisible = False
        '
        'TabPage31
        '
        Me.TabPage31.Controls.Add(Me.DataGrid32)
        Me.TabPage31.Location = New System.Drawing.Point(4, 25)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Size = New System.Drawing.Size(893, 439)
        Me.TabPage31.TabIndex = 0
        Me.TabPage31.Text = "Bank 2"
        '
        'DataGrid32
        '
        Me.DataGrid32.AllowSorting = False
        Me.DataGrid32.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid32.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid32.CaptionText = "Trunk List - Bank 2"
        Me.DataGrid32.DataMember = ""
        Me.DataGrid32.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid32.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid32.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid32.Name = "DataGrid32"
        Me.DataGrid32.ParentRowsVisible = False
        Me.DataGrid32.PreferredRowHeight = 18
        Me.DataGrid32.RowHeadersVisible = False
        Me.DataGrid32.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid32.TabIndex = 0
        Me.DataGrid32.VertScrollBarVisible = False
        '
        'TabPage32
        '
        Me.TabPage32.Controls.Add(Me.DataGrid33)
        Me.TabPage32.Location = New System.Drawing.Point(4, 25)
        Me.TabPage32.Name = "TabPage32"
        Me.TabPage32.Size = New System.Drawing.Size(893, 439)
        Me.TabPage32.TabIndex = 1
        Me.TabPage32.Text = "Bank 3"
        '
        'DataGrid33
        '
        Me.DataGrid33.AllowSorting = False
        Me.DataGrid33.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid33.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid33.CaptionText = "Trunk List - Bank 3"
        Me.DataGrid33.DataMember = ""
        Me.DataGrid33.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid33.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid33.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid33.Name = "DataGrid33"
        Me.DataGrid33.ParentRowsVisible = False
        Me.DataGrid33.PreferredRowHeight = 18
        Me.DataGrid33.RowHeadersVisible = False
        Me.DataGrid33.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid33.TabIndex = 0
        Me.DataGrid33.VertScrollBarVisible = False
        '
        'TabPage33
        '
        Me.TabPage33.Controls.Add(Me.DataGrid34)
        Me.TabPage33.Location = New System.Drawing.Point(4, 25)
        Me.TabPage33.Name = "TabPage33"
        Me.TabPage33.Size = New System.Drawing.Size(893, 439)
        Me.TabPage33.TabIndex = 2
        Me.TabPage33.Text = "Bank 4"
        '
        'DataGrid34
        '
        Me.DataGrid34.AllowSorting = False
        Me.DataGrid34.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid34.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid34.CaptionText = "Trunk List - Bank 4"
        Me.DataGrid34.DataMember = ""
        Me.DataGrid34.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid34.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid34.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid34.Name = "DataGrid34"
        Me.DataGrid34.ParentRowsVisible = False
        Me.DataGrid34.PreferredRowHeight = 18
        Me.DataGrid34.RowHeadersVisible = False
        Me.DataGrid34.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid34.TabIndex = 0
        Me.DataGrid34.VertScrollBarVisible = False
        '
        'TabPage34
        '
        Me.TabPage34.Controls.Add(Me.DataGrid35)
        Me.TabPage34.Location = New System.Drawing.Point(4, 25)
        Me.TabPage34.Name = "TabPage34"
        Me.TabPage34.Size = New System.Drawing.Size(893, 439)
        Me.TabPage34.TabIndex = 3
        Me.TabPage34.Text = "Bank 5"
        '
        'DataGrid35
        '
        Me.DataGrid35.AllowSorting = False
        Me.DataGrid35.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid35.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid35.CaptionText = "Trunk List - Bank 5"
        Me.DataGrid35.DataMember = ""
        Me.DataGrid35.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid35.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid35.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid35.Name = "DataGrid35"
        Me.DataGrid35.ParentRowsVisible = False
        Me.DataGrid35.PreferredRowHeight = 18
        Me.DataGrid35.RowHeadersVisible = False
        Me.DataGrid35.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid35.TabIndex = 0
        Me.DataGrid35.VertScrollBarVisible = False
        '
        'TabPage35
        '
        Me.TabPage35.Controls.Add(Me.DataGrid36)
        Me.TabPage35.Location = New System.Drawing.Point(4, 25)
        Me.TabPage35.Name = "TabPage35"
        Me.TabPage35.Size = New System.Drawing.Size(893, 439)
        Me.TabPage35.TabIndex = 4
        Me.TabPage35.Text = "Bank 6"
        '
        'DataGrid36
        '
        Me.DataGrid36.AllowSorting = False
        Me.DataGrid36.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid36.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid36.CaptionText = "Trunk List - Bank 6"
        Me.DataGrid36.DataMember = ""
        Me.DataGrid36.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid36.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid36.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid36.Name = "DataGrid36"
        Me.DataGrid36.ParentRowsVisible = False
        Me.DataGrid36.PreferredRowHeight = 18
        Me.DataGrid36.RowHeadersVisible = False
        Me.DataGrid36.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid36.TabIndex = 0
        Me.DataGrid36.VertScrollBarVisible = False
        '
        'TabPage36
        '
        Me.TabPage36.Controls.Add(Me.DataGrid37)
        Me.TabPage36.Location = New System.Drawing.Point(4, 25)
        Me.TabPage36.Name = "TabPage36"
        Me.TabPage36.Size = New System.Drawing.Size(893, 439)
        Me.TabPage36.TabIndex = 5
        Me.TabPage36.Text = "Bank 7"
        '
        'DataGrid37
        '
        Me.DataGrid37.AllowSorting = False
        Me.DataGrid37.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid37.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid37.CaptionText = "Trunk List - Bank 7"
        Me.DataGrid37.DataMember = ""
        Me.DataGrid37.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid37.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid37.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid37.Name = "DataGrid37"
        Me.DataGrid37.ParentRowsVisible = False
        Me.DataGrid37.PreferredRowHeight = 18
        Me.DataGrid37.RowHeadersVisible = False
        Me.DataGrid37.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid37.TabIndex = 0
        Me.DataGrid37.VertScrollBarVisible = False
        '
        'TabPage37
        '
        Me.TabPage37.Controls.Add(Me.DataGrid38)
        Me.TabPage37.Location = New System.Drawing.Point(4, 25)
        Me.TabPage37.Name = "TabPage37"
        Me.TabPage37.Size = New System.Drawing.Size(893, 439)
        Me.TabPage37.TabIndex = 6
        Me.TabPage37.Text = "Bank 8"
        '
        'DataGrid38
        '
        Me.DataGrid38.AllowSorting = False
        Me.DataGrid38.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid38.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid38.CaptionText = "Trunk List - Bank 8"
        Me.DataGrid38.DataMember = ""
        Me.DataGrid38.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid38.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.DataGrid38.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid38.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid38.Name = "DataGrid38"
        Me.DataGrid38.ParentRowsVisible = False
        Me.DataGrid38.PreferredRowHeight = 18
        Me.DataGrid38.RowHeadersVisible = False
        Me.DataGrid38.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid38.TabIndex = 0
        Me.DataGrid38.VertScrollBarVisible = False
        '
        'TabPage38
        '
        Me.TabPage38.Controls.Add(Me.DataGrid39)
        Me.TabPage38.Location = New System.Drawing.Point(4, 25)
        Me.TabPage38.Name = "TabPage38"
        Me.TabPage38.Size = New System.Drawing.Size(893, 439)
        Me.TabPage38.TabIndex = 7
        Me.TabPage38.Text = "Bank 9"
        '
        'DataGrid39
        '
        Me.DataGrid39.AllowSorting = False
        Me.DataGrid39.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid39.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid39.CaptionText = "Trunk List - Bank 9"
        Me.DataGrid39.DataMember = ""
        Me.DataGrid39.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid39.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid39.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid39.Name = "DataGrid39"
        Me.DataGrid39.ParentRowsVisible = False
        Me.DataGrid39.PreferredRowHeight = 18
        Me.DataGrid39.RowHeadersVisible = False
        Me.DataGrid39.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid39.TabIndex = 0
        Me.DataGrid39.VertScrollBarVisible = False
        '
        'TabPage39
        '
        Me.TabPage39.Controls.Add(Me.DataGrid40)
        Me.TabPage39.Location = New System.Drawing.Point(4, 25)
        Me.TabPage39.Name = "TabPage39"
        Me.TabPage39.Size = New System.Drawing.Size(893, 439)
        Me.TabPage39.TabIndex = 8
        Me.TabPage39.Text = "Bank 10"
        '
        'DataGrid40
        '
        Me.DataGrid40.AllowSorting = False
        Me.DataGrid40.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid40.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid40.CaptionText = "Trunk List - Bank 10"
        Me.DataGrid40.DataMember = ""
        Me.DataGrid40.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid40.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid40.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid40.Name = "DataGrid40"
        Me.DataGrid40.ParentRowsVisible = False
        Me.DataGrid40.PreferredRowHeight = 18
        Me.DataGrid40.RowHeadersVisible = False
        Me.DataGrid40.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid40.TabIndex = 0
        Me.DataGrid40.VertScrollBarVisible = False
        '
        'TabPage4A
        '
        Me.TabPage4A.Controls.Add(Me.DataGrid41)
        Me.TabPage4A.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4A.Name = "TabPage4A"
        Me.TabPage4A.Size = New System.Drawing.Size(893, 439)
        Me.TabPage4A.TabIndex = 10
        Me.TabPage4A.Text = "Bank 11 (Scratch Pad)"
        '
        'DataGrid41
        '
        Me.DataGrid41.AllowSorting = False
        Me.DataGrid41.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGrid41.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        Me.DataGrid41.CaptionText = "Trunk List - Bank 11 (Scratch Pad)"
        Me.DataGrid41.DataMember = ""
        Me.DataGrid41.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGrid41.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.DataGrid41.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid41.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid41.Name = "DataGrid41"
        Me.DataGrid41.ParentRowsVisible = False
        Me.DataGrid41.PreferredRowHeight = 18
        Me.DataGrid41.RowHeadersVisible = False
        Me.DataGrid41.Size = New System.Drawing.Size(712, 439)
        Me.DataGrid41.TabIndex = 1
        Me.DataGrid41.VertScrollBarVisible = False
        '
        'TabPage25
        '
        Me.TabPage25.Location = New System.Drawing.Point(4, 25)
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.Size = New System.Drawing.Size(901, 550)
        Me.TabPage25.TabIndex = 2
        Me.TabPage25.Text = "Trunk Bank Settings"
        '
        'DynamicDatabase_A
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button36)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Button33)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button32)
        Me.Controls.Add(Me.Button39)
        Me.Controls.Add(Me.Button38)
        Me.Controls.Add(Me.Button43)
        Me.Controls.Add(Me.TabControl2)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Name = "DynamicDatabase_A"
        Me.Size = New System.Drawing.Size(909, 579)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage22.ResumeLayout(False)
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage01.ResumeLayout(False)
        CType(Me.DataGrid11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage02.ResumeLayout(False)
        CType(Me.DataGrid12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage03.ResumeLayout(False)
        CType(Me.DataGrid13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage04.ResumeLayout(False)
        CType(Me.DataGrid14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage05.ResumeLayout(False)
        CType(Me.DataGrid15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage06.ResumeLayout(False)
        CType(Me.DataGrid16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage07.ResumeLayout(False)
        CType(Me.DataGrid17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage08.ResumeLayout(False)
        CType(Me.DataGrid18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage09.ResumeLayout(False)
        CType(Me.DataGrid19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage010.ResumeLayout(False)
        CType(Me.DataGrid20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage011.ResumeLayout(False)
        CType(Me.DataGrid21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage23.ResumeLayout(False)
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage24.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage30.ResumeLayout(False)
        CType(Me.DataGrid31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage31.ResumeLayout(False)
        CType(Me.DataGrid32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage32.ResumeLayout(False)
        CType(Me.DataGrid33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage33.ResumeLayout(False)
        CType(Me.DataGrid34, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage34.ResumeLayout(False)
        CType(Me.DataGrid35, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage35.ResumeLayout(False)
        CType(Me.DataGrid36, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage36.ResumeLayout(False)
        CType(Me.DataGrid37, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage37.ResumeLayout(False)
        CType(Me.DataGrid38, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage38.ResumeLayout(False)
        CType(Me.DataGrid39, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage39.ResumeLayout(False)
        CType(Me.DataGrid40, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4A.ResumeLayout(False)
        CType(Me.DataGrid41, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
