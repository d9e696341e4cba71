<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmAudioOption_C
    Inherits BaseForm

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
        Me.Label1 = New DMLabel()
        Me.ComboBox1 = New DMComboBox()
        Me.Label2 = New DMLabel()
        Me.ComboBox2 = New DMComboBox()
        Me.CheckBox1 = New DMCheckBox()
        Me.RadioButton1 = New DMRadioButton()
        Me.RadioButton2 = New DMRadioButton()
        Me.ComboBox3 = New DMComboBox()
        Me.RadioButton3 = New DMRadioButton()
        Me.ComboBox4 = New DMComboBox()
        Me.RadioButton4 = New DMRadioButton()
        Me.ComboBox5 = New DMComboBox()
        Me.RadioButton5 = New DMRadioButton()
        Me.ComboBox6 = New DMComboBox()
        Me.RadioButton6 = New DMRadioButton()
        Me.ComboBox7 = New DMComboBox()
        Me.Button1 = New DMButton()
        Me.Button2 = New DMButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Audio Type"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(120, 13)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Tone"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(120, 49)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(220, 24)
        Me.ComboBox2.TabIndex = 3
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(120, 80)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(160, 20)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Tone Lockout"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(16, 112)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(150, 20)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.Text = "Digital Search"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(16, 142)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton2.TabIndex = 6
        Me.RadioButton2.Text = "NAC"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(170, 139)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(170, 24)
        Me.ComboBox3.TabIndex = 7
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(16, 172)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(130, 20)
        Me.RadioButton3.TabIndex = 8
        Me.RadioButton3.Text = "Color Code"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(170, 169)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(170, 24)
        Me.ComboBox4.TabIndex = 9
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(16, 202)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton4.TabIndex = 10
        Me.RadioButton4.Text = "Area"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(170, 199)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(170, 24)
        Me.ComboBox5.TabIndex = 11
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(16, 232)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(100, 20)
        Me.RadioButton5.TabIndex = 12
        Me.RadioButton5.Text = "RAN"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(170, 229)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(170, 24)
        Me.ComboBox6.TabIndex = 13
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(16, 262)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(130, 20)
        Me.RadioButton6.TabIndex = 14
        Me.RadioButton6.Text = "Common ID"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(170, 259)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(170, 24)
        Me.ComboBox7.TabIndex = 15
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Location = New System.Drawing.Point(90, 300)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 28)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(180, 300)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 28)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FrmAudioOption_C
        '
        Me.AcceptButton = Me.Button1
        Me.CancelButton = Me.Button2
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(360, 340)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.RadioButton4)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.RadioButton5)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.RadioButton6)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAudioOption_C"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Audio Type Option"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Public WithEvents Label1 As DMLabel
    Public WithEvents ComboBox1 As DMComboBox
    Public WithEvents Label2 As DMLabel
    Public WithEvents ComboBox2 As DMComboBox
    Public WithEvents CheckBox1 As DMCheckBox
    Public WithEvents RadioButton1 As DMRadioButton
    Public WithEvents RadioButton2 As DMRadioButton
    Public WithEvents ComboBox3 As DMComboBox
    Public WithEvents RadioButton3 As DMRadioButton
    Public WithEvents ComboBox4 As DMComboBox
    Public WithEvents RadioButton4 As DMRadioButton
    Public WithEvents ComboBox5 As DMComboBox
    Public WithEvents RadioButton5 As DMRadioButton
    Public WithEvents ComboBox6 As DMComboBox
    Public WithEvents RadioButton6 As DMRadioButton
    Public WithEvents ComboBox7 As DMComboBox
    Public WithEvents Button1 As DMButton
    Public WithEvents Button2 As DMButton
End Class
