<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmImportClipboard_A_B_C_D
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents LabelFake As DMLabel
    Public WithEvents Label6 As DMLabel
    Public WithEvents TextBox3 As DMTextBox
    Public WithEvents Label7 As DMLabel
    Public WithEvents CheckBox2 As DMCheckBox
    Public WithEvents Button5 As DMButton
    Public WithEvents Label1 As DMLabel
    Public WithEvents Label2 As DMLabel
    Public WithEvents Label3 As DMLabel
    Public WithEvents Button1 As DMButton
    Public WithEvents Button2 As DMButton
    Public WithEvents Button6 As DMButton
    Public WithEvents GroupBox1 As DMGroupBox
    Public WithEvents GroupBox2 As DMGroupBox
    Public WithEvents TextBox1 As DMTextBox
    Public WithEvents RadioButton5 As DMRadioButton
    Public WithEvents RadioButton4 As DMRadioButton
    Public WithEvents RadioButton3 As DMRadioButton
    Public WithEvents RadioButton2 As DMRadioButton
    Public WithEvents RadioButton1 As DMRadioButton
    Public WithEvents CheckBox1 As DMCheckBox
    Public WithEvents Button3 As DMButton
    Public WithEvents Button8 As DMButton
    Public WithEvents Button7 As DMButton
    Public WithEvents DataGridView18 As MyDataGridView
    Friend WithEvents ComboBox1 As DMComboBox
    Friend WithEvents ComboBox2 As DMComboBox
    Friend WithEvents ComboBox4 As DMComboBox
    Friend WithEvents ComboBox3 As DMComboBox
    Friend WithEvents ComboBox6 As DMComboBox
    Friend WithEvents ComboBox5 As DMComboBox
    Friend WithEvents ComboBox10 As DMComboBox
    Friend WithEvents ComboBox9 As DMComboBox
    Friend WithEvents ComboBox8 As DMComboBox
    Friend WithEvents ComboBox7 As DMComboBox
    Public WithEvents Button4 As DMButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button8 = New DMButton()
        Me.Button4 = New DMButton()
        Me.Button3 = New DMButton()
        Me.Button7 = New DMButton()
        Me.ComboBox1 = New DMComboBox()
        Me.ComboBox2 = New DMComboBox()
        Me.ComboBox4 = New DMComboBox()
        Me.ComboBox3 = New DMComboBox()
        Me.ComboBox6 = New DMComboBox()
        Me.ComboBox5 = New DMComboBox()
        Me.ComboBox10 = New DMComboBox()
        Me.ComboBox9 = New DMComboBox()
        Me.ComboBox8 = New DMComboBox()
        Me.ComboBox7 = New DMComboBox()
        Me.GroupBox1 = New DMGroupBox()
        Me.CheckBox2 = New DMCheckBox()
        Me.RadioButton2 = New DMRadioButton()
        Me.RadioButton1 = New DMRadioButton()
        Me.CheckBox1 = New DMCheckBox()
        Me.GroupBox2 = New DMGroupBox()
        Me.TextBox1 = New DMTextBox()
        Me.RadioButton5 = New DMRadioButton()
        Me.RadioButton4 = New DMRadioButton()
        Me.RadioButton3 = New DMRadioButton()
        Me.Button1 = New DMButton()
        Me.Button2 = New DMButton()
        Me.Button6 = New DMButton()
        Me.Button5 = New DMButton()
        Me.Label1 = New DMLabel()
        Me.Label2 = New DMLabel()
        Me.Label3 = New DMLabel()
        Me.DataGridView18 = New MyDataGridView()
        Me.Label6 = New DMLabel()
        Me.TextBox3 = New DMTextBox()
        Me.Label7 = New DMLabel()
        Me.LabelFake = New DMLabel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button8.Location = New System.Drawing.Point(1103, 485)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(86, 26)
        Me.Button8.TabIndex = 26
        Me.Button8.Text = "Close"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(1017, 118)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(155, 54)
        Me.Button4.TabIndex = 17
        Me.Button4.Text = "Get From" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Clipboard Everything"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1086, 72)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 26)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "Clear Grid"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.Control
        Me.Button7.Location = New System.Drawing.Point(1005, 485)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(86, 26)
        Me.Button7.TabIndex = 25
        Me.Button7.Text = "Import"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(70, 130)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox1.TabIndex = 3
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(159, 130)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox2.TabIndex = 4
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(339, 130)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox4.TabIndex = 6
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(249, 130)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox3.TabIndex = 5
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(519, 130)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox6.TabIndex = 8
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(429, 130)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox5.TabIndex = 7
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(879, 130)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox10.TabIndex = 12
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(789, 130)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox9.TabIndex = 11
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(699, 130)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox8.TabIndex = 10
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(609, 130)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox7.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(473, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(265, 20)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(199, 20)
        Me.CheckBox2.TabIndex = 3
        Me.CheckBox2.Text = "Filter Double Quotation Marks"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(10, 66)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(251, 20)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "Use First X Characters When Importing"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(10, 43)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(250, 20)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Use Last X Characters When Importing"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(10, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(239, 20)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Clear Grid When Get From Clipboard"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Location = New System.Drawing.Point(512, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(207, 100)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Delimiter"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(88, 64)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.TabIndex = 3
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(10, 66)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(70, 20)
        Me.RadioButton5.TabIndex = 2
        Me.RadioButton5.Text = "Custom"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(10, 43)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(70, 20)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.Text = "Comma"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(10, 20)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(45, 20)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Tab"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(974, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(149, 26)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Check All Valid Entries"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(974, 72)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 26)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Uncheck All"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.Location = New System.Drawing.Point(1017, 316)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(155, 90)
        Me.Button6.TabIndex = 21
        Me.Button6.Text = "Get From Clipboard" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Frequencies LCN's," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Color Codes  RRDB"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(1017, 195)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(155, 97)
        Me.Button5.TabIndex = 19
        Me.Button5.Text = "Get From Clipboard" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Frequencies Not" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dependent On Delimiter"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(1078, 174)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "- Or -"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(1078, 295)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 16)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "- Or -"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(747, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 94)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Color Light Blue rows indicates row can't be imported due to Frequency not valid" &
    " in the Frequency column or TGID not valid in the TGID column"
        '
        'DataGridView18
        '
        Me.DataGridView18.AllowUserToAddRows = False
        Me.DataGridView18.AllowUserToDeleteRows = False
        Me.DataGridView18.AllowUserToResizeRows = False
        Me.DataGridView18.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGridView18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView18.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView18.ColumnHeadersHeight = 19
        Me.DataGridView18.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView18.DisableSelectionChange = False
        Me.DataGridView18.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView18.EnableHeadersVisualStyles = False
        Me.DataGridView18.EnablePaint = True
        Me.DataGridView18.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.DataGridView18.Location = New System.Drawing.Point(16, 161)
        Me.DataGridView18.Name = "DataGridView18"
        Me.DataGridView18.RowHeadersVisible = False
        Me.DataGridView18.RowHeadersWidth = 20
        Me.DataGridView18.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView18.RowTemplate.Height = 18
        Me.DataGridView18.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView18.Size = New System.Drawing.Size(954, 350)
        Me.DataGridView18.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(1047, 447)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 18)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Bank 0 - List 0 - Item 0"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(993, 446)
        Me.TextBox3.MaxLength = 4
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(45, 22)
        Me.TextBox3.TabIndex = 23
        Me.TextBox3.Text = "1"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(993, 423)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(166, 16)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Starting Channel 1 To 1100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelFake
        '
        Me.LabelFake.BackColor = System.Drawing.SystemColors.Control
        Me.LabelFake.Location = New System.Drawing.Point(1034, 509)
        Me.LabelFake.Name = "LabelFake"
        Me.LabelFake.Size = New System.Drawing.Size(166, 16)
        Me.LabelFake.TabIndex = 27
        Me.LabelFake.Text = "Fake keep in this position"
        Me.LabelFake.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmImportClipboard_A_B_C_D
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.CancelButton = Me.Button8
        Me.ClientSize = New System.Drawing.Size(1208, 545)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ComboBox10)
        Me.Controls.Add(Me.ComboBox9)
        Me.Controls.Add(Me.ComboBox8)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.DataGridView18)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.LabelFake)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImportClipboard_A_B_C_D"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Get Clipboard"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
