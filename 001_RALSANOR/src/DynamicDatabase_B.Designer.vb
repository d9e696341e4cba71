<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DynamicDatabase_B
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TabControl1 = New DMTabControl()
        Me.TabPage101 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel101 = New System.Windows.Forms.FlowLayoutPanel()
        Me.SplitContainer101 = New System.Windows.Forms.SplitContainer()
        Me.TreeView101 = New MyTreeView_B()
        Me.Panel101 = New DMPanel()
        Me.Label101 = New DMLabel()
        Me.DataGridView101 = New MyDataGridView_B()
        Me.Button105 = New DMButton()
        Me.Button106 = New DMButton()
        Me.Button107 = New DMButton()
        Me.Button118 = New DMButton()
        Me.Button108 = New DMButton()
        Me.Button109 = New DMButton()
        Me.Button110 = New DMButton()
        Me.Button111 = New DMButton()
        Me.Button112 = New DMButton()
        Me.Button113 = New DMButton()
        Me.Button114 = New DMButton()
        Me.Button115 = New DMButton()
        Me.Button116 = New DMButton()
        Me.Button117 = New DMButton()
        Me.TextBox101 = New DMTextBox()
        Me.LabelTextBox101 = New DMLabel()
        Me.ComboBox102_A = New DMComboBox()
        Me.LabelComboBox102_A = New DMLabel()
        Me.ComboBox102_B = New DMComboBox()
        Me.LabelComboBox102_B = New DMLabel()
        Me.ComboBox103 = New DMComboBox()
        Me.LabelComboBox103 = New DMLabel()
        Me.CheckBox104 = New DMCheckBox()
        Me.LabelCheckBox104 = New DMLabel()
        Me.ComboBox105 = New DMComboBox()
        Me.LabelComboBox105 = New DMLabel()
        Me.ComboBox106 = New DMComboBox()
        Me.LabelComboBox106 = New DMLabel()
        Me.CheckBox107 = New DMCheckBox()
        Me.LabelCheckBox107 = New DMLabel()
        Me.ComboBox108 = New DMComboBox()
        Me.LabelComboBox108 = New DMLabel()
        Me.ComboBox109 = New DMComboBox()
        Me.LabelComboBox109 = New DMLabel()
        Me.ComboBox110 = New DMComboBox()
        Me.LabelComboBox110 = New DMLabel()
        Me.CheckBox111 = New DMCheckBox()
        Me.LabelCheckBox111 = New DMLabel()
        Me.TextBox112 = New MyTextBox()
        Me.LabelTextBox112 = New DMLabel()
        Me.TextBox112_1 = New MyTextBox()
        Me.TextBox112_2 = New MyTextBox()
        Me.TextBox112_3 = New MyTextBox()
        Me.TextBox113 = New MyTextBox()
        Me.LabelTextBox113 = New DMLabel()
        Me.TextBox113_1 = New MyTextBox()
        Me.TextBox113_2 = New MyTextBox()
        Me.TextBox113_3 = New MyTextBox()
        Me.ComboBox114 = New DMComboBox()
        Me.LabelComboBox114 = New DMLabel()
        Me.ComboBox115 = New DMComboBox()
        Me.LabelComboBox115 = New DMLabel()
        Me.CheckBox116 = New DMCheckBox()
        Me.LabelCheckBox116 = New DMLabel()
        Me.ComboBox117 = New DMComboBox()
        Me.LabelComboBox117 = New DMLabel()
        Me.ComboBox118 = New DMComboBox()
        Me.LabelComboBox118 = New DMLabel()
        Me.ComboBox119 = New DMComboBox()
        Me.LabelComboBox119 = New DMLabel()
        Me.ComboBox120 = New DMComboBox()
        Me.LabelComboBox120 = New DMLabel()
        Me.ComboBox131 = New DMComboBox()
        Me.LabelComboBox131 = New DMLabel()
        Me.ComboBox132 = New DMComboBox()
        Me.LabelComboBox132 = New DMLabel()
        Me.CheckBox133 = New DMCheckBox()
        Me.LabelCheckBox133 = New DMLabel()
        Me.CheckBox134 = New DMCheckBox()
        Me.LabelCheckBox134 = New DMLabel()
        Me.ComboBox135 = New DMComboBox()
        Me.LabelComboBox135 = New DMLabel()
        Me.CheckBox150 = New DMCheckBox()
        Me.LabelCheckBox150 = New DMLabel()
        Me.ComboBox151 = New DMComboBox()
        Me.LabelComboBox151 = New DMLabel()
        Me.ComboBox152 = New DMComboBox()
        Me.LabelComboBox152 = New DMLabel()
        Me.ComboBox153 = New DMComboBox()
        Me.LabelComboBox153 = New DMLabel()
        Me.CheckBox154 = New DMCheckBox()
        Me.LabelCheckBox154 = New DMLabel()
        Me.ComboBox155 = New DMComboBox()
        Me.LabelComboBox155 = New DMLabel()
        Me.ComboBox156 = New DMComboBox()
        Me.LabelComboBox156 = New DMLabel()
        Me.CheckBox157 = New DMCheckBox()
        Me.LabelCheckBox157 = New DMLabel()
        Me.CheckBox158 = New DMCheckBox()
        Me.LabelCheckBox158 = New DMLabel()
        Me.ComboBox159 = New DMComboBox()
        Me.LabelComboBox159 = New DMLabel()
        Me.CheckBox160 = New DMCheckBox()
        Me.LabelCheckBox160 = New DMLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage101.SuspendLayout()
        CType(Me.SplitContainer101, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer101.Panel1.SuspendLayout()
        Me.SplitContainer101.Panel2.SuspendLayout()
        Me.SplitContainer101.SuspendLayout()
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage101)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabIndex = 0
        '
        'TabPage101
        '
        Me.TabPage101.Controls.Add(Me.SplitContainer101)
        Me.TabPage101.Controls.Add(Me.FlowLayoutPanel101)
        Me.TabPage101.Name = "TabPage101"
        Me.TabPage101.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage101.TabIndex = 0
        Me.TabPage101.Text = "Database"
        Me.TabPage101.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel101
        '
        Me.FlowLayoutPanel101.AutoSize = True
        Me.FlowLayoutPanel101.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel101.Name = "FlowLayoutPanel101"
        Me.FlowLayoutPanel101.TabIndex = 0
        Me.FlowLayoutPanel101.Controls.Add(Me.Button105)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button106)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button107)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button118)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button108)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button109)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button110)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button111)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button112)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button113)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button114)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button115)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button116)
        Me.FlowLayoutPanel101.Controls.Add(Me.Button117)
        '
        'Button105
        '
        Me.Button105.AutoSize = True
        Me.Button105.Name = "Button105"
        Me.Button105.Size = New System.Drawing.Size(80, 28)
        Me.Button105.TabIndex = 4
        Me.Button105.Text = "Download"
        Me.Button105.UseVisualStyleBackColor = True
        '
        'Button106
        '
        Me.Button106.AutoSize = True
        Me.Button106.Name = "Button106"
        Me.Button106.Size = New System.Drawing.Size(80, 28)
        Me.Button106.TabIndex = 5
        Me.Button106.Text = "Upload"
        Me.Button106.UseVisualStyleBackColor = True
        '
        'Button107
        '
        Me.Button107.AutoSize = True
        Me.Button107.Name = "Button107"
        Me.Button107.Size = New System.Drawing.Size(80, 28)
        Me.Button107.TabIndex = 6
        Me.Button107.Text = "Import"
        Me.Button107.UseVisualStyleBackColor = True
        '
        'Button118
        '
        Me.Button118.AutoSize = True
        Me.Button118.Name = "Button118"
        Me.Button118.Size = New System.Drawing.Size(80, 28)
        Me.Button118.TabIndex = 17
        Me.Button118.Text = "Get Clipboard"
        Me.Button118.UseVisualStyleBackColor = True
        '
        'Button108
        '
        Me.Button108.AutoSize = True
        Me.Button108.Name = "Button108"
        Me.Button108.Size = New System.Drawing.Size(80, 28)
        Me.Button108.TabIndex = 7
        Me.Button108.Text = "Add System"
        Me.Button108.UseVisualStyleBackColor = True
        '
        'Button109
        '
        Me.Button109.AutoSize = True
        Me.Button109.Name = "Button109"
        Me.Button109.Size = New System.Drawing.Size(80, 28)
        Me.Button109.TabIndex = 8
        Me.Button109.Text = "Add Group / Site"
        Me.Button109.UseVisualStyleBackColor = True
        '
        'Button110
        '
        Me.Button110.AutoSize = True
        Me.Button110.Name = "Button110"
        Me.Button110.Size = New System.Drawing.Size(80, 28)
        Me.Button110.TabIndex = 9
        Me.Button110.Text = "Add Channel"
        Me.Button110.UseVisualStyleBackColor = True
        '
        'Button111
        '
        Me.Button111.AutoSize = True
        Me.Button111.Name = "Button111"
        Me.Button111.Size = New System.Drawing.Size(80, 28)
        Me.Button111.TabIndex = 10
        Me.Button111.Text = "Delete"
        Me.Button111.UseVisualStyleBackColor = True
        '
        'Button112
        '
        Me.Button112.AutoSize = True
        Me.Button112.Name = "Button112"
        Me.Button112.Size = New System.Drawing.Size(80, 28)
        Me.Button112.TabIndex = 11
        Me.Button112.Text = "Band Plan"
        Me.Button112.UseVisualStyleBackColor = True
        '
        'Button113
        '
        Me.Button113.AutoSize = True
        Me.Button113.Name = "Button113"
        Me.Button113.Size = New System.Drawing.Size(80, 28)
        Me.Button113.TabIndex = 12
        Me.Button113.Text = "Find / Replace"
        Me.Button113.UseVisualStyleBackColor = True
        '
        'Button114
        '
        Me.Button114.AutoSize = True
        Me.Button114.Name = "Button114"
        Me.Button114.Size = New System.Drawing.Size(80, 28)
        Me.Button114.TabIndex = 13
        Me.Button114.Text = "Duplicates"
        Me.Button114.UseVisualStyleBackColor = True
        '
        'Button115
        '
        Me.Button115.AutoSize = True
        Me.Button115.Name = "Button115"
        Me.Button115.Size = New System.Drawing.Size(80, 28)
        Me.Button115.TabIndex = 14
        Me.Button115.Text = "Expand"
        Me.Button115.UseVisualStyleBackColor = True
        '
        'Button116
        '
        Me.Button116.AutoSize = True
        Me.Button116.Name = "Button116"
        Me.Button116.Size = New System.Drawing.Size(80, 28)
        Me.Button116.TabIndex = 15
        Me.Button116.Text = "Collapse"
        Me.Button116.UseVisualStyleBackColor = True
        '
        'Button117
        '
        Me.Button117.AutoSize = True
        Me.Button117.Name = "Button117"
        Me.Button117.Size = New System.Drawing.Size(110, 28)
        Me.Button117.TabIndex = 16
        Me.Button117.Text = "RRDB Changes"
        Me.Button117.UseVisualStyleBackColor = True
        Me.Button117.Visible = False
        '
        'SplitContainer101
        '
        Me.SplitContainer101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer101.Name = "SplitContainer101"
        Me.SplitContainer101.Panel1.Controls.Add(Me.TreeView101)
        Me.SplitContainer101.Panel2.Controls.Add(Me.DataGridView101)
        Me.SplitContainer101.Panel2.Controls.Add(Me.Panel101)
        Me.SplitContainer101.Size = New System.Drawing.Size(1000, 500)
        Me.SplitContainer101.SplitterDistance = 340
        Me.SplitContainer101.TabIndex = 1
        '
        'TreeView101
        '
        Me.TreeView101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView101.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TreeView101.HideSelection = False
        Me.TreeView101.Name = "TreeView101"
        Me.TreeView101.TabIndex = 0
        '
        'Panel101
        '
        Me.Panel101.AutoScroll = True
        Me.Panel101.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel101.Name = "Panel101"
        Me.Panel101.Size = New System.Drawing.Size(600, 230)
        Me.Panel101.TabIndex = 0
        Me.Panel101.Controls.Add(Me.Label101)
        Me.Panel101.Controls.Add(Me.TextBox101)
        Me.Panel101.Controls.Add(Me.LabelTextBox101)
        Me.Panel101.Controls.Add(Me.ComboBox102_A)
        Me.Panel101.Controls.Add(Me.LabelComboBox102_A)
        Me.Panel101.Controls.Add(Me.ComboBox102_B)
        Me.Panel101.Controls.Add(Me.LabelComboBox102_B)
        Me.Panel101.Controls.Add(Me.ComboBox103)
        Me.Panel101.Controls.Add(Me.LabelComboBox103)
        Me.Panel101.Controls.Add(Me.CheckBox104)
        Me.Panel101.Controls.Add(Me.LabelCheckBox104)
        Me.Panel101.Controls.Add(Me.ComboBox105)
        Me.Panel101.Controls.Add(Me.LabelComboBox105)
        Me.Panel101.Controls.Add(Me.ComboBox106)
        Me.Panel101.Controls.Add(Me.LabelComboBox106)
        Me.Panel101.Controls.Add(Me.CheckBox107)
        Me.Panel101.Controls.Add(Me.LabelCheckBox107)
        Me.Panel101.Controls.Add(Me.ComboBox108)
        Me.Panel101.Controls.Add(Me.LabelComboBox108)
        Me.Panel101.Controls.Add(Me.ComboBox109)
        Me.Panel101.Controls.Add(Me.LabelComboBox109)
        Me.Panel101.Controls.Add(Me.ComboBox110)
        Me.Panel101.Controls.Add(Me.LabelComboBox110)
        Me.Panel101.Controls.Add(Me.CheckBox111)
        Me.Panel101.Controls.Add(Me.LabelCheckBox111)
        Me.Panel101.Controls.Add(Me.TextBox112)
        Me.Panel101.Controls.Add(Me.LabelTextBox112)
        Me.Panel101.Controls.Add(Me.TextBox112_1)
        Me.Panel101.Controls.Add(Me.TextBox112_2)
        Me.Panel101.Controls.Add(Me.TextBox112_3)
        Me.Panel101.Controls.Add(Me.TextBox113)
        Me.Panel101.Controls.Add(Me.LabelTextBox113)
        Me.Panel101.Controls.Add(Me.TextBox113_1)
        Me.Panel101.Controls.Add(Me.TextBox113_2)
        Me.Panel101.Controls.Add(Me.TextBox113_3)
        Me.Panel101.Controls.Add(Me.ComboBox114)
        Me.Panel101.Controls.Add(Me.LabelComboBox114)
        Me.Panel101.Controls.Add(Me.ComboBox115)
        Me.Panel101.Controls.Add(Me.LabelComboBox115)
        Me.Panel101.Controls.Add(Me.CheckBox116)
        Me.Panel101.Controls.Add(Me.LabelCheckBox116)
        Me.Panel101.Controls.Add(Me.ComboBox117)
        Me.Panel101.Controls.Add(Me.LabelComboBox117)
        Me.Panel101.Controls.Add(Me.ComboBox118)
        Me.Panel101.Controls.Add(Me.LabelComboBox118)
        Me.Panel101.Controls.Add(Me.ComboBox119)
        Me.Panel101.Controls.Add(Me.LabelComboBox119)
        Me.Panel101.Controls.Add(Me.ComboBox120)
        Me.Panel101.Controls.Add(Me.LabelComboBox120)
        Me.Panel101.Controls.Add(Me.ComboBox131)
        Me.Panel101.Controls.Add(Me.LabelComboBox131)
        Me.Panel101.Controls.Add(Me.ComboBox132)
        Me.Panel101.Controls.Add(Me.LabelComboBox132)
        Me.Panel101.Controls.Add(Me.CheckBox133)
        Me.Panel101.Controls.Add(Me.LabelCheckBox133)
        Me.Panel101.Controls.Add(Me.CheckBox134)
        Me.Panel101.Controls.Add(Me.LabelCheckBox134)
        Me.Panel101.Controls.Add(Me.ComboBox135)
        Me.Panel101.Controls.Add(Me.LabelComboBox135)
        Me.Panel101.Controls.Add(Me.CheckBox150)
        Me.Panel101.Controls.Add(Me.LabelCheckBox150)
        Me.Panel101.Controls.Add(Me.ComboBox151)
        Me.Panel101.Controls.Add(Me.LabelComboBox151)
        Me.Panel101.Controls.Add(Me.ComboBox152)
        Me.Panel101.Controls.Add(Me.LabelComboBox152)
        Me.Panel101.Controls.Add(Me.ComboBox153)
        Me.Panel101.Controls.Add(Me.LabelComboBox153)
        Me.Panel101.Controls.Add(Me.CheckBox154)
        Me.Panel101.Controls.Add(Me.LabelCheckBox154)
        Me.Panel101.Controls.Add(Me.ComboBox155)
        Me.Panel101.Controls.Add(Me.LabelComboBox155)
        Me.Panel101.Controls.Add(Me.ComboBox156)
        Me.Panel101.Controls.Add(Me.LabelComboBox156)
        Me.Panel101.Controls.Add(Me.CheckBox157)
        Me.Panel101.Controls.Add(Me.LabelCheckBox157)
        Me.Panel101.Controls.Add(Me.CheckBox158)
        Me.Panel101.Controls.Add(Me.LabelCheckBox158)
        Me.Panel101.Controls.Add(Me.ComboBox159)
        Me.Panel101.Controls.Add(Me.LabelComboBox159)
        Me.Panel101.Controls.Add(Me.CheckBox160)
        Me.Panel101.Controls.Add(Me.LabelCheckBox160)
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(8, 4)
        Me.Label101.Name = "Label101"
        Me.Label101.TabIndex = 0
        '
        'LabelTextBox101
        '
        Me.LabelTextBox101.AutoSize = True
        Me.LabelTextBox101.Location = New System.Drawing.Point(8, 31)
        Me.LabelTextBox101.Name = "LabelTextBox101"
        Me.LabelTextBox101.Text = "Name"
        '
        'TextBox101
        '
        Me.TextBox101.MaxLength = 16
        Me.TextBox101.Location = New System.Drawing.Point(128, 28)
        Me.TextBox101.Name = "TextBox101"
        Me.TextBox101.Size = New System.Drawing.Size(145, 22)
        Me.TextBox101.TabIndex = 1
        '
        'LabelComboBox102_A
        '
        Me.LabelComboBox102_A.AutoSize = True
        Me.LabelComboBox102_A.Location = New System.Drawing.Point(338, 31)
        Me.LabelComboBox102_A.Name = "LabelComboBox102_A"
        Me.LabelComboBox102_A.Text = "Quick Key"
        '
        'ComboBox102_A
        '
        Me.ComboBox102_A.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox102_A.FormattingEnabled = True
        Me.ComboBox102_A.Location = New System.Drawing.Point(458, 28)
        Me.ComboBox102_A.Name = "ComboBox102_A"
        Me.ComboBox102_A.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox102_A.TabIndex = 2
        '
        'LabelComboBox102_B
        '
        Me.LabelComboBox102_B.AutoSize = True
        Me.LabelComboBox102_B.Location = New System.Drawing.Point(668, 31)
        Me.LabelComboBox102_B.Name = "LabelComboBox102_B"
        Me.LabelComboBox102_B.Text = "Quick Key"
        '
        'ComboBox102_B
        '
        Me.ComboBox102_B.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox102_B.FormattingEnabled = True
        Me.ComboBox102_B.Location = New System.Drawing.Point(788, 28)
        Me.ComboBox102_B.Name = "ComboBox102_B"
        Me.ComboBox102_B.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox102_B.TabIndex = 3
        '
        'LabelComboBox103
        '
        Me.LabelComboBox103.AutoSize = True
        Me.LabelComboBox103.Location = New System.Drawing.Point(8, 61)
        Me.LabelComboBox103.Name = "LabelComboBox103"
        Me.LabelComboBox103.Text = "Startup Key"
        '
        'ComboBox103
        '
        Me.ComboBox103.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox103.FormattingEnabled = True
        Me.ComboBox103.Location = New System.Drawing.Point(128, 58)
        Me.ComboBox103.Name = "ComboBox103"
        Me.ComboBox103.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox103.TabIndex = 4
        '
        'LabelCheckBox104
        '
        Me.LabelCheckBox104.AutoSize = True
        Me.LabelCheckBox104.Location = New System.Drawing.Point(338, 61)
        Me.LabelCheckBox104.Name = "LabelCheckBox104"
        Me.LabelCheckBox104.Text = "Lockout"
        '
        'CheckBox104
        '
        Me.CheckBox104.UseVisualStyleBackColor = True
        Me.CheckBox104.Location = New System.Drawing.Point(458, 58)
        Me.CheckBox104.Name = "CheckBox104"
        Me.CheckBox104.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox104.TabIndex = 5
        '
        'LabelComboBox105
        '
        Me.LabelComboBox105.AutoSize = True
        Me.LabelComboBox105.Location = New System.Drawing.Point(668, 61)
        Me.LabelComboBox105.Name = "LabelComboBox105"
        Me.LabelComboBox105.Text = "Hold Time"
        '
        'ComboBox105
        '
        Me.ComboBox105.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox105.FormattingEnabled = True
        Me.ComboBox105.Location = New System.Drawing.Point(788, 58)
        Me.ComboBox105.Name = "ComboBox105"
        Me.ComboBox105.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox105.TabIndex = 6
        '
        'LabelComboBox106
        '
        Me.LabelComboBox106.AutoSize = True
        Me.LabelComboBox106.Location = New System.Drawing.Point(8, 91)
        Me.LabelComboBox106.Name = "LabelComboBox106"
        Me.LabelComboBox106.Text = "Delay"
        '
        'ComboBox106
        '
        Me.ComboBox106.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox106.FormattingEnabled = True
        Me.ComboBox106.Location = New System.Drawing.Point(128, 88)
        Me.ComboBox106.Name = "ComboBox106"
        Me.ComboBox106.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox106.TabIndex = 7
        '
        'LabelCheckBox107
        '
        Me.LabelCheckBox107.AutoSize = True
        Me.LabelCheckBox107.Location = New System.Drawing.Point(338, 91)
        Me.LabelCheckBox107.Name = "LabelCheckBox107"
        Me.LabelCheckBox107.Text = "Data Skip"
        '
        'CheckBox107
        '
        Me.CheckBox107.UseVisualStyleBackColor = True
        Me.CheckBox107.Location = New System.Drawing.Point(458, 88)
        Me.CheckBox107.Name = "CheckBox107"
        Me.CheckBox107.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox107.TabIndex = 8
        '
        'LabelComboBox108
        '
        Me.LabelComboBox108.AutoSize = True
        Me.LabelComboBox108.Location = New System.Drawing.Point(668, 91)
        Me.LabelComboBox108.Name = "LabelComboBox108"
        Me.LabelComboBox108.Text = "Record"
        '
        'ComboBox108
        '
        Me.ComboBox108.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox108.FormattingEnabled = True
        Me.ComboBox108.Location = New System.Drawing.Point(788, 88)
        Me.ComboBox108.Name = "ComboBox108"
        Me.ComboBox108.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox108.TabIndex = 9
        '
        'LabelComboBox109
        '
        Me.LabelComboBox109.AutoSize = True
        Me.LabelComboBox109.Location = New System.Drawing.Point(8, 121)
        Me.LabelComboBox109.Name = "LabelComboBox109"
        Me.LabelComboBox109.Text = "P25 Mode"
        '
        'ComboBox109
        '
        Me.ComboBox109.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox109.FormattingEnabled = True
        Me.ComboBox109.Location = New System.Drawing.Point(128, 118)
        Me.ComboBox109.Name = "ComboBox109"
        Me.ComboBox109.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox109.TabIndex = 10
        '
        'LabelComboBox110
        '
        Me.LabelComboBox110.AutoSize = True
        Me.LabelComboBox110.Location = New System.Drawing.Point(338, 121)
        Me.LabelComboBox110.Name = "LabelComboBox110"
        Me.LabelComboBox110.Text = "P25 Level"
        '
        'ComboBox110
        '
        Me.ComboBox110.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox110.FormattingEnabled = True
        Me.ComboBox110.Location = New System.Drawing.Point(458, 118)
        Me.ComboBox110.Name = "ComboBox110"
        Me.ComboBox110.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox110.TabIndex = 11
        '
        'LabelCheckBox111
        '
        Me.LabelCheckBox111.AutoSize = True
        Me.LabelCheckBox111.Location = New System.Drawing.Point(668, 121)
        Me.LabelCheckBox111.Name = "LabelCheckBox111"
        Me.LabelCheckBox111.Text = "GPS Enable"
        '
        'CheckBox111
        '
        Me.CheckBox111.UseVisualStyleBackColor = True
        Me.CheckBox111.Location = New System.Drawing.Point(788, 118)
        Me.CheckBox111.Name = "CheckBox111"
        Me.CheckBox111.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox111.TabIndex = 12
        '
        'LabelTextBox112
        '
        Me.LabelTextBox112.AutoSize = True
        Me.LabelTextBox112.Location = New System.Drawing.Point(8, 151)
        Me.LabelTextBox112.Name = "LabelTextBox112"
        Me.LabelTextBox112.Text = "Latitude"
        '
        'TextBox112
        '
        Me.TextBox112.Location = New System.Drawing.Point(128, 148)
        Me.TextBox112.Name = "TextBox112"
        Me.TextBox112.Size = New System.Drawing.Size(145, 22)
        Me.TextBox112.TabIndex = 13
        '
        'TextBox112_1
        '
        Me.TextBox112_1.Location = New System.Drawing.Point(278, 148)
        Me.TextBox112_1.Name = "TextBox112_1"
        Me.TextBox112_1.Size = New System.Drawing.Size(38, 22)
        Me.TextBox112_1.TabIndex = 14
        '
        'TextBox112_2
        '
        Me.TextBox112_2.Location = New System.Drawing.Point(320, 148)
        Me.TextBox112_2.Name = "TextBox112_2"
        Me.TextBox112_2.Size = New System.Drawing.Size(38, 22)
        Me.TextBox112_2.TabIndex = 15
        '
        'TextBox112_3
        '
        Me.TextBox112_3.Location = New System.Drawing.Point(362, 148)
        Me.TextBox112_3.Name = "TextBox112_3"
        Me.TextBox112_3.Size = New System.Drawing.Size(38, 22)
        Me.TextBox112_3.TabIndex = 16
        '
        'LabelTextBox113
        '
        Me.LabelTextBox113.AutoSize = True
        Me.LabelTextBox113.Location = New System.Drawing.Point(8, 181)
        Me.LabelTextBox113.Name = "LabelTextBox113"
        Me.LabelTextBox113.Text = "Longitude"
        '
        'TextBox113
        '
        Me.TextBox113.Location = New System.Drawing.Point(128, 178)
        Me.TextBox113.Name = "TextBox113"
        Me.TextBox113.Size = New System.Drawing.Size(145, 22)
        Me.TextBox113.TabIndex = 17
        '
        'TextBox113_1
        '
        Me.TextBox113_1.Location = New System.Drawing.Point(278, 178)
        Me.TextBox113_1.Name = "TextBox113_1"
        Me.TextBox113_1.Size = New System.Drawing.Size(38, 22)
        Me.TextBox113_1.TabIndex = 18
        '
        'TextBox113_2
        '
        Me.TextBox113_2.Location = New System.Drawing.Point(320, 178)
        Me.TextBox113_2.Name = "TextBox113_2"
        Me.TextBox113_2.Size = New System.Drawing.Size(38, 22)
        Me.TextBox113_2.TabIndex = 19
        '
        'TextBox113_3
        '
        Me.TextBox113_3.Location = New System.Drawing.Point(362, 178)
        Me.TextBox113_3.Name = "TextBox113_3"
        Me.TextBox113_3.Size = New System.Drawing.Size(38, 22)
        Me.TextBox113_3.TabIndex = 20
        '
        'LabelComboBox114
        '
        Me.LabelComboBox114.AutoSize = True
        Me.LabelComboBox114.Location = New System.Drawing.Point(8, 211)
        Me.LabelComboBox114.Name = "LabelComboBox114"
        Me.LabelComboBox114.Text = "Range"
        '
        'ComboBox114
        '
        Me.ComboBox114.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox114.FormattingEnabled = True
        Me.ComboBox114.Location = New System.Drawing.Point(128, 208)
        Me.ComboBox114.Name = "ComboBox114"
        Me.ComboBox114.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox114.TabIndex = 21
        '
        'LabelComboBox115
        '
        Me.LabelComboBox115.AutoSize = True
        Me.LabelComboBox115.Location = New System.Drawing.Point(338, 211)
        Me.LabelComboBox115.Name = "LabelComboBox115"
        Me.LabelComboBox115.Text = "ID Scan / Search"
        '
        'ComboBox115
        '
        Me.ComboBox115.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox115.FormattingEnabled = True
        Me.ComboBox115.Location = New System.Drawing.Point(458, 208)
        Me.ComboBox115.Name = "ComboBox115"
        Me.ComboBox115.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox115.TabIndex = 22
        '
        'LabelCheckBox116
        '
        Me.LabelCheckBox116.AutoSize = True
        Me.LabelCheckBox116.Location = New System.Drawing.Point(668, 211)
        Me.LabelCheckBox116.Name = "LabelCheckBox116"
        Me.LabelCheckBox116.Text = "Status Bit"
        '
        'CheckBox116
        '
        Me.CheckBox116.UseVisualStyleBackColor = True
        Me.CheckBox116.Location = New System.Drawing.Point(788, 208)
        Me.CheckBox116.Name = "CheckBox116"
        Me.CheckBox116.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox116.TabIndex = 23
        '
        'LabelComboBox117
        '
        Me.LabelComboBox117.AutoSize = True
        Me.LabelComboBox117.Location = New System.Drawing.Point(8, 241)
        Me.LabelComboBox117.Name = "LabelComboBox117"
        Me.LabelComboBox117.Text = "End Code"
        '
        'ComboBox117
        '
        Me.ComboBox117.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox117.FormattingEnabled = True
        Me.ComboBox117.Location = New System.Drawing.Point(128, 238)
        Me.ComboBox117.Name = "ComboBox117"
        Me.ComboBox117.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox117.TabIndex = 24
        '
        'LabelComboBox118
        '
        Me.LabelComboBox118.AutoSize = True
        Me.LabelComboBox118.Location = New System.Drawing.Point(338, 241)
        Me.LabelComboBox118.Name = "LabelComboBox118"
        Me.LabelComboBox118.Text = "I-Call"
        '
        'ComboBox118
        '
        Me.ComboBox118.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox118.FormattingEnabled = True
        Me.ComboBox118.Location = New System.Drawing.Point(458, 238)
        Me.ComboBox118.Name = "ComboBox118"
        Me.ComboBox118.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox118.TabIndex = 25
        '
        'LabelComboBox119
        '
        Me.LabelComboBox119.AutoSize = True
        Me.LabelComboBox119.Location = New System.Drawing.Point(668, 241)
        Me.LabelComboBox119.Name = "LabelComboBox119"
        Me.LabelComboBox119.Text = "Emerg. Alert"
        '
        'ComboBox119
        '
        Me.ComboBox119.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox119.FormattingEnabled = True
        Me.ComboBox119.Location = New System.Drawing.Point(788, 238)
        Me.ComboBox119.Name = "ComboBox119"
        Me.ComboBox119.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox119.TabIndex = 26
        '
        'LabelComboBox120
        '
        Me.LabelComboBox120.AutoSize = True
        Me.LabelComboBox120.Location = New System.Drawing.Point(8, 271)
        Me.LabelComboBox120.Name = "LabelComboBox120"
        Me.LabelComboBox120.Text = "Emerg. Alert Level"
        '
        'ComboBox120
        '
        Me.ComboBox120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox120.FormattingEnabled = True
        Me.ComboBox120.Location = New System.Drawing.Point(128, 268)
        Me.ComboBox120.Name = "ComboBox120"
        Me.ComboBox120.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox120.TabIndex = 27
        '
        'LabelComboBox131
        '
        Me.LabelComboBox131.AutoSize = True
        Me.LabelComboBox131.Location = New System.Drawing.Point(338, 271)
        Me.LabelComboBox131.Name = "LabelComboBox131"
        Me.LabelComboBox131.Text = "EDACS ID Format"
        '
        'ComboBox131
        '
        Me.ComboBox131.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox131.FormattingEnabled = True
        Me.ComboBox131.Location = New System.Drawing.Point(458, 268)
        Me.ComboBox131.Name = "ComboBox131"
        Me.ComboBox131.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox131.TabIndex = 28
        '
        'LabelComboBox132
        '
        Me.LabelComboBox132.AutoSize = True
        Me.LabelComboBox132.Location = New System.Drawing.Point(668, 271)
        Me.LabelComboBox132.Name = "LabelComboBox132"
        Me.LabelComboBox132.Text = "Modulation"
        '
        'ComboBox132
        '
        Me.ComboBox132.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox132.FormattingEnabled = True
        Me.ComboBox132.Location = New System.Drawing.Point(788, 268)
        Me.ComboBox132.Name = "ComboBox132"
        Me.ComboBox132.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox132.TabIndex = 29
        '
        'LabelCheckBox133
        '
        Me.LabelCheckBox133.AutoSize = True
        Me.LabelCheckBox133.Location = New System.Drawing.Point(8, 301)
        Me.LabelCheckBox133.Name = "LabelCheckBox133"
        Me.LabelCheckBox133.Text = "Attenuation"
        '
        'CheckBox133
        '
        Me.CheckBox133.UseVisualStyleBackColor = True
        Me.CheckBox133.Location = New System.Drawing.Point(128, 298)
        Me.CheckBox133.Name = "CheckBox133"
        Me.CheckBox133.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox133.TabIndex = 30
        '
        'LabelCheckBox134
        '
        Me.LabelCheckBox134.AutoSize = True
        Me.LabelCheckBox134.Location = New System.Drawing.Point(338, 301)
        Me.LabelCheckBox134.Name = "LabelCheckBox134"
        Me.LabelCheckBox134.Text = "Control Ch. Only"
        '
        'CheckBox134
        '
        Me.CheckBox134.UseVisualStyleBackColor = True
        Me.CheckBox134.Location = New System.Drawing.Point(458, 298)
        Me.CheckBox134.Name = "CheckBox134"
        Me.CheckBox134.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox134.TabIndex = 31
        '
        'LabelComboBox135
        '
        Me.LabelComboBox135.AutoSize = True
        Me.LabelComboBox135.Location = New System.Drawing.Point(668, 301)
        Me.LabelComboBox135.Name = "LabelComboBox135"
        Me.LabelComboBox135.Text = "State"
        '
        'ComboBox135
        '
        Me.ComboBox135.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox135.FormattingEnabled = True
        Me.ComboBox135.Location = New System.Drawing.Point(788, 298)
        Me.ComboBox135.Name = "ComboBox135"
        Me.ComboBox135.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox135.TabIndex = 32
        '
        'LabelCheckBox150
        '
        Me.LabelCheckBox150.AutoSize = True
        Me.LabelCheckBox150.Location = New System.Drawing.Point(8, 331)
        Me.LabelCheckBox150.Name = "LabelCheckBox150"
        Me.LabelCheckBox150.Text = "Digital End Code"
        '
        'CheckBox150
        '
        Me.CheckBox150.UseVisualStyleBackColor = True
        Me.CheckBox150.Location = New System.Drawing.Point(128, 328)
        Me.CheckBox150.Name = "CheckBox150"
        Me.CheckBox150.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox150.TabIndex = 33
        '
        'LabelComboBox151
        '
        Me.LabelComboBox151.AutoSize = True
        Me.LabelComboBox151.Location = New System.Drawing.Point(338, 331)
        Me.LabelComboBox151.Name = "LabelComboBox151"
        Me.LabelComboBox151.Text = "Number Tag"
        '
        'ComboBox151
        '
        Me.ComboBox151.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox151.FormattingEnabled = True
        Me.ComboBox151.Location = New System.Drawing.Point(458, 328)
        Me.ComboBox151.Name = "ComboBox151"
        Me.ComboBox151.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox151.TabIndex = 34
        '
        'LabelComboBox152
        '
        Me.LabelComboBox152.AutoSize = True
        Me.LabelComboBox152.Location = New System.Drawing.Point(668, 331)
        Me.LabelComboBox152.Name = "LabelComboBox152"
        Me.LabelComboBox152.Text = "Emerg. Light"
        '
        'ComboBox152
        '
        Me.ComboBox152.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox152.FormattingEnabled = True
        Me.ComboBox152.Location = New System.Drawing.Point(788, 328)
        Me.ComboBox152.Name = "ComboBox152"
        Me.ComboBox152.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox152.TabIndex = 35
        '
        'LabelComboBox153
        '
        Me.LabelComboBox153.AutoSize = True
        Me.LabelComboBox153.Location = New System.Drawing.Point(8, 361)
        Me.LabelComboBox153.Name = "LabelComboBox153"
        Me.LabelComboBox153.Text = "ID Format"
        '
        'ComboBox153
        '
        Me.ComboBox153.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox153.FormattingEnabled = True
        Me.ComboBox153.Location = New System.Drawing.Point(128, 358)
        Me.ComboBox153.Name = "ComboBox153"
        Me.ComboBox153.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox153.TabIndex = 36
        '
        'LabelCheckBox154
        '
        Me.LabelCheckBox154.AutoSize = True
        Me.LabelCheckBox154.Location = New System.Drawing.Point(338, 361)
        Me.LabelCheckBox154.Name = "LabelCheckBox154"
        Me.LabelCheckBox154.Text = "Priority ID Scan"
        '
        'CheckBox154
        '
        Me.CheckBox154.UseVisualStyleBackColor = True
        Me.CheckBox154.Location = New System.Drawing.Point(458, 358)
        Me.CheckBox154.Name = "CheckBox154"
        Me.CheckBox154.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox154.TabIndex = 37
        '
        'LabelComboBox155
        '
        Me.LabelComboBox155.AutoSize = True
        Me.LabelComboBox155.Location = New System.Drawing.Point(668, 361)
        Me.LabelComboBox155.Name = "LabelComboBox155"
        Me.LabelComboBox155.Text = "Digital Waiting"
        '
        'ComboBox155
        '
        Me.ComboBox155.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox155.FormattingEnabled = True
        Me.ComboBox155.Location = New System.Drawing.Point(788, 358)
        Me.ComboBox155.Name = "ComboBox155"
        Me.ComboBox155.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox155.TabIndex = 38
        '
        'LabelComboBox156
        '
        Me.LabelComboBox156.AutoSize = True
        Me.LabelComboBox156.Location = New System.Drawing.Point(8, 391)
        Me.LabelComboBox156.Name = "LabelComboBox156"
        Me.LabelComboBox156.Text = "P25 NAC"
        '
        'ComboBox156
        '
        Me.ComboBox156.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox156.FormattingEnabled = True
        Me.ComboBox156.Location = New System.Drawing.Point(128, 388)
        Me.ComboBox156.Name = "ComboBox156"
        Me.ComboBox156.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox156.TabIndex = 39
        '
        'LabelCheckBox157
        '
        Me.LabelCheckBox157.AutoSize = True
        Me.LabelCheckBox157.Location = New System.Drawing.Point(338, 391)
        Me.LabelCheckBox157.Name = "LabelCheckBox157"
        Me.LabelCheckBox157.Text = "AGC Analog"
        '
        'CheckBox157
        '
        Me.CheckBox157.UseVisualStyleBackColor = True
        Me.CheckBox157.Location = New System.Drawing.Point(458, 388)
        Me.CheckBox157.Name = "CheckBox157"
        Me.CheckBox157.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox157.TabIndex = 40
        '
        'LabelCheckBox158
        '
        Me.LabelCheckBox158.AutoSize = True
        Me.LabelCheckBox158.Location = New System.Drawing.Point(668, 391)
        Me.LabelCheckBox158.Name = "LabelCheckBox158"
        Me.LabelCheckBox158.Text = "AGC Digital"
        '
        'CheckBox158
        '
        Me.CheckBox158.UseVisualStyleBackColor = True
        Me.CheckBox158.Location = New System.Drawing.Point(788, 388)
        Me.CheckBox158.Name = "CheckBox158"
        Me.CheckBox158.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox158.TabIndex = 41
        '
        'LabelComboBox159
        '
        Me.LabelComboBox159.AutoSize = True
        Me.LabelComboBox159.Location = New System.Drawing.Point(8, 421)
        Me.LabelComboBox159.Name = "LabelComboBox159"
        Me.LabelComboBox159.Text = "Emerg. Color"
        '
        'ComboBox159
        '
        Me.ComboBox159.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox159.FormattingEnabled = True
        Me.ComboBox159.Location = New System.Drawing.Point(128, 418)
        Me.ComboBox159.Name = "ComboBox159"
        Me.ComboBox159.Size = New System.Drawing.Size(145, 22)
        Me.ComboBox159.TabIndex = 42
        '
        'LabelCheckBox160
        '
        Me.LabelCheckBox160.AutoSize = True
        Me.LabelCheckBox160.Location = New System.Drawing.Point(338, 421)
        Me.LabelCheckBox160.Name = "LabelCheckBox160"
        Me.LabelCheckBox160.Text = "Private / Protect"
        '
        'CheckBox160
        '
        Me.CheckBox160.UseVisualStyleBackColor = True
        Me.CheckBox160.Location = New System.Drawing.Point(458, 418)
        Me.CheckBox160.Name = "CheckBox160"
        Me.CheckBox160.Size = New System.Drawing.Size(20, 22)
        Me.CheckBox160.TabIndex = 43
        '
        'DataGridView101
        '
        Me.DataGridView101.AllowUserToAddRows = False
        Me.DataGridView101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView101.Name = "DataGridView101"
        Me.DataGridView101.TabIndex = 1
        '
        'DynamicDatabase_B
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.TabControl1)
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "DynamicDatabase_B"
        Me.Size = New System.Drawing.Size(1000, 560)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage101.ResumeLayout(False)
        Me.TabPage101.PerformLayout()
        Me.SplitContainer101.Panel1.ResumeLayout(False)
        Me.SplitContainer101.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer101, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer101.ResumeLayout(False)
        CType(Me.DataGridView101, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Public WithEvents TabControl1 As DMTabControl
    Public WithEvents TabPage101 As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel101 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents SplitContainer101 As System.Windows.Forms.SplitContainer
    Public WithEvents TreeView101 As MyTreeView_B
    Friend WithEvents Panel101 As DMPanel
    Friend WithEvents Label101 As DMLabel
    Public WithEvents DataGridView101 As MyDataGridView_B
    Friend WithEvents Button105 As DMButton
    Friend WithEvents Button106 As DMButton
    Friend WithEvents Button107 As DMButton
    Friend WithEvents Button118 As DMButton
    Friend WithEvents Button108 As DMButton
    Friend WithEvents Button109 As DMButton
    Friend WithEvents Button110 As DMButton
    Friend WithEvents Button111 As DMButton
    Friend WithEvents Button112 As DMButton
    Friend WithEvents Button113 As DMButton
    Friend WithEvents Button114 As DMButton
    Friend WithEvents Button115 As DMButton
    Friend WithEvents Button116 As DMButton
    Friend WithEvents Button117 As DMButton
    Public WithEvents TextBox101 As DMTextBox
    Friend WithEvents LabelTextBox101 As DMLabel
    Public WithEvents ComboBox102_A As DMComboBox
    Friend WithEvents LabelComboBox102_A As DMLabel
    Public WithEvents ComboBox102_B As DMComboBox
    Friend WithEvents LabelComboBox102_B As DMLabel
    Public WithEvents ComboBox103 As DMComboBox
    Friend WithEvents LabelComboBox103 As DMLabel
    Public WithEvents CheckBox104 As DMCheckBox
    Friend WithEvents LabelCheckBox104 As DMLabel
    Public WithEvents ComboBox105 As DMComboBox
    Friend WithEvents LabelComboBox105 As DMLabel
    Public WithEvents ComboBox106 As DMComboBox
    Friend WithEvents LabelComboBox106 As DMLabel
    Public WithEvents CheckBox107 As DMCheckBox
    Friend WithEvents LabelCheckBox107 As DMLabel
    Public WithEvents ComboBox108 As DMComboBox
    Friend WithEvents LabelComboBox108 As DMLabel
    Public WithEvents ComboBox109 As DMComboBox
    Friend WithEvents LabelComboBox109 As DMLabel
    Public WithEvents ComboBox110 As DMComboBox
    Friend WithEvents LabelComboBox110 As DMLabel
    Public WithEvents CheckBox111 As DMCheckBox
    Friend WithEvents LabelCheckBox111 As DMLabel
    Public WithEvents TextBox112 As MyTextBox
    Friend WithEvents LabelTextBox112 As DMLabel
    Public WithEvents TextBox112_1 As MyTextBox
    Public WithEvents TextBox112_2 As MyTextBox
    Public WithEvents TextBox112_3 As MyTextBox
    Public WithEvents TextBox113 As MyTextBox
    Friend WithEvents LabelTextBox113 As DMLabel
    Public WithEvents TextBox113_1 As MyTextBox
    Public WithEvents TextBox113_2 As MyTextBox
    Public WithEvents TextBox113_3 As MyTextBox
    Public WithEvents ComboBox114 As DMComboBox
    Friend WithEvents LabelComboBox114 As DMLabel
    Public WithEvents ComboBox115 As DMComboBox
    Friend WithEvents LabelComboBox115 As DMLabel
    Public WithEvents CheckBox116 As DMCheckBox
    Friend WithEvents LabelCheckBox116 As DMLabel
    Public WithEvents ComboBox117 As DMComboBox
    Friend WithEvents LabelComboBox117 As DMLabel
    Public WithEvents ComboBox118 As DMComboBox
    Friend WithEvents LabelComboBox118 As DMLabel
    Public WithEvents ComboBox119 As DMComboBox
    Friend WithEvents LabelComboBox119 As DMLabel
    Public WithEvents ComboBox120 As DMComboBox
    Friend WithEvents LabelComboBox120 As DMLabel
    Public WithEvents ComboBox131 As DMComboBox
    Friend WithEvents LabelComboBox131 As DMLabel
    Public WithEvents ComboBox132 As DMComboBox
    Friend WithEvents LabelComboBox132 As DMLabel
    Public WithEvents CheckBox133 As DMCheckBox
    Friend WithEvents LabelCheckBox133 As DMLabel
    Public WithEvents CheckBox134 As DMCheckBox
    Friend WithEvents LabelCheckBox134 As DMLabel
    Public WithEvents ComboBox135 As DMComboBox
    Friend WithEvents LabelComboBox135 As DMLabel
    Public WithEvents CheckBox150 As DMCheckBox
    Friend WithEvents LabelCheckBox150 As DMLabel
    Public WithEvents ComboBox151 As DMComboBox
    Friend WithEvents LabelComboBox151 As DMLabel
    Public WithEvents ComboBox152 As DMComboBox
    Friend WithEvents LabelComboBox152 As DMLabel
    Public WithEvents ComboBox153 As DMComboBox
    Friend WithEvents LabelComboBox153 As DMLabel
    Public WithEvents CheckBox154 As DMCheckBox
    Friend WithEvents LabelCheckBox154 As DMLabel
    Public WithEvents ComboBox155 As DMComboBox
    Friend WithEvents LabelComboBox155 As DMLabel
    Public WithEvents ComboBox156 As DMComboBox
    Friend WithEvents LabelComboBox156 As DMLabel
    Public WithEvents CheckBox157 As DMCheckBox
    Friend WithEvents LabelCheckBox157 As DMLabel
    Public WithEvents CheckBox158 As DMCheckBox
    Friend WithEvents LabelCheckBox158 As DMLabel
    Public WithEvents ComboBox159 As DMComboBox
    Friend WithEvents LabelComboBox159 As DMLabel
    Public WithEvents CheckBox160 As DMCheckBox
    Friend WithEvents LabelCheckBox160 As DMLabel
End Class
