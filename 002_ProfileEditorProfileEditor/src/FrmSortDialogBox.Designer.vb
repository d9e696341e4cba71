<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSortDialogBox
    Inherits BaseForm

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.groupBox3 = New DMGroupBox()
        Me.comboBox3 = New DMComboBox()
        Me.radioButton5 = New DMRadioButton()
        Me.RadioButton_Ascending3 = New DMRadioButton()
        Me.button2 = New DMButton()
        Me.button1 = New DMButton()
        Me.groupBox2 = New DMGroupBox()
        Me.comboBox2 = New DMComboBox()
        Me.radioButton3 = New DMRadioButton()
        Me.RadioButton_Ascending2 = New DMRadioButton()
        Me.groupBox1 = New DMGroupBox()
        Me.comboBox1 = New DMComboBox()
        Me.radioButton2 = New DMRadioButton()
        Me.RadioButton_Ascending1 = New DMRadioButton()
        Me.groupBox3.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupBox3
        '
        Me.groupBox3.Controls.Add(Me.comboBox3)
        Me.groupBox3.Controls.Add(Me.radioButton5)
        Me.groupBox3.Controls.Add(Me.RadioButton_Ascending3)
        Me.groupBox3.Location = New System.Drawing.Point(16, 269)
        Me.groupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.groupBox3.Name = "groupBox3"
        Me.groupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.groupBox3.Size = New System.Drawing.Size(315, 119)
        Me.groupBox3.TabIndex = 2
        Me.groupBox3.TabStop = False
        Me.groupBox3.Text = "3rd Key"
        '
        'comboBox3
        '
        Me.comboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox3.Enabled = False
        Me.comboBox3.FormattingEnabled = True
        Me.comboBox3.Location = New System.Drawing.Point(8, 38)
        Me.comboBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.comboBox3.Name = "comboBox3"
        Me.comboBox3.Size = New System.Drawing.Size(140, 24)
        Me.comboBox3.TabIndex = 0
        '
        'radioButton5
        '
        Me.radioButton5.AutoSize = True
        Me.radioButton5.Location = New System.Drawing.Point(186, 69)
        Me.radioButton5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.radioButton5.Name = "radioButton5"
        Me.radioButton5.Size = New System.Drawing.Size(93, 20)
        Me.radioButton5.TabIndex = 2
        Me.radioButton5.Text = "Descending"
        Me.radioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton_Ascending3
        '
        Me.RadioButton_Ascending3.AutoSize = True
        Me.RadioButton_Ascending3.Checked = True
        Me.RadioButton_Ascending3.Location = New System.Drawing.Point(186, 38)
        Me.RadioButton_Ascending3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton_Ascending3.Name = "RadioButton_Ascending3"
        Me.RadioButton_Ascending3.Size = New System.Drawing.Size(86, 20)
        Me.RadioButton_Ascending3.TabIndex = 1
        Me.RadioButton_Ascending3.TabStop = True
        Me.RadioButton_Ascending3.Text = "Ascending"
        Me.RadioButton_Ascending3.UseVisualStyleBackColor = True
        '
        'button2
        '
        Me.button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.button2.Location = New System.Drawing.Point(346, 88)
        Me.button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(87, 28)
        Me.button2.TabIndex = 4
        Me.button2.Text = "Cancel"
        Me.button2.UseVisualStyleBackColor = True
        '
        'button1
        '
        Me.button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.button1.Location = New System.Drawing.Point(346, 48)
        Me.button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(87, 28)
        Me.button1.TabIndex = 3
        Me.button1.Text = "OK"
        Me.button1.UseVisualStyleBackColor = True
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.comboBox2)
        Me.groupBox2.Controls.Add(Me.radioButton3)
        Me.groupBox2.Controls.Add(Me.RadioButton_Ascending2)
        Me.groupBox2.Location = New System.Drawing.Point(16, 143)
        Me.groupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.groupBox2.Size = New System.Drawing.Size(315, 119)
        Me.groupBox2.TabIndex = 1
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "2nd Key"
        '
        'comboBox2
        '
        Me.comboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox2.Enabled = False
        Me.comboBox2.FormattingEnabled = True
        Me.comboBox2.Location = New System.Drawing.Point(8, 38)
        Me.comboBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.comboBox2.Name = "comboBox2"
        Me.comboBox2.Size = New System.Drawing.Size(140, 24)
        Me.comboBox2.TabIndex = 0
        '
        'radioButton3
        '
        Me.radioButton3.AutoSize = True
        Me.radioButton3.Location = New System.Drawing.Point(186, 69)
        Me.radioButton3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.radioButton3.Name = "radioButton3"
        Me.radioButton3.Size = New System.Drawing.Size(93, 20)
        Me.radioButton3.TabIndex = 2
        Me.radioButton3.Text = "Descending"
        Me.radioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton_Ascending2
        '
        Me.RadioButton_Ascending2.AutoSize = True
        Me.RadioButton_Ascending2.Checked = True
        Me.RadioButton_Ascending2.Location = New System.Drawing.Point(186, 38)
        Me.RadioButton_Ascending2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton_Ascending2.Name = "RadioButton_Ascending2"
        Me.RadioButton_Ascending2.Size = New System.Drawing.Size(86, 20)
        Me.RadioButton_Ascending2.TabIndex = 1
        Me.RadioButton_Ascending2.TabStop = True
        Me.RadioButton_Ascending2.Text = "Ascending"
        Me.RadioButton_Ascending2.UseVisualStyleBackColor = True
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.comboBox1)
        Me.groupBox1.Controls.Add(Me.radioButton2)
        Me.groupBox1.Controls.Add(Me.RadioButton_Ascending1)
        Me.groupBox1.Location = New System.Drawing.Point(16, 16)
        Me.groupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.groupBox1.Size = New System.Drawing.Size(315, 119)
        Me.groupBox1.TabIndex = 0
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "1st Key"
        '
        'comboBox1
        '
        Me.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox1.Enabled = False
        Me.comboBox1.FormattingEnabled = True
        Me.comboBox1.Location = New System.Drawing.Point(8, 38)
        Me.comboBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(140, 24)
        Me.comboBox1.TabIndex = 0
        '
        'radioButton2
        '
        Me.radioButton2.AutoSize = True
        Me.radioButton2.Location = New System.Drawing.Point(186, 69)
        Me.radioButton2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.radioButton2.Name = "radioButton2"
        Me.radioButton2.Size = New System.Drawing.Size(93, 20)
        Me.radioButton2.TabIndex = 2
        Me.radioButton2.Text = "Descending"
        Me.radioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton_Ascending1
        '
        Me.RadioButton_Ascending1.AutoSize = True
        Me.RadioButton_Ascending1.Checked = True
        Me.RadioButton_Ascending1.Location = New System.Drawing.Point(186, 38)
        Me.RadioButton_Ascending1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton_Ascending1.Name = "RadioButton_Ascending1"
        Me.RadioButton_Ascending1.Size = New System.Drawing.Size(86, 20)
        Me.RadioButton_Ascending1.TabIndex = 1
        Me.RadioButton_Ascending1.TabStop = True
        Me.RadioButton_Ascending1.Text = "Ascending"
        Me.RadioButton_Ascending1.UseVisualStyleBackColor = True
        '
        'FrmSortDialogBox
        '
        Me.AcceptButton = Me.button1
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.button2
        Me.ClientSize = New System.Drawing.Size(447, 410)
        Me.ControlBox = False
        Me.Controls.Add(Me.groupBox3)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.groupBox2)
        Me.Controls.Add(Me.groupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSortDialogBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sort"
        Me.groupBox3.ResumeLayout(False)
        Me.groupBox3.PerformLayout()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents groupBox3 As DMGroupBox
    Private WithEvents comboBox3 As DMComboBox
    Private WithEvents radioButton5 As DMRadioButton
    Private WithEvents RadioButton_Ascending3 As DMRadioButton
    Private WithEvents button2 As DMButton
    Private WithEvents button1 As DMButton
    Private WithEvents groupBox2 As DMGroupBox
    Private WithEvents comboBox2 As DMComboBox
    Private WithEvents radioButton3 As DMRadioButton
    Private WithEvents RadioButton_Ascending2 As DMRadioButton
    Private WithEvents groupBox1 As DMGroupBox
    Private WithEvents comboBox1 As DMComboBox
    Private WithEvents radioButton2 As DMRadioButton
    Private WithEvents RadioButton_Ascending1 As DMRadioButton
End Class
