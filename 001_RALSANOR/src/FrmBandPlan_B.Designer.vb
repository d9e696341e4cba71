Partial Class FrmBandPlan_B
    Inherits BaseForm

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Button1 = New DMButton()
        Me.ComboBoxBP23 = New DMComboBox()
        Me.Label154 = New DMLabel()
        Me.ComboBoxBP19 = New DMComboBox()
        Me.ComboBoxBP15 = New DMComboBox()
        Me.Label159 = New DMLabel()
        Me.Label153 = New DMLabel()
        Me.Label158 = New DMLabel()
        Me.Label152 = New DMLabel()
        Me.Label150 = New DMLabel()
        Me.Label155 = New DMLabel()
        Me.Label156 = New DMLabel()
        Me.Label157 = New DMLabel()
        Me.Label151 = New DMLabel()
        Me.ComboBoxBP11 = New DMComboBox()
        Me.ComboBoxBP3 = New DMComboBox()
        Me.ComboBoxBP7 = New DMComboBox()
        Me.Button2 = New DMButton()
        Me.Button3 = New DMButton()
        Me.Label1 = New DMLabel()
        Me.RadioButton1 = New DMRadioButton()
        Me.RadioButton2 = New DMRadioButton()
        Me.RadioButton3 = New DMRadioButton()
        Me.TextBoxBP1 = New MyTextBox()
        Me.TextBoxBP12 = New MyTextBox()
        Me.TextBoxBP9 = New MyTextBox()
        Me.TextBoxBP14 = New MyTextBox()
        Me.TextBoxBP8 = New MyTextBox()
        Me.TextBoxBP18 = New MyTextBox()
        Me.TextBoxBP5 = New MyTextBox()
        Me.TextBoxBP22 = New MyTextBox()
        Me.TextBoxBP4 = New MyTextBox()
        Me.TextBoxBP13 = New MyTextBox()
        Me.TextBoxBP16 = New MyTextBox()
        Me.TextBoxBP17 = New MyTextBox()
        Me.TextBoxBP20 = New MyTextBox()
        Me.TextBoxBP10 = New MyTextBox()
        Me.TextBoxBP21 = New MyTextBox()
        Me.TextBoxBP6 = New MyTextBox()
        Me.TextBoxBP24 = New MyTextBox()
        Me.TextBoxBP2 = New MyTextBox()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(102, 268)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 24)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBoxBP23
        '
        Me.ComboBoxBP23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBP23.FormattingEnabled = True
        Me.ComboBoxBP23.Location = New System.Drawing.Point(237, 187)
        Me.ComboBoxBP23.Name = "ComboBoxBP23"
        Me.ComboBoxBP23.Size = New System.Drawing.Size(60, 22)
        Me.ComboBoxBP23.TabIndex = 35
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(16, 70)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(64, 14)
        Me.Label154.TabIndex = 7
        Me.Label154.Text = "Band Plan 1"
        '
        'ComboBoxBP19
        '
        Me.ComboBoxBP19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBP19.FormattingEnabled = True
        Me.ComboBoxBP19.Location = New System.Drawing.Point(237, 163)
        Me.ComboBoxBP19.Name = "ComboBoxBP19"
        Me.ComboBoxBP19.Size = New System.Drawing.Size(60, 22)
        Me.ComboBoxBP19.TabIndex = 30
        '
        'ComboBoxBP15
        '
        Me.ComboBoxBP15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBP15.FormattingEnabled = True
        Me.ComboBoxBP15.Location = New System.Drawing.Point(237, 139)
        Me.ComboBoxBP15.Name = "ComboBoxBP15"
        Me.ComboBoxBP15.Size = New System.Drawing.Size(60, 22)
        Me.ComboBoxBP15.TabIndex = 25
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(16, 190)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(64, 14)
        Me.Label159.TabIndex = 32
        Me.Label159.Text = "Band Plan 6"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label153.Location = New System.Drawing.Point(309, 47)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(38, 14)
        Me.Label153.TabIndex = 6
        Me.Label153.Text = "Offset"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(16, 166)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(64, 14)
        Me.Label158.TabIndex = 27
        Me.Label158.Text = "Band Plan 5"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label152.Location = New System.Drawing.Point(237, 47)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(46, 14)
        Me.Label152.TabIndex = 5
        Me.Label152.Text = "Spacing"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label150.Location = New System.Drawing.Point(93, 47)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(67, 14)
        Me.Label150.TabIndex = 3
        Me.Label150.Tag = "27"
        Me.Label150.Text = "Lower Freq."
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(16, 94)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(64, 14)
        Me.Label155.TabIndex = 12
        Me.Label155.Text = "Band Plan 2"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(16, 118)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(64, 14)
        Me.Label156.TabIndex = 17
        Me.Label156.Text = "Band Plan 3"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(16, 142)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(64, 14)
        Me.Label157.TabIndex = 22
        Me.Label157.Text = "Band Plan 4"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label151.Location = New System.Drawing.Point(165, 47)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(64, 14)
        Me.Label151.TabIndex = 4
        Me.Label151.Tag = "27"
        Me.Label151.Text = "Upper Freq."
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBoxBP11
        '
        Me.ComboBoxBP11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBP11.FormattingEnabled = True
        Me.ComboBoxBP11.Location = New System.Drawing.Point(237, 115)
        Me.ComboBoxBP11.Name = "ComboBoxBP11"
        Me.ComboBoxBP11.Size = New System.Drawing.Size(60, 22)
        Me.ComboBoxBP11.TabIndex = 20
        '
        'ComboBoxBP3
        '
        Me.ComboBoxBP3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBP3.FormattingEnabled = True
        Me.ComboBoxBP3.Location = New System.Drawing.Point(237, 67)
        Me.ComboBoxBP3.Name = "ComboBoxBP3"
        Me.ComboBoxBP3.Size = New System.Drawing.Size(60, 22)
        Me.ComboBoxBP3.TabIndex = 10
        '
        'ComboBoxBP7
        '
        Me.ComboBoxBP7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBP7.FormattingEnabled = True
        Me.ComboBoxBP7.Location = New System.Drawing.Point(237, 91)
        Me.ComboBoxBP7.Name = "ComboBoxBP7"
        Me.ComboBoxBP7.Size = New System.Drawing.Size(60, 22)
        Me.ComboBoxBP7.TabIndex = 15
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(191, 268)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 24)
        Me.Button2.TabIndex = 40
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(117, 235)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(130, 24)
        Me.Button3.TabIndex = 38
        Me.Button3.Text = "Calculate Upper Freq."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 219)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(271, 14)
        Me.Label1.TabIndex = 37
        Me.Label1.Tag = ""
        Me.Label1.Text = "Lower Freq., Spacing, Offset needs to be entered first"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(52, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(69, 18)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Standard"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(157, 16)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(61, 18)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Splinter"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(254, 16)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(61, 18)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Custom"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'TextBoxBP1
        '
        Me.TextBoxBP1.Location = New System.Drawing.Point(93, 67)
        Me.TextBoxBP1.MaxLength = 8
        Me.TextBoxBP1.Name = "TextBoxBP1"
        Me.TextBoxBP1.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP1.TabIndex = 8
        Me.TextBoxBP1.Text = "0.0000"
        '
        'TextBoxBP12
        '
        Me.TextBoxBP12.Location = New System.Drawing.Point(309, 115)
        Me.TextBoxBP12.MaxLength = 5
        Me.TextBoxBP12.Name = "TextBoxBP12"
        Me.TextBoxBP12.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxBP12.TabIndex = 21
        Me.TextBoxBP12.Text = "0"
        '
        'TextBoxBP9
        '
        Me.TextBoxBP9.Location = New System.Drawing.Point(93, 115)
        Me.TextBoxBP9.MaxLength = 8
        Me.TextBoxBP9.Name = "TextBoxBP9"
        Me.TextBoxBP9.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP9.TabIndex = 18
        Me.TextBoxBP9.Text = "0.0000"
        '
        'TextBoxBP14
        '
        Me.TextBoxBP14.Location = New System.Drawing.Point(165, 139)
        Me.TextBoxBP14.MaxLength = 8
        Me.TextBoxBP14.Name = "TextBoxBP14"
        Me.TextBoxBP14.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP14.TabIndex = 24
        Me.TextBoxBP14.Text = "0.0000"
        '
        'TextBoxBP8
        '
        Me.TextBoxBP8.Location = New System.Drawing.Point(309, 91)
        Me.TextBoxBP8.MaxLength = 5
        Me.TextBoxBP8.Name = "TextBoxBP8"
        Me.TextBoxBP8.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxBP8.TabIndex = 16
        Me.TextBoxBP8.Text = "0"
        '
        'TextBoxBP18
        '
        Me.TextBoxBP18.Location = New System.Drawing.Point(165, 163)
        Me.TextBoxBP18.MaxLength = 8
        Me.TextBoxBP18.Name = "TextBoxBP18"
        Me.TextBoxBP18.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP18.TabIndex = 29
        Me.TextBoxBP18.Text = "0.0000"
        '
        'TextBoxBP5
        '
        Me.TextBoxBP5.Location = New System.Drawing.Point(93, 91)
        Me.TextBoxBP5.MaxLength = 8
        Me.TextBoxBP5.Name = "TextBoxBP5"
        Me.TextBoxBP5.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP5.TabIndex = 13
        Me.TextBoxBP5.Text = "0.0000"
        '
        'TextBoxBP22
        '
        Me.TextBoxBP22.AcceptsReturn = True
        Me.TextBoxBP22.Location = New System.Drawing.Point(165, 187)
        Me.TextBoxBP22.MaxLength = 8
        Me.TextBoxBP22.Name = "TextBoxBP22"
        Me.TextBoxBP22.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP22.TabIndex = 34
        Me.TextBoxBP22.Text = "0.0000"
        '
        'TextBoxBP4
        '
        Me.TextBoxBP4.Location = New System.Drawing.Point(309, 67)
        Me.TextBoxBP4.MaxLength = 5
        Me.TextBoxBP4.Name = "TextBoxBP4"
        Me.TextBoxBP4.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxBP4.TabIndex = 11
        Me.TextBoxBP4.Text = "0"
        '
        'TextBoxBP13
        '
        Me.TextBoxBP13.Location = New System.Drawing.Point(93, 139)
        Me.TextBoxBP13.MaxLength = 8
        Me.TextBoxBP13.Name = "TextBoxBP13"
        Me.TextBoxBP13.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP13.TabIndex = 23
        Me.TextBoxBP13.Text = "0.0000"
        '
        'TextBoxBP16
        '
        Me.TextBoxBP16.Location = New System.Drawing.Point(309, 139)
        Me.TextBoxBP16.MaxLength = 5
        Me.TextBoxBP16.Name = "TextBoxBP16"
        Me.TextBoxBP16.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxBP16.TabIndex = 26
        Me.TextBoxBP16.Text = "0"
        '
        'TextBoxBP17
        '
        Me.TextBoxBP17.Location = New System.Drawing.Point(93, 163)
        Me.TextBoxBP17.MaxLength = 8
        Me.TextBoxBP17.Name = "TextBoxBP17"
        Me.TextBoxBP17.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP17.TabIndex = 28
        Me.TextBoxBP17.Text = "0.0000"
        '
        'TextBoxBP20
        '
        Me.TextBoxBP20.Location = New System.Drawing.Point(309, 163)
        Me.TextBoxBP20.MaxLength = 5
        Me.TextBoxBP20.Name = "TextBoxBP20"
        Me.TextBoxBP20.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxBP20.TabIndex = 31
        Me.TextBoxBP20.Text = "0"
        '
        'TextBoxBP10
        '
        Me.TextBoxBP10.Location = New System.Drawing.Point(165, 115)
        Me.TextBoxBP10.MaxLength = 8
        Me.TextBoxBP10.Name = "TextBoxBP10"
        Me.TextBoxBP10.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP10.TabIndex = 19
        Me.TextBoxBP10.Text = "0.0000"
        '
        'TextBoxBP21
        '
        Me.TextBoxBP21.Location = New System.Drawing.Point(93, 187)
        Me.TextBoxBP21.MaxLength = 8
        Me.TextBoxBP21.Name = "TextBoxBP21"
        Me.TextBoxBP21.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP21.TabIndex = 33
        Me.TextBoxBP21.Text = "0.0000"
        '
        'TextBoxBP6
        '
        Me.TextBoxBP6.Location = New System.Drawing.Point(165, 91)
        Me.TextBoxBP6.MaxLength = 8
        Me.TextBoxBP6.Name = "TextBoxBP6"
        Me.TextBoxBP6.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP6.TabIndex = 14
        Me.TextBoxBP6.Text = "0.0000"
        '
        'TextBoxBP24
        '
        Me.TextBoxBP24.Location = New System.Drawing.Point(309, 187)
        Me.TextBoxBP24.MaxLength = 5
        Me.TextBoxBP24.Name = "TextBoxBP24"
        Me.TextBoxBP24.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxBP24.TabIndex = 36
        Me.TextBoxBP24.Text = "0"
        '
        'TextBoxBP2
        '
        Me.TextBoxBP2.Location = New System.Drawing.Point(165, 67)
        Me.TextBoxBP2.MaxLength = 8
        Me.TextBoxBP2.Name = "TextBoxBP2"
        Me.TextBoxBP2.Size = New System.Drawing.Size(60, 20)
        Me.TextBoxBP2.TabIndex = 9
        Me.TextBoxBP2.Text = "0.0000"
        '
        'FrmBandPlan_B
        '
        Me.AcceptButton = Me.Button2
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(366, 307)
        Me.ControlBox = False
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBoxBP1)
        Me.Controls.Add(Me.ComboBoxBP23)
        Me.Controls.Add(Me.Label154)
        Me.Controls.Add(Me.ComboBoxBP19)
        Me.Controls.Add(Me.TextBoxBP12)
        Me.Controls.Add(Me.ComboBoxBP15)
        Me.Controls.Add(Me.TextBoxBP9)
        Me.Controls.Add(Me.TextBoxBP14)
        Me.Controls.Add(Me.TextBoxBP8)
        Me.Controls.Add(Me.TextBoxBP18)
        Me.Controls.Add(Me.TextBoxBP5)
        Me.Controls.Add(Me.TextBoxBP22)
        Me.Controls.Add(Me.TextBoxBP4)
        Me.Controls.Add(Me.Label159)
        Me.Controls.Add(Me.Label153)
        Me.Controls.Add(Me.Label158)
        Me.Controls.Add(Me.Label152)
        Me.Controls.Add(Me.TextBoxBP13)
        Me.Controls.Add(Me.Label150)
        Me.Controls.Add(Me.TextBoxBP16)
        Me.Controls.Add(Me.Label155)
        Me.Controls.Add(Me.TextBoxBP17)
        Me.Controls.Add(Me.Label156)
        Me.Controls.Add(Me.TextBoxBP20)
        Me.Controls.Add(Me.TextBoxBP10)
        Me.Controls.Add(Me.TextBoxBP21)
        Me.Controls.Add(Me.TextBoxBP6)
        Me.Controls.Add(Me.TextBoxBP24)
        Me.Controls.Add(Me.TextBoxBP2)
        Me.Controls.Add(Me.Label157)
        Me.Controls.Add(Me.Label151)
        Me.Controls.Add(Me.ComboBoxBP11)
        Me.Controls.Add(Me.ComboBoxBP3)
        Me.Controls.Add(Me.ComboBoxBP7)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBandPlan_B"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Band Plan"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents Button1 As DMButton
    Public WithEvents TextBoxBP1 As MyTextBox
    Public WithEvents ComboBoxBP23 As DMComboBox
    Public WithEvents Label154 As DMLabel
    Public WithEvents ComboBoxBP19 As DMComboBox
    Public WithEvents TextBoxBP12 As MyTextBox
    Public WithEvents ComboBoxBP15 As DMComboBox
    Public WithEvents TextBoxBP9 As MyTextBox
    Public WithEvents TextBoxBP14 As MyTextBox
    Public WithEvents TextBoxBP8 As MyTextBox
    Public WithEvents TextBoxBP18 As MyTextBox
    Public WithEvents TextBoxBP5 As MyTextBox
    Public WithEvents TextBoxBP22 As MyTextBox
    Public WithEvents TextBoxBP4 As MyTextBox
    Public WithEvents Label159 As DMLabel
    Public WithEvents Label153 As DMLabel
    Public WithEvents Label158 As DMLabel
    Public WithEvents Label152 As DMLabel
    Public WithEvents TextBoxBP13 As MyTextBox
    Public WithEvents Label150 As DMLabel
    Public WithEvents TextBoxBP16 As MyTextBox
    Public WithEvents Label155 As DMLabel
    Public WithEvents TextBoxBP17 As MyTextBox
    Public WithEvents Label156 As DMLabel
    Public WithEvents TextBoxBP20 As MyTextBox
    Public WithEvents TextBoxBP10 As MyTextBox
    Public WithEvents TextBoxBP21 As MyTextBox
    Public WithEvents TextBoxBP6 As MyTextBox
    Public WithEvents TextBoxBP24 As MyTextBox
    Public WithEvents TextBoxBP2 As MyTextBox
    Public WithEvents Label157 As DMLabel
    Public WithEvents Label151 As DMLabel
    Public WithEvents ComboBoxBP11 As DMComboBox
    Public WithEvents ComboBoxBP3 As DMComboBox
    Public WithEvents Button2 As DMButton
    Public WithEvents Button3 As DMButton
    Public WithEvents Label1 As DMLabel
    Public WithEvents RadioButton1 As DMRadioButton
    Public WithEvents RadioButton2 As DMRadioButton
    Public WithEvents RadioButton3 As DMRadioButton
    Public WithEvents ComboBoxBP7 As DMComboBox
#End Region

End Class
