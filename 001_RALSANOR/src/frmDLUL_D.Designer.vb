<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDLUL_D
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents Button3 As DMButton
    Public WithEvents Button4 As DMButton
    Public WithEvents CheckedListBox1 As DMCheckedListBox
    Public WithEvents Button2 As DMButton
    Public WithEvents Button1 As DMButton
    Friend WithEvents DLGroupBox As DMGroupBox
    Public WithEvents DLCheckBox2 As DMCheckBox
    Public WithEvents DLCheckBox1 As DMCheckBox
    Friend WithEvents ULGroupBox As DMGroupBox
    Public WithEvents ULCheckBox1 As DMCheckBox
    Public WithEvents ULCheckBox2 As DMCheckBox
    Public WithEvents Label14 As DMLabel
    Public WithEvents Label13 As DMLabel
    Friend WithEvents DLRadioButton1 As DMRadioButton
    Friend WithEvents DLRadioButton2 As DMRadioButton
    Friend WithEvents ULRadioButton2 As DMRadioButton
    Friend WithEvents ULRadioButton1 As DMRadioButton
    Friend WithEvents DLRadioButton3 As DMRadioButton
    Friend WithEvents ULRadioButton3 As DMRadioButton
    Public WithEvents ProgressBar1 As DMProgressBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Button3 = New DMButton()
        Me.Button4 = New DMButton()
        Me.ProgressBar1 = New DMProgressBar()
        Me.CheckedListBox1 = New DMCheckedListBox()
        Me.Button2 = New DMButton()
        Me.Button1 = New DMButton()
        Me.DLGroupBox = New DMGroupBox()
        Me.DLRadioButton3 = New DMRadioButton()
        Me.DLRadioButton2 = New DMRadioButton()
        Me.DLRadioButton1 = New DMRadioButton()
        Me.DLCheckBox2 = New DMCheckBox()
        Me.DLCheckBox1 = New DMCheckBox()
        Me.ULGroupBox = New DMGroupBox()
        Me.ULRadioButton3 = New DMRadioButton()
        Me.ULRadioButton2 = New DMRadioButton()
        Me.ULRadioButton1 = New DMRadioButton()
        Me.ULCheckBox1 = New DMCheckBox()
        Me.ULCheckBox2 = New DMCheckBox()
        Me.Label14 = New DMLabel()
        Me.Label13 = New DMLabel()
        Me.DLGroupBox.SuspendLayout()
        Me.ULGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button3
        '
        Button3.Location = New Point(317, 274)
        Button3.Name = "Button3"
        Button3.Size = New Size(86, 26)
        Button3.TabIndex = 7
        Button3.Text = "Download"
        Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Button4.DialogResult = DialogResult.Cancel
        Button4.Location = New Point(426, 274)
        Button4.Name = "Button4"
        Button4.Size = New Size(86, 26)
        Button4.TabIndex = 8
        Button4.Text = "Close"
        Button4.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        ProgressBar1.BackColor = SystemColors.ControlDark
        ProgressBar1.Location = New Point(248, 229)
        ProgressBar1.Name = "ProgressBar1"
        ProgressBar1.Size = New Size(255, 23)
        ProgressBar1.Step = 1
        ProgressBar1.Style = ProgressBarStyle.Continuous
        ProgressBar1.TabIndex = 4
        '
        'CheckedListBox1
        '
        CheckedListBox1.CheckOnClick = True
        CheckedListBox1.FormattingEnabled = True
        CheckedListBox1.Items.AddRange(New Object() {"Bank 1", "Bank 2", "Bank 3", "Bank 4", "Bank 5", "Bank 6", "Bank 7", "Bank 8", "Bank 9", "Bank 10"})
        CheckedListBox1.Location = New Point(16, 16)
        CheckedListBox1.Name = "CheckedListBox1"
        CheckedListBox1.Size = New Size(163, 191)
        CheckedListBox1.TabIndex = 1
        '
        'Button2
        '
        Button2.Location = New Point(16, 261)
        Button2.Name = "Button2"
        Button2.Size = New Size(86, 26)
        Button2.TabIndex = 6
        Button2.Text = "Uncheck All"
        Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Button1.Location = New Point(16, 229)
        Button1.Name = "Button1"
        Button1.Size = New Size(86, 26)
        Button1.TabIndex = 5
        Button1.Text = "Check All"
        Button1.UseVisualStyleBackColor = True
        '
        'DLGroupBox
        '
        DLGroupBox.Controls.Add(DLRadioButton3)
        DLGroupBox.Controls.Add(DLRadioButton2)
        DLGroupBox.Controls.Add(DLRadioButton1)
        DLGroupBox.Controls.Add(DLCheckBox2)
        DLGroupBox.Controls.Add(DLCheckBox1)
        DLGroupBox.Location = New Point(199, 16)
        DLGroupBox.Name = "DLGroupBox"
        DLGroupBox.Size = New Size(338, 154)
        DLGroupBox.TabIndex = 2
        DLGroupBox.TabStop = False
        DLGroupBox.Text = "Download From Scanner Options"
        '
        'DLRadioButton3
        '
        DLRadioButton3.AutoSize = True
        DLRadioButton3.BackColor = SystemColors.Control
        DLRadioButton3.Location = New Point(31, 95)
        DLRadioButton3.Name = "DLRadioButton3"
        DLRadioButton3.Size = New Size(247, 20)
        DLRadioButton3.TabIndex = 3
        DLRadioButton3.Text = "Don't Clear Banks Before Downloading"
        DLRadioButton3.UseVisualStyleBackColor = False
        DLRadioButton3.Visible = False
        '
        'DLRadioButton2
        '
        DLRadioButton2.AutoSize = True
        DLRadioButton2.BackColor = SystemColors.Control
        DLRadioButton2.Location = New Point(32, 69)
        DLRadioButton2.Name = "DLRadioButton2"
        DLRadioButton2.Size = New Size(232, 20)
        DLRadioButton2.TabIndex = 2
        DLRadioButton2.Text = "Clear All Banks Before Downloading"
        DLRadioButton2.UseVisualStyleBackColor = False
        DLRadioButton2.Visible = False
        '
        'DLRadioButton1
        '
        DLRadioButton1.AutoSize = True
        DLRadioButton1.BackColor = SystemColors.Control
        DLRadioButton1.Checked = True
        DLRadioButton1.Location = New Point(32, 43)
        DLRadioButton1.Name = "DLRadioButton1"
        DLRadioButton1.Size = New Size(269, 20)
        DLRadioButton1.TabIndex = 1
        DLRadioButton1.TabStop = True
        DLRadioButton1.Text = "Clear Selected Banks Before Downloading"
        DLRadioButton1.UseVisualStyleBackColor = False
        DLRadioButton1.Visible = False
        '
        'DLCheckBox2
        '
        DLCheckBox2.AutoSize = True
        DLCheckBox2.BackColor = SystemColors.Control
        DLCheckBox2.Checked = True
        DLCheckBox2.CheckState = CheckState.Checked
        DLCheckBox2.Location = New Point(6, 121)
        DLCheckBox2.Name = "DLCheckBox2"
        DLCheckBox2.Size = New Size(99, 20)
        DLCheckBox2.TabIndex = 4
        DLCheckBox2.Text = "Get Settings"
        DLCheckBox2.UseVisualStyleBackColor = False
        '
        'DLCheckBox1
        '
        DLCheckBox1.AutoSize = True
        DLCheckBox1.BackColor = SystemColors.Control
        DLCheckBox1.Checked = True
        DLCheckBox1.CheckState = CheckState.Checked
        DLCheckBox1.Location = New Point(6, 22)
        DLCheckBox1.Name = "DLCheckBox1"
        DLCheckBox1.Size = New Size(143, 20)
        DLCheckBox1.TabIndex = 0
        DLCheckBox1.Text = "Get Selected Banks"
        DLCheckBox1.UseVisualStyleBackColor = False
        '
        'ULGroupBox
        '
        ULGroupBox.Controls.Add(ULRadioButton3)
        ULGroupBox.Controls.Add(ULRadioButton2)
        ULGroupBox.Controls.Add(ULRadioButton1)
        ULGroupBox.Controls.Add(ULCheckBox1)
        ULGroupBox.Controls.Add(ULCheckBox2)
        ULGroupBox.Location = New Point(199, 16)
        ULGroupBox.Name = "ULGroupBox"
        ULGroupBox.Size = New Size(338, 154)
        ULGroupBox.TabIndex = 3
        ULGroupBox.TabStop = False
        ULGroupBox.Text = "Upload To Scanner Options"
        '
        'ULRadioButton3
        '
        ULRadioButton3.AutoSize = True
        ULRadioButton3.BackColor = SystemColors.Control
        ULRadioButton3.Location = New Point(32, 95)
        ULRadioButton3.Name = "ULRadioButton3"
        ULRadioButton3.Size = New Size(231, 20)
        ULRadioButton3.TabIndex = 3
        ULRadioButton3.Text = "Don't Clear Banks Before Uploading"
        ULRadioButton3.UseVisualStyleBackColor = False
        ULRadioButton3.Visible = False
        '
        'ULRadioButton2
        '
        ULRadioButton2.AutoSize = True
        ULRadioButton2.BackColor = SystemColors.Control
        ULRadioButton2.Location = New Point(32, 69)
        ULRadioButton2.Name = "ULRadioButton2"
        ULRadioButton2.Size = New Size(216, 20)
        ULRadioButton2.TabIndex = 2
        ULRadioButton2.Text = "Clear All Banks Before Uploading"
        ULRadioButton2.UseVisualStyleBackColor = False
        ULRadioButton2.Visible = False
        '
        'ULRadioButton1
        '
        ULRadioButton1.AutoSize = True
        ULRadioButton1.BackColor = SystemColors.Control
        ULRadioButton1.Checked = True
        ULRadioButton1.Location = New Point(32, 43)
        ULRadioButton1.Name = "ULRadioButton1"
        ULRadioButton1.Size = New Size(253, 20)
        ULRadioButton1.TabIndex = 1
        ULRadioButton1.TabStop = True
        ULRadioButton1.Text = "Clear Selected Banks Before Uploading"
        ULRadioButton1.UseVisualStyleBackColor = False
        ULRadioButton1.Visible = False
        '
        'ULCheckBox1
        '
        ULCheckBox1.AutoSize = True
        ULCheckBox1.BackColor = SystemColors.Control
        ULCheckBox1.Checked = True
        ULCheckBox1.CheckState = CheckState.Checked
        ULCheckBox1.Location = New Point(6, 22)
        ULCheckBox1.Name = "ULCheckBox1"
        ULCheckBox1.Size = New Size(152, 20)
        ULCheckBox1.TabIndex = 0
        ULCheckBox1.Text = "Send Selected Banks"
        ULCheckBox1.UseVisualStyleBackColor = False
        '
        'ULCheckBox2
        '
        ULCheckBox2.AutoSize = True
        ULCheckBox2.BackColor = SystemColors.Control
        ULCheckBox2.Checked = True
        ULCheckBox2.CheckState = CheckState.Checked
        ULCheckBox2.Location = New Point(6, 121)
        ULCheckBox2.Name = "ULCheckBox2"
        ULCheckBox2.Size = New Size(108, 20)
        ULCheckBox2.TabIndex = 4
        ULCheckBox2.Text = "Send Settings"
        ULCheckBox2.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Label14.BorderStyle = BorderStyle.Fixed3D
        Label14.Location = New Point(390, 191)
        Label14.Name = "Label14"
        Label14.Size = New Size(78, 18)
        Label14.TabIndex = 15
        Label14.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Label13.Location = New Point(264, 191)
        Label13.Name = "Label13"
        Label13.Size = New Size(112, 16)
        Label13.TabIndex = 14
        Label13.Text = "Elapsed Time"
        '
        'frmDLUL_D
        '
        AcceptButton = Me.Button3
        AutoScaleMode = AutoScaleMode.None
        AutoScroll = True
        BackColor = SystemColors.Control
        CancelButton = Me.Button4
        ClientSize = New Size(550, 316)
        ControlBox = False
        Controls.Add(Label14)
        Controls.Add(Label13)
        Controls.Add(Button1)
        Controls.Add(Button2)
        Controls.Add(CheckedListBox1)
        Controls.Add(ProgressBar1)
        Controls.Add(Button3)
        Controls.Add(Button4)
        Controls.Add(DLGroupBox)
        Controls.Add(ULGroupBox)
        Font = New Font("Arial", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        FormBorderStyle = FormBorderStyle.FixedSingle
        KeyPreview = True
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmDLUL_D"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Download"
        DLGroupBox.ResumeLayout(False)
        DLGroupBox.PerformLayout()
        ULGroupBox.ResumeLayout(False)
        ULGroupBox.PerformLayout()
        ResumeLayout(False)

    End Sub
End Class
