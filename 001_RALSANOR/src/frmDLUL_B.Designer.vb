Partial Class frmDLUL_B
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

    Public WithEvents Button3 As DMButton
    Public WithEvents Button4 As DMButton
    Public WithEvents Label19 As DMLabel
    Public WithEvents GroupBox1 As DMGroupBox
    Public WithEvents Label8 As DMLabel
    Public WithEvents Label6 As DMLabel
    Public WithEvents Label2 As DMLabel
    Public WithEvents Label12 As DMLabel
    Public WithEvents Label7 As DMLabel
    Public WithEvents Label5 As DMLabel
    Public WithEvents Label1 As DMLabel
    Public WithEvents Label11 As DMLabel
    Public WithEvents Label4 As DMLabel
    Public WithEvents Label3 As DMLabel
    Public WithEvents Label10 As DMLabel
    Public WithEvents Label9 As DMLabel
    Public WithEvents CheckedListBox1 As DMCheckedListBox
    Public WithEvents Button2 As DMButton
    Public WithEvents Button1 As DMButton
    Public WithEvents Label14 As DMLabel
    Public WithEvents Label13 As DMLabel
    Public WithEvents Label18 As DMLabel
    Public WithEvents Label16 As DMLabel
    Public WithEvents Label15 As DMLabel
    Public WithEvents Button5 As DMButton
    Public WithEvents Label20 As DMLabel
    Friend WithEvents DLGroupBox As DMGroupBox
    Public WithEvents DLCheckBox2 As DMCheckBox
    Public WithEvents DLCheckBox1 As DMCheckBox
    Friend WithEvents ULGroupBox As DMGroupBox
    Public WithEvents ULCheckBox1 As DMCheckBox
    Friend WithEvents ULPanel1 As DMPanel
    Public WithEvents ULRadioButton2 As DMRadioButton
    Public WithEvents ULRadioButton1 As DMRadioButton
    Public WithEvents ULCheckBox2 As DMCheckBox
    Friend WithEvents ULPanel2 As DMPanel
    Public WithEvents ULRadioButton6 As DMRadioButton
    Public WithEvents ULRadioButton5 As DMRadioButton
    Public WithEvents ULRadioButton4 As DMRadioButton
    Friend WithEvents ULLineControl1 As LineControl
    Public WithEvents ULRadioButton3 As DMRadioButton
    Friend WithEvents DLPanel1 As DMPanel
    Public WithEvents DLRadioButton2 As DMRadioButton
    Public WithEvents DLRadioButton3 As DMRadioButton
    Public WithEvents DLRadioButton1 As DMRadioButton
    Public WithEvents ProgressBar1 As DMProgressBar

    'Required by the Windows Form Designer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Button3 = New DMButton
        Button4 = New DMButton
        Label19 = New DMLabel
        ProgressBar1 = New DMProgressBar
        GroupBox1 = New DMGroupBox
        Label16 = New DMLabel
        Label15 = New DMLabel
        Label14 = New DMLabel
        Label13 = New DMLabel
        Label10 = New DMLabel
        Label9 = New DMLabel
        Label4 = New DMLabel
        Label3 = New DMLabel
        Label8 = New DMLabel
        Label6 = New DMLabel
        Label2 = New DMLabel
        Label12 = New DMLabel
        Label7 = New DMLabel
        Label5 = New DMLabel
        Label1 = New DMLabel
        Label11 = New DMLabel
        CheckedListBox1 = New DMCheckedListBox
        Button2 = New DMButton
        Button1 = New DMButton
        Label18 = New DMLabel
        Button5 = New DMButton
        Label20 = New DMLabel
        DLGroupBox = New DMGroupBox
        DLPanel1 = New DMPanel
        DLRadioButton2 = New DMRadioButton
        DLRadioButton3 = New DMRadioButton
        DLRadioButton1 = New DMRadioButton
        DLCheckBox2 = New DMCheckBox
        DLCheckBox1 = New DMCheckBox
        ULGroupBox = New DMGroupBox
        ULLineControl1 = New LineControl
        ULCheckBox1 = New DMCheckBox
        ULPanel1 = New DMPanel
        ULRadioButton3 = New DMRadioButton
        ULRadioButton2 = New DMRadioButton
        ULRadioButton1 = New DMRadioButton
        ULCheckBox2 = New DMCheckBox
        ULPanel2 = New DMPanel
        ULRadioButton6 = New DMRadioButton
        ULRadioButton5 = New DMRadioButton
        ULRadioButton4 = New DMRadioButton
        GroupBox1.SuspendLayout()
        DLGroupBox.SuspendLayout()
        DLPanel1.SuspendLayout()
        ULGroupBox.SuspendLayout()
        ULPanel1.SuspendLayout()
        ULPanel2.SuspendLayout()
        SuspendLayout()
        ' 
        ' Button3
        ' 
        Button3.Enabled = False
        Button3.Location = New Point(297, 581)
        Button3.Name = "Button3"
        Button3.Size = New Size(79, 24)
        Button3.TabIndex = 11
        Button3.Text = "Download"
        Button3.UseVisualStyleBackColor = True
        ' 
        ' Button4
        ' 
        Button4.DialogResult = DialogResult.Cancel
        Button4.Location = New Point(410, 581)
        Button4.Name = "Button4"
        Button4.Size = New Size(79, 24)
        Button4.TabIndex = 12
        Button4.Text = "Close"
        Button4.UseVisualStyleBackColor = True
        ' 
        ' Label19
        ' 
        Label19.BackColor = SystemColors.Control
        Label19.Font = New Font("Microsoft Sans Serif", 8.25F)
        Label19.ForeColor = Color.Black
        Label19.ImageAlign = ContentAlignment.MiddleLeft
        Label19.Location = New Point(234, 517)
        Label19.Name = "Label19"
        Label19.Size = New Size(303, 17)
        Label19.TabIndex = 7
        Label19.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' ProgressBar1
        ' 
        ProgressBar1.BackColor = SystemColors.ControlDark
        ProgressBar1.Location = New Point(234, 545)
        ProgressBar1.Name = "ProgressBar1"
        ProgressBar1.Size = New Size(303, 23)
        ProgressBar1.Step = 1
        ProgressBar1.Style = ProgressBarStyle.Continuous
        ProgressBar1.TabIndex = 8
        ' 
        ' GroupBox1
        ' 
        GroupBox1.BackColor = SystemColors.Control
        GroupBox1.Controls.Add(Label16)
        GroupBox1.Controls.Add(Label15)
        GroupBox1.Controls.Add(Label14)
        GroupBox1.Controls.Add(Label13)
        GroupBox1.Controls.Add(Label10)
        GroupBox1.Controls.Add(Label9)
        GroupBox1.Controls.Add(Label4)
        GroupBox1.Controls.Add(Label3)
        GroupBox1.Controls.Add(Label8)
        GroupBox1.Controls.Add(Label6)
        GroupBox1.Controls.Add(Label2)
        GroupBox1.Controls.Add(Label12)
        GroupBox1.Controls.Add(Label7)
        GroupBox1.Controls.Add(Label5)
        GroupBox1.Controls.Add(Label1)
        GroupBox1.Controls.Add(Label11)
        GroupBox1.Location = New Point(234, 247)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(303, 202)
        GroupBox1.TabIndex = 4
        GroupBox1.TabStop = False
        GroupBox1.Text = "Statistics"
        ' 
        ' Label16
        ' 
        Label16.BorderStyle = BorderStyle.Fixed3D
        Label16.Location = New Point(206, 179)
        Label16.Name = "Label16"
        Label16.Size = New Size(78, 15)
        Label16.TabIndex = 15
        Label16.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label15
        ' 
        Label15.Location = New Point(13, 179)
        Label15.Name = "Label15"
        Label15.Size = New Size(159, 13)
        Label15.TabIndex = 14
        Label15.Text = "Upload Errors"
        ' 
        ' Label14
        ' 
        Label14.BorderStyle = BorderStyle.Fixed3D
        Label14.Location = New Point(206, 157)
        Label14.Name = "Label14"
        Label14.Size = New Size(78, 15)
        Label14.TabIndex = 13
        Label14.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label13
        ' 
        Label13.Location = New Point(13, 157)
        Label13.Name = "Label13"
        Label13.Size = New Size(159, 13)
        Label13.TabIndex = 12
        Label13.Text = "Elapsed Time"
        ' 
        ' Label10
        ' 
        Label10.BorderStyle = BorderStyle.Fixed3D
        Label10.Location = New Point(206, 113)
        Label10.Name = "Label10"
        Label10.Size = New Size(78, 15)
        Label10.TabIndex = 9
        Label10.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label9
        ' 
        Label9.Location = New Point(13, 113)
        Label9.Name = "Label9"
        Label9.Size = New Size(159, 13)
        Label9.TabIndex = 8
        Label9.Text = "Scanner Memory Usage"
        ' 
        ' Label4
        ' 
        Label4.BorderStyle = BorderStyle.Fixed3D
        Label4.Location = New Point(206, 47)
        Label4.Name = "Label4"
        Label4.Size = New Size(78, 15)
        Label4.TabIndex = 3
        Label4.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label3
        ' 
        Label3.Location = New Point(13, 47)
        Label3.Name = "Label3"
        Label3.Size = New Size(159, 13)
        Label3.TabIndex = 2
        Label3.Text = "U/L Groups / Sites To Scanner"
        ' 
        ' Label8
        ' 
        Label8.BorderStyle = BorderStyle.Fixed3D
        Label8.Location = New Point(206, 91)
        Label8.Name = "Label8"
        Label8.Size = New Size(78, 15)
        Label8.TabIndex = 7
        Label8.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label6
        ' 
        Label6.BorderStyle = BorderStyle.Fixed3D
        Label6.Location = New Point(206, 69)
        Label6.Name = "Label6"
        Label6.Size = New Size(78, 15)
        Label6.TabIndex = 5
        Label6.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label2
        ' 
        Label2.BorderStyle = BorderStyle.Fixed3D
        Label2.Location = New Point(206, 25)
        Label2.Name = "Label2"
        Label2.Size = New Size(78, 15)
        Label2.TabIndex = 1
        Label2.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label12
        ' 
        Label12.BorderStyle = BorderStyle.Fixed3D
        Label12.Location = New Point(206, 135)
        Label12.Name = "Label12"
        Label12.Size = New Size(78, 15)
        Label12.TabIndex = 11
        Label12.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Label7
        ' 
        Label7.Location = New Point(13, 91)
        Label7.Name = "Label7"
        Label7.Size = New Size(159, 13)
        Label7.TabIndex = 6
        Label7.Text = "U/L Locations To Scanner"
        ' 
        ' Label5
        ' 
        Label5.Location = New Point(13, 69)
        Label5.Name = "Label5"
        Label5.Size = New Size(159, 13)
        Label5.TabIndex = 4
        Label5.Text = "U/L Channels To Scanner"
        ' 
        ' Label1
        ' 
        Label1.Location = New Point(13, 25)
        Label1.Name = "Label1"
        Label1.Size = New Size(159, 13)
        Label1.TabIndex = 0
        Label1.Text = "U/L Systems To Scanner"
        ' 
        ' Label11
        ' 
        Label11.Location = New Point(13, 135)
        Label11.Name = "Label11"
        Label11.Size = New Size(159, 13)
        Label11.TabIndex = 10
        Label11.Text = "Systems In Scanner"
        ' 
        ' CheckedListBox1
        ' 
        CheckedListBox1.CheckOnClick = True
        CheckedListBox1.FormattingEnabled = True
        CheckedListBox1.Location = New Point(12, 30)
        CheckedListBox1.Name = "CheckedListBox1"
        CheckedListBox1.Size = New Size(207, 514)
        CheckedListBox1.TabIndex = 1
        ' 
        ' Button2
        ' 
        Button2.Location = New Point(131, 581)
        Button2.Name = "Button2"
        Button2.Size = New Size(79, 24)
        Button2.TabIndex = 10
        Button2.Text = "Uncheck All"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(18, 581)
        Button1.Name = "Button1"
        Button1.Size = New Size(79, 24)
        Button1.TabIndex = 9
        Button1.Text = "Check All"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Label18
        ' 
        Label18.AutoSize = True
        Label18.Location = New Point(12, 12)
        Label18.Name = "Label18"
        Label18.Size = New Size(130, 14)
        Label18.TabIndex = 0
        Label18.Text = "Systems In The Database"
        ' 
        ' Button5
        ' 
        Button5.BackColor = SystemColors.Control
        Button5.Location = New Point(234, 486)
        Button5.Name = "Button5"
        Button5.Size = New Size(162, 24)
        Button5.TabIndex = 6
        Button5.Text = "View ""Upload Errors.txt"" file"
        Button5.UseVisualStyleBackColor = False
        Button5.Visible = False
        ' 
        ' Label20
        ' 
        Label20.BackColor = SystemColors.Control
        Label20.Font = New Font("Microsoft Sans Serif", 8.25F)
        Label20.ForeColor = Color.Red
        Label20.ImageAlign = ContentAlignment.MiddleLeft
        Label20.Location = New Point(234, 461)
        Label20.Name = "Label20"
        Label20.Size = New Size(303, 17)
        Label20.TabIndex = 5
        Label20.Text = "Upload Errors - View The Log File """"Upload Errors.txt"""""
        Label20.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' DLGroupBox
        ' 
        DLGroupBox.Controls.Add(DLPanel1)
        DLGroupBox.Controls.Add(DLCheckBox2)
        DLGroupBox.Controls.Add(DLCheckBox1)
        DLGroupBox.Location = New Point(234, 12)
        DLGroupBox.Name = "DLGroupBox"
        DLGroupBox.Size = New Size(303, 220)
        DLGroupBox.TabIndex = 2
        DLGroupBox.TabStop = False
        DLGroupBox.Text = "Download From Scanner Options"
        ' 
        ' DLPanel1
        ' 
        DLPanel1.BackColor = SystemColors.Control
        DLPanel1.Controls.Add(DLRadioButton2)
        DLPanel1.Controls.Add(DLRadioButton3)
        DLPanel1.Controls.Add(DLRadioButton1)
        DLPanel1.Location = New Point(26, 41)
        DLPanel1.Name = "DLPanel1"
        DLPanel1.Size = New Size(271, 70)
        DLPanel1.TabIndex = 1
        ' 
        ' DLRadioButton2
        ' 
        DLRadioButton2.AutoSize = True
        DLRadioButton2.BackColor = SystemColors.Control
        DLRadioButton2.Location = New Point(1, 27)
        DLRadioButton2.Name = "DLRadioButton2"
        DLRadioButton2.Size = New Size(214, 18)
        DLRadioButton2.TabIndex = 1
        DLRadioButton2.Text = "Replace Systems With The Same Name"
        DLRadioButton2.UseVisualStyleBackColor = False
        ' 
        ' DLRadioButton3
        ' 
        DLRadioButton3.AutoSize = True
        DLRadioButton3.BackColor = SystemColors.Control
        DLRadioButton3.Location = New Point(1, 50)
        DLRadioButton3.Name = "DLRadioButton3"
        DLRadioButton3.Size = New Size(70, 18)
        DLRadioButton3.TabIndex = 2
        DLRadioButton3.Text = "Add Only"
        DLRadioButton3.UseVisualStyleBackColor = False
        ' 
        ' DLRadioButton1
        ' 
        DLRadioButton1.AutoSize = True
        DLRadioButton1.BackColor = SystemColors.Control
        DLRadioButton1.Checked = True
        DLRadioButton1.Location = New Point(1, 3)
        DLRadioButton1.Name = "DLRadioButton1"
        DLRadioButton1.Size = New Size(187, 18)
        DLRadioButton1.TabIndex = 0
        DLRadioButton1.TabStop = True
        DLRadioButton1.Text = "Delete All Systems Before Getting"
        DLRadioButton1.UseVisualStyleBackColor = False
        ' 
        ' DLCheckBox2
        ' 
        DLCheckBox2.AutoSize = True
        DLCheckBox2.BackColor = SystemColors.Control
        DLCheckBox2.Checked = True
        DLCheckBox2.CheckState = CheckState.Checked
        DLCheckBox2.Location = New Point(6, 121)
        DLCheckBox2.Name = "DLCheckBox2"
        DLCheckBox2.Size = New Size(85, 18)
        DLCheckBox2.TabIndex = 2
        DLCheckBox2.Text = "Get Settings"
        DLCheckBox2.UseVisualStyleBackColor = False
        ' 
        ' DLCheckBox1
        ' 
        DLCheckBox1.AutoSize = True
        DLCheckBox1.BackColor = SystemColors.Control
        DLCheckBox1.Checked = True
        DLCheckBox1.CheckState = CheckState.Checked
        DLCheckBox1.Location = New Point(6, 22)
        DLCheckBox1.Name = "DLCheckBox1"
        DLCheckBox1.Size = New Size(133, 18)
        DLCheckBox1.TabIndex = 0
        DLCheckBox1.Text = "Get Selected Systems"
        DLCheckBox1.UseVisualStyleBackColor = False
        ' 
        ' ULGroupBox
        ' 
        ULGroupBox.Controls.Add(ULLineControl1)
        ULGroupBox.Controls.Add(ULCheckBox1)
        ULGroupBox.Controls.Add(ULPanel1)
        ULGroupBox.Controls.Add(ULCheckBox2)
        ULGroupBox.Controls.Add(ULPanel2)
        ULGroupBox.Location = New Point(234, 12)
        ULGroupBox.Name = "ULGroupBox"
        ULGroupBox.Size = New Size(303, 220)
        ULGroupBox.TabIndex = 3
        ULGroupBox.TabStop = False
        ULGroupBox.Text = "Upload To Scanner Options"
        ' 
        ' ULLineControl1
        ' 
        ULLineControl1.BackColor = Color.Transparent
        ULLineControl1.LineColor = Color.LightGray
        ULLineControl1.Location = New Point(26, 112)
        ULLineControl1.Name = "ULLineControl1"
        ULLineControl1.ShadeColor = Color.White
        ULLineControl1.Size = New Size(200, 3)
        ULLineControl1.TabIndex = 2
        ULLineControl1.TabStop = False
        ' 
        ' ULCheckBox1
        ' 
        ULCheckBox1.AutoSize = True
        ULCheckBox1.BackColor = SystemColors.Control
        ULCheckBox1.Checked = True
        ULCheckBox1.CheckState = CheckState.Checked
        ULCheckBox1.Location = New Point(6, 22)
        ULCheckBox1.Name = "ULCheckBox1"
        ULCheckBox1.Size = New Size(141, 18)
        ULCheckBox1.TabIndex = 0
        ULCheckBox1.Text = "Send Selected Systems"
        ULCheckBox1.UseVisualStyleBackColor = False
        ' 
        ' ULPanel1
        ' 
        ULPanel1.BackColor = SystemColors.Control
        ULPanel1.Controls.Add(ULRadioButton3)
        ULPanel1.Controls.Add(ULRadioButton2)
        ULPanel1.Controls.Add(ULRadioButton1)
        ULPanel1.Location = New Point(26, 41)
        ULPanel1.Name = "ULPanel1"
        ULPanel1.Size = New Size(271, 70)
        ULPanel1.TabIndex = 1
        ' 
        ' ULRadioButton3
        ' 
        ULRadioButton3.AutoSize = True
        ULRadioButton3.BackColor = SystemColors.Control
        ULRadioButton3.Location = New Point(1, 49)
        ULRadioButton3.Name = "ULRadioButton3"
        ULRadioButton3.Size = New Size(70, 18)
        ULRadioButton3.TabIndex = 3
        ULRadioButton3.Text = "Add Only"
        ULRadioButton3.UseVisualStyleBackColor = False
        ' 
        ' ULRadioButton2
        ' 
        ULRadioButton2.AutoSize = True
        ULRadioButton2.BackColor = SystemColors.Control
        ULRadioButton2.Location = New Point(1, 26)
        ULRadioButton2.Name = "ULRadioButton2"
        ULRadioButton2.Size = New Size(214, 18)
        ULRadioButton2.TabIndex = 1
        ULRadioButton2.Text = "Replace Systems With The Same Name"
        ULRadioButton2.UseVisualStyleBackColor = False
        ' 
        ' ULRadioButton1
        ' 
        ULRadioButton1.AutoSize = True
        ULRadioButton1.BackColor = SystemColors.Control
        ULRadioButton1.Checked = True
        ULRadioButton1.Location = New Point(1, 3)
        ULRadioButton1.Name = "ULRadioButton1"
        ULRadioButton1.Size = New Size(192, 18)
        ULRadioButton1.TabIndex = 0
        ULRadioButton1.TabStop = True
        ULRadioButton1.Text = "Delete All Systems Before Sending"
        ULRadioButton1.UseVisualStyleBackColor = False
        ' 
        ' ULCheckBox2
        ' 
        ULCheckBox2.AutoSize = True
        ULCheckBox2.BackColor = SystemColors.Control
        ULCheckBox2.Checked = True
        ULCheckBox2.CheckState = CheckState.Checked
        ULCheckBox2.Location = New Point(7, 195)
        ULCheckBox2.Name = "ULCheckBox2"
        ULCheckBox2.Size = New Size(93, 18)
        ULCheckBox2.TabIndex = 3
        ULCheckBox2.Text = "Send Settings"
        ULCheckBox2.UseVisualStyleBackColor = False
        ' 
        ' ULPanel2
        ' 
        ULPanel2.BackColor = SystemColors.Control
        ULPanel2.Controls.Add(ULRadioButton6)
        ULPanel2.Controls.Add(ULRadioButton5)
        ULPanel2.Controls.Add(ULRadioButton4)
        ULPanel2.Location = New Point(26, 115)
        ULPanel2.Name = "ULPanel2"
        ULPanel2.Size = New Size(271, 70)
        ULPanel2.TabIndex = 2
        ' 
        ' ULRadioButton6
        ' 
        ULRadioButton6.AutoSize = True
        ULRadioButton6.BackColor = SystemColors.Control
        ULRadioButton6.Location = New Point(1, 49)
        ULRadioButton6.Name = "ULRadioButton6"
        ULRadioButton6.Size = New Size(172, 18)
        ULRadioButton6.TabIndex = 2
        ULRadioButton6.Text = "Don't Send SQK && GQK Status"
        ULRadioButton6.UseVisualStyleBackColor = False
        ' 
        ' ULRadioButton5
        ' 
        ULRadioButton5.AutoSize = True
        ULRadioButton5.BackColor = SystemColors.Control
        ULRadioButton5.Location = New Point(1, 27)
        ULRadioButton5.Name = "ULRadioButton5"
        ULRadioButton5.Size = New Size(188, 18)
        ULRadioButton5.TabIndex = 1
        ULRadioButton5.Text = "Send SQKs && GQKs Status All On"
        ULRadioButton5.UseVisualStyleBackColor = False
        ' 
        ' ULRadioButton4
        ' 
        ULRadioButton4.AutoSize = True
        ULRadioButton4.BackColor = SystemColors.Control
        ULRadioButton4.Checked = True
        ULRadioButton4.Location = New Point(1, 3)
        ULRadioButton4.Name = "ULRadioButton4"
        ULRadioButton4.Size = New Size(187, 18)
        ULRadioButton4.TabIndex = 0
        ULRadioButton4.TabStop = True
        ULRadioButton4.Text = "Send SQK && GQK Status Settings"
        ULRadioButton4.UseVisualStyleBackColor = False
        ' 
        ' frmDLUL_B
        ' 
        AcceptButton = Button3
        AutoScaleMode = AutoScaleMode.None
        AutoScroll = True
        BackColor = SystemColors.Control
        CancelButton = Button4
        ClientSize = New Size(551, 617)
        ControlBox = False
        Controls.Add(Label20)
        Controls.Add(Button5)
        Controls.Add(Label18)
        Controls.Add(Button1)
        Controls.Add(Button2)
        Controls.Add(CheckedListBox1)
        Controls.Add(GroupBox1)
        Controls.Add(ProgressBar1)
        Controls.Add(Label19)
        Controls.Add(Button3)
        Controls.Add(Button4)
        Controls.Add(ULGroupBox)
        Controls.Add(DLGroupBox)
        Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedSingle
        KeyPreview = True
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmDLUL_B"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Download"
        GroupBox1.ResumeLayout(False)
        DLGroupBox.ResumeLayout(False)
        DLGroupBox.PerformLayout()
        DLPanel1.ResumeLayout(False)
        DLPanel1.PerformLayout()
        ULGroupBox.ResumeLayout(False)
        ULGroupBox.PerformLayout()
        ULPanel1.ResumeLayout(False)
        ULPanel1.PerformLayout()
        ULPanel2.ResumeLayout(False)
        ULPanel2.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
