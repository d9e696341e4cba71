<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ScannerControl
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CheckBoxBC2 = New DMCheckBox()
        Me.ComboBoxBC1 = New DMComboBox()
        Me.RadioButtonBC3 = New DMRadioButton()
        Me.RadioButtonBC2 = New DMRadioButton()
        Me.RadioButtonBC1 = New DMRadioButton()
        Me.ComboBoxBC2 = New DMComboBox()
        Me.ButtonBC3 = New DMButton()
        Me.ButtonBC1 = New DMButton()
        Me.LabelBC1 = New DMLabel()
        Me.LabelBC2 = New DMLabel()
        Me.LabelBC3 = New DMLabel()
        Me.Label1 = New DMLabel()
        Me.PanelBC = New DMPanel()
        Me.CheckBoxBC4 = New DMCheckBox()
        Me.CheckBoxBC1 = New DMCheckBox()
        Me.CheckBoxBC3 = New DMCheckBox()
        Me.LabelBC4 = New DMLabel()
        Me.PanelA = New DMPanel()
        Me.CheckBoxA2 = New DMCheckBox()
        Me.LabelA1 = New DMLabel()
        Me.CheckBoxA1 = New DMCheckBox()
        Me.PanelBC.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBoxBC2
        '
        Me.CheckBoxBC2.AutoSize = True
        Me.CheckBoxBC2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxBC2.ForeColor = System.Drawing.Color.White
        Me.CheckBoxBC2.Location = New System.Drawing.Point(6, 281)
        Me.CheckBoxBC2.Name = "CheckBoxBC2"
        Me.CheckBoxBC2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxBC2.TabIndex = 11
        Me.CheckBoxBC2.UseVisualStyleBackColor = True
        '
        'ComboBoxBC1
        '
        Me.ComboBoxBC1.FormattingEnabled = True
        Me.ComboBoxBC1.Location = New System.Drawing.Point(15, 23)
        Me.ComboBoxBC1.Name = "ComboBoxBC1"
        Me.ComboBoxBC1.Size = New System.Drawing.Size(88, 23)
        Me.ComboBoxBC1.TabIndex = 1
        '
        'RadioButtonBC3
        '
        Me.RadioButtonBC3.AutoSize = True
        Me.RadioButtonBC3.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonBC3.ForeColor = System.Drawing.Color.White
        Me.RadioButtonBC3.Location = New System.Drawing.Point(16, 252)
        Me.RadioButtonBC3.Name = "RadioButtonBC3"
        Me.RadioButtonBC3.Size = New System.Drawing.Size(68, 19)
        Me.RadioButtonBC3.TabIndex = 10
        Me.RadioButtonBC3.Text = "Lockout"
        Me.RadioButtonBC3.UseVisualStyleBackColor = True
        '
        'RadioButtonBC2
        '
        Me.RadioButtonBC2.AutoSize = True
        Me.RadioButtonBC2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonBC2.ForeColor = System.Drawing.Color.White
        Me.RadioButtonBC2.Location = New System.Drawing.Point(16, 234)
        Me.RadioButtonBC2.Name = "RadioButtonBC2"
        Me.RadioButtonBC2.Size = New System.Drawing.Size(75, 19)
        Me.RadioButtonBC2.TabIndex = 9
        Me.RadioButtonBC2.Text = "Temp LO"
        Me.RadioButtonBC2.UseVisualStyleBackColor = True
        '
        'RadioButtonBC1
        '
        Me.RadioButtonBC1.AutoSize = True
        Me.RadioButtonBC1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonBC1.Checked = True
        Me.RadioButtonBC1.ForeColor = System.Drawing.Color.White
        Me.RadioButtonBC1.Location = New System.Drawing.Point(16, 216)
        Me.RadioButtonBC1.Name = "RadioButtonBC1"
        Me.RadioButtonBC1.Size = New System.Drawing.Size(59, 19)
        Me.RadioButtonBC1.TabIndex = 8
        Me.RadioButtonBC1.TabStop = True
        Me.RadioButtonBC1.Text = "Off LO"
        Me.RadioButtonBC1.UseVisualStyleBackColor = True
        '
        'ComboBoxBC2
        '
        Me.ComboBoxBC2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBC2.DropDownWidth = 65
        Me.ComboBoxBC2.FormattingEnabled = True
        Me.ComboBoxBC2.Items.AddRange(New Object() {"Off", "Instant", "2 Sec.", "5 Sec.", "10 Sec.", "20 Sec.", "30 Sec.", "1 Min.", "5 Min.", "10 Min."})
        Me.ComboBoxBC2.Location = New System.Drawing.Point(15, 191)
        Me.ComboBoxBC2.Name = "ComboBoxBC2"
        Me.ComboBoxBC2.Size = New System.Drawing.Size(88, 23)
        Me.ComboBoxBC2.TabIndex = 7
        '
        'ButtonBC3
        '
        Me.ButtonBC3.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBC3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonBC3.Location = New System.Drawing.Point(15, 128)
        Me.ButtonBC3.Name = "ButtonBC3"
        Me.ButtonBC3.Size = New System.Drawing.Size(88, 22)
        Me.ButtonBC3.TabIndex = 5
        Me.ButtonBC3.Text = "Tune"
        Me.ButtonBC3.UseVisualStyleBackColor = True
        '
        'ButtonBC1
        '
        Me.ButtonBC1.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBC1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonBC1.Location = New System.Drawing.Point(15, 47)
        Me.ButtonBC1.Name = "ButtonBC1"
        Me.ButtonBC1.Size = New System.Drawing.Size(88, 22)
        Me.ButtonBC1.TabIndex = 2
        Me.ButtonBC1.Text = "Tune"
        Me.ButtonBC1.UseVisualStyleBackColor = True
        '
        'LabelBC1
        '
        Me.LabelBC1.BackColor = System.Drawing.Color.Transparent
        Me.LabelBC1.ForeColor = System.Drawing.Color.White
        Me.LabelBC1.Location = New System.Drawing.Point(15, 5)
        Me.LabelBC1.Name = "LabelBC1"
        Me.LabelBC1.Size = New System.Drawing.Size(77, 17)
        Me.LabelBC1.TabIndex = 0
        Me.LabelBC1.Text = "Frequency"
        Me.LabelBC1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelBC2
        '
        Me.LabelBC2.BackColor = System.Drawing.Color.Transparent
        Me.LabelBC2.ForeColor = System.Drawing.Color.White
        Me.LabelBC2.Location = New System.Drawing.Point(15, 110)
        Me.LabelBC2.Name = "LabelBC2"
        Me.LabelBC2.Size = New System.Drawing.Size(87, 17)
        Me.LabelBC2.TabIndex = 4
        Me.LabelBC2.Text = "Number Tag"
        Me.LabelBC2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelBC3
        '
        Me.LabelBC3.BackColor = System.Drawing.Color.Transparent
        Me.LabelBC3.ForeColor = System.Drawing.Color.White
        Me.LabelBC3.Location = New System.Drawing.Point(15, 158)
        Me.LabelBC3.Name = "LabelBC3"
        Me.LabelBC3.Size = New System.Drawing.Size(93, 34)
        Me.LabelBC3.TabIndex = 6
        Me.LabelBC3.Text = "Resume" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scan/Search"
        Me.LabelBC3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(32, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Scanner Ctrl"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelBC
        '
        Me.PanelBC.BackColor = System.Drawing.Color.DimGray
        Me.PanelBC.Controls.Add(Me.CheckBoxBC4)
        Me.PanelBC.Controls.Add(Me.ComboBoxBC1)
        Me.PanelBC.Controls.Add(Me.ComboBoxBC2)
        Me.PanelBC.Controls.Add(Me.CheckBoxBC1)
        Me.PanelBC.Controls.Add(Me.CheckBoxBC3)
        Me.PanelBC.Controls.Add(Me.CheckBoxBC2)
        Me.PanelBC.Controls.Add(Me.LabelBC4)
        Me.PanelBC.Controls.Add(Me.LabelBC3)
        Me.PanelBC.Controls.Add(Me.LabelBC2)
        Me.PanelBC.Controls.Add(Me.LabelBC1)
        Me.PanelBC.Controls.Add(Me.ButtonBC1)
        Me.PanelBC.Controls.Add(Me.ButtonBC3)
        Me.PanelBC.Controls.Add(Me.RadioButtonBC3)
        Me.PanelBC.Controls.Add(Me.RadioButtonBC2)
        Me.PanelBC.Controls.Add(Me.RadioButtonBC1)
        Me.PanelBC.Location = New System.Drawing.Point(220, 21)
        Me.PanelBC.Name = "PanelBC"
        Me.PanelBC.Size = New System.Drawing.Size(200, 378)
        Me.PanelBC.TabIndex = 0
        '
        'CheckBoxBC4
        '
        Me.CheckBoxBC4.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxBC4.Location = New System.Drawing.Point(75, 128)
        Me.CheckBoxBC4.Name = "CheckBoxBC4"
        Me.CheckBoxBC4.Size = New System.Drawing.Size(81, 22)
        Me.CheckBoxBC4.TabIndex = 5
        Me.CheckBoxBC4.Text = "Channel"
        Me.CheckBoxBC4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxBC4.UseVisualStyleBackColor = True
        '
        'CheckBoxBC1
        '
        Me.CheckBoxBC1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxBC1.Location = New System.Drawing.Point(16, 83)
        Me.CheckBoxBC1.Name = "CheckBoxBC1"
        Me.CheckBoxBC1.Size = New System.Drawing.Size(81, 22)
        Me.CheckBoxBC1.TabIndex = 13
        Me.CheckBoxBC1.Text = "Jump"
        Me.CheckBoxBC1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxBC1.UseVisualStyleBackColor = True
        '
        'CheckBoxBC3
        '
        Me.CheckBoxBC3.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxBC3.Location = New System.Drawing.Point(16, 298)
        Me.CheckBoxBC3.Name = "CheckBoxBC3"
        Me.CheckBoxBC3.Size = New System.Drawing.Size(81, 22)
        Me.CheckBoxBC3.TabIndex = 3
        Me.CheckBoxBC3.Text = "Shortcuts"
        Me.CheckBoxBC3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxBC3.UseVisualStyleBackColor = True
        '
        'LabelBC4
        '
        Me.LabelBC4.BackColor = System.Drawing.Color.Transparent
        Me.LabelBC4.ForeColor = System.Drawing.Color.White
        Me.LabelBC4.Location = New System.Drawing.Point(23, 279)
        Me.LabelBC4.Name = "LabelBC4"
        Me.LabelBC4.Size = New System.Drawing.Size(109, 17)
        Me.LabelBC4.TabIndex = 12
        Me.LabelBC4.Text = "Enable Hotkeys"
        Me.LabelBC4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelA
        '
        Me.PanelA.BackColor = System.Drawing.Color.DimGray
        Me.PanelA.Controls.Add(Me.CheckBoxA2)
        Me.PanelA.Controls.Add(Me.LabelA1)
        Me.PanelA.Controls.Add(Me.CheckBoxA1)
        Me.PanelA.Location = New System.Drawing.Point(3, 21)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(200, 378)
        Me.PanelA.TabIndex = 2
        '
        'CheckBoxA2
        '
        Me.CheckBoxA2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxA2.Location = New System.Drawing.Point(15, 40)
        Me.CheckBoxA2.Name = "CheckBoxA2"
        Me.CheckBoxA2.Size = New System.Drawing.Size(81, 22)
        Me.CheckBoxA2.TabIndex = 4
        Me.CheckBoxA2.Text = "Shortcuts"
        Me.CheckBoxA2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxA2.UseVisualStyleBackColor = True
        '
        'LabelA1
        '
        Me.LabelA1.BackColor = System.Drawing.Color.Transparent
        Me.LabelA1.ForeColor = System.Drawing.Color.White
        Me.LabelA1.Location = New System.Drawing.Point(23, 21)
        Me.LabelA1.Name = "LabelA1"
        Me.LabelA1.Size = New System.Drawing.Size(109, 17)
        Me.LabelA1.TabIndex = 1
        Me.LabelA1.Text = "Enable Hotkeys"
        Me.LabelA1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxA1
        '
        Me.CheckBoxA1.AutoSize = True
        Me.CheckBoxA1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxA1.ForeColor = System.Drawing.Color.White
        Me.CheckBoxA1.Location = New System.Drawing.Point(6, 23)
        Me.CheckBoxA1.Name = "CheckBoxA1"
        Me.CheckBoxA1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxA1.TabIndex = 0
        Me.CheckBoxA1.UseVisualStyleBackColor = False
        '
        'ScannerControl_B_C_D
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(437, 522)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.PanelBC)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScannerControl_B_C_D"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scanner Control"
        Me.PanelBC.ResumeLayout(False)
        Me.PanelBC.PerformLayout()
        Me.PanelA.ResumeLayout(False)
        Me.PanelA.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents CheckBoxBC2 As DMCheckBox
    Public WithEvents ComboBoxBC1 As DMComboBox
    Public WithEvents RadioButtonBC3 As DMRadioButton
    Public WithEvents RadioButtonBC2 As DMRadioButton
    Public WithEvents RadioButtonBC1 As DMRadioButton
    Public WithEvents ComboBoxBC2 As DMComboBox
    Public WithEvents ButtonBC3 As DMButton
    Public WithEvents ButtonBC1 As DMButton
    Public WithEvents LabelBC1 As DMLabel
    Public WithEvents LabelBC2 As DMLabel
    Public WithEvents LabelBC3 As DMLabel
    Public WithEvents Label1 As DMLabel
    Public WithEvents PanelBC As DMPanel
    Public WithEvents PanelA As DMPanel
    Public WithEvents CheckBoxA1 As DMCheckBox
    Public WithEvents LabelBC4 As DMLabel
    Public WithEvents LabelA1 As DMLabel
    Friend WithEvents CheckBoxBC3 As DMCheckBox
    Friend WithEvents CheckBoxA2 As DMCheckBox
    Friend WithEvents CheckBoxBC1 As DMCheckBox
    Friend WithEvents CheckBoxBC4 As DMCheckBox
End Class
