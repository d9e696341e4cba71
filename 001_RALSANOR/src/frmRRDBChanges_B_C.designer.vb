Partial Class FrmRRDBChanges_B_C
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CheckBox6 = New DMCheckBox()
        Me.Button4 = New DMButton()
        Me.Button7 = New DMButton()
        Me.Button6 = New DMButton()
        Me.Button5 = New DMButton()
        Me.DifferentLablel = New System.Windows.Forms.Label()
        Me.Label7 = New DMLabel()
        Me.MissingPSLabel = New System.Windows.Forms.Label()
        Me.Label5 = New DMLabel()
        Me.MissingRRDBLabel = New System.Windows.Forms.Label()
        Me.Label6 = New DMLabel()
        Me.Button3 = New DMButton()
        Me.Label1 = New DMLabel()
        Me.Label2 = New DMLabel()
        Me.Label3 = New DMLabel()
        Me.CheckBox513 = New DMCheckBox()
        Me.CheckBox512 = New DMCheckBox()
        Me.Button1 = New DMButton()
        Me.Button2 = New DMButton()
        Me.Label4 = New DMLabel()
        Me.CheckBox1 = New DMCheckBox()
        Me.CheckBox5 = New DMCheckBox()
        Me.CheckBox4 = New DMCheckBox()
        Me.Button8 = New DMButton()
        Me.TreeViewCombined = New DropDownTreeView()
        Me.TreeViewRR = New NoSelectTreeView()
        Me.TreeViewPS = New NoSelectTreeView()
        Me.Label8 = New DMLabel()
        Me.DuplicateLabel = New System.Windows.Forms.Label()
        Me.CheckBox514 = New DMCheckBox()
        Me.ComboBox1 = New DMComboBox()
        Me.DmButton1 = New DMButton()
        Me.SuspendLayout()
        '
        'CheckBox6
        '
        Me.CheckBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(545, 599)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(168, 20)
        Me.CheckBox6.TabIndex = 24
        Me.CheckBox6.Text = "Set Skip As The Default "
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(686, 626)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 26)
        Me.Button4.TabIndex = 26
        Me.Button4.Text = "Execute Add"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.Location = New System.Drawing.Point(1097, 626)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(120, 26)
        Me.Button7.TabIndex = 29
        Me.Button7.Text = "Execute All"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Location = New System.Drawing.Point(960, 626)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 26)
        Me.Button6.TabIndex = 28
        Me.Button6.Text = "Execute Replace"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(823, 626)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 26)
        Me.Button5.TabIndex = 27
        Me.Button5.Text = "Execute Delete"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'DifferentLablel
        '
        Me.DifferentLablel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DifferentLablel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.DifferentLablel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DifferentLablel.Location = New System.Drawing.Point(1083, 500)
        Me.DifferentLablel.Name = "DifferentLablel"
        Me.DifferentLablel.Size = New System.Drawing.Size(30, 11)
        Me.DifferentLablel.TabIndex = 15
        Me.DifferentLablel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(1122, 496)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 19)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Differences"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MissingPSLabel
        '
        Me.MissingPSLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MissingPSLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.MissingPSLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MissingPSLabel.Location = New System.Drawing.Point(693, 500)
        Me.MissingPSLabel.Name = "MissingPSLabel"
        Me.MissingPSLabel.Size = New System.Drawing.Size(30, 11)
        Me.MissingPSLabel.TabIndex = 11
        Me.MissingPSLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(728, 496)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 19)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Missing In ProScan"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MissingRRDBLabel
        '
        Me.MissingRRDBLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MissingRRDBLabel.BackColor = System.Drawing.Color.Lavender
        Me.MissingRRDBLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MissingRRDBLabel.Location = New System.Drawing.Point(883, 500)
        Me.MissingRRDBLabel.Name = "MissingRRDBLabel"
        Me.MissingRRDBLabel.Size = New System.Drawing.Size(30, 11)
        Me.MissingRRDBLabel.TabIndex = 13
        Me.MissingRRDBLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(920, 496)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 19)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Missing In the RRDB"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.ForeColor = System.Drawing.Color.Blue
        Me.Button3.Location = New System.Drawing.Point(749, 566)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 26)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Get RR Data"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(366, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ProScan Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(402, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(366, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "RadioReference Data"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(787, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(436, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Differences"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox513
        '
        Me.CheckBox513.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox513.AutoSize = True
        Me.CheckBox513.Location = New System.Drawing.Point(164, 638)
        Me.CheckBox513.Name = "CheckBox513"
        Me.CheckBox513.Size = New System.Drawing.Size(368, 20)
        Me.CheckBox513.TabIndex = 21
        Me.CheckBox513.Text = "Import Only Control Channels on Motorola && P25 Systems "
        Me.CheckBox513.UseVisualStyleBackColor = True
        '
        'CheckBox512
        '
        Me.CheckBox512.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox512.AutoSize = True
        Me.CheckBox512.Location = New System.Drawing.Point(164, 576)
        Me.CheckBox512.Name = "CheckBox512"
        Me.CheckBox512.Size = New System.Drawing.Size(216, 20)
        Me.CheckBox512.TabIndex = 19
        Me.CheckBox512.Text = "Don't Import Encrypted Channels"
        Me.CheckBox512.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(17, 522)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 26)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Expand 2nd Level"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(17, 554)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 26)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Expand 3rd Level"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(165, 517)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(228, 48)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "These options should be set the same" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "as whe" &
    "n imported from the RRDB" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(164, 551)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(340, 20)
        Me.CheckBox1.TabIndex = 18
        Me.CheckBox1.Text = "Channel Tags - Show Description Instead Of Alpha Tag"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Location = New System.Drawing.Point(545, 572)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(185, 20)
        Me.CheckBox5.TabIndex = 23
        Me.CheckBox5.Text = "Vertical Scroll Bars In Sync"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(545, 535)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(207, 36)
        Me.CheckBox4.TabIndex = 22
        Me.CheckBox4.Text = "Show Only The Groups && Sites" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Previously Added or Imp" &
    "orted"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button8.Location = New System.Drawing.Point(17, 610)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(130, 53)
        Me.Button8.TabIndex = 8
        Me.Button8.Text = "Debug Trees To Files"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'TreeViewCombined
        '
        Me.TreeViewCombined.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeViewCombined.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewCombined.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TreeViewCombined.DifferentColor = System.Drawing.Color.Empty
        Me.TreeViewCombined.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TreeViewCombined.Indent = 20
        Me.TreeViewCombined.Location = New System.Drawing.Point(788, 36)
        Me.TreeViewCombined.MissingPSColor = System.Drawing.Color.Empty
        Me.TreeViewCombined.MissingRRDBColor = System.Drawing.Color.Empty
        Me.TreeViewCombined.Name = "TreeViewCombined"
        Me.TreeViewCombined.ScrollSync = False
        Me.TreeViewCombined.Size = New System.Drawing.Size(429, 458)
        Me.TreeViewCombined.TabIndex = 5
        '
        'TreeViewRR
        '
        Me.TreeViewRR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TreeViewRR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewRR.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TreeViewRR.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TreeViewRR.DuplicateColor = System.Drawing.Color.Empty
        Me.TreeViewRR.Indent = 20
        Me.TreeViewRR.Location = New System.Drawing.Point(402, 36)
        Me.TreeViewRR.Name = "TreeViewRR"
        Me.TreeViewRR.ScrollSync = False
        Me.TreeViewRR.Size = New System.Drawing.Size(366, 458)
        Me.TreeViewRR.TabIndex = 3
        '
        'TreeViewPS
        '
        Me.TreeViewPS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TreeViewPS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewPS.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TreeViewPS.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TreeViewPS.DuplicateColor = System.Drawing.Color.Empty
        Me.TreeViewPS.Indent = 20
        Me.TreeViewPS.Location = New System.Drawing.Point(16, 36)
        Me.TreeViewPS.Name = "TreeViewPS"
        Me.TreeViewPS.ScrollSync = False
        Me.TreeViewPS.Size = New System.Drawing.Size(366, 458)
        Me.TreeViewPS.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(432, 496)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(245, 19)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Duplicate Channel In ProScan or RRDB"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DuplicateLabel
        '
        Me.DuplicateLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DuplicateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.DuplicateLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DuplicateLabel.Location = New System.Drawing.Point(397, 500)
        Me.DuplicateLabel.Name = "DuplicateLabel"
        Me.DuplicateLabel.Size = New System.Drawing.Size(30, 11)
        Me.DuplicateLabel.TabIndex = 9
        Me.DuplicateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox514
        '
        Me.CheckBox514.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox514.AutoSize = True
        Me.CheckBox514.Location = New System.Drawing.Point(164, 599)
        Me.CheckBox514.Name = "CheckBox514"
        Me.CheckBox514.Size = New System.Drawing.Size(232, 36)
        Me.CheckBox514.TabIndex = 20
        Me.CheckBox514.Text = "Don't Import Groups / Sites Without" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Channels or Frequencies" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CheckBox514.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Normal", "Test File"})
        Me.ComboBox1.Location = New System.Drawing.Point(749, 597)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(130, 24)
        Me.ComboBox1.TabIndex = 30
        '
        'DmButton1
        '
        Me.DmButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DmButton1.Location = New System.Drawing.Point(545, 626)
        Me.DmButton1.Name = "DmButton1"
        Me.DmButton1.Size = New System.Drawing.Size(77, 26)
        Me.DmButton1.TabIndex = 31
        Me.DmButton1.Text = "Test"
        Me.DmButton1.UseVisualStyleBackColor = True
        '
        'FrmRRDBChanges_B_C
        '
        Me.AcceptButton = Me.Button3
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1235, 664)
        Me.Controls.Add(Me.DmButton1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.CheckBox514)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.DuplicateLabel)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.MissingRRDBLabel)
        Me.Controls.Add(Me.DifferentLablel)
        Me.Controls.Add(Me.MissingPSLabel)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckBox513)
        Me.Controls.Add(Me.CheckBox512)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.TreeViewCombined)
        Me.Controls.Add(Me.TreeViewRR)
        Me.Controls.Add(Me.TreeViewPS)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 500)
        Me.Name = "FrmRRDBChanges_B_C"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RRDB Differences"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents TreeViewPS As NoSelectTreeView
    Public WithEvents TreeViewRR As NoSelectTreeView
    Public WithEvents TreeViewCombined As DropDownTreeView
    Friend WithEvents CheckBox6 As DMCheckBox
    Friend WithEvents Button4 As DMButton
    Friend WithEvents Button7 As DMButton
    Friend WithEvents Button6 As DMButton
    Friend WithEvents Button5 As DMButton
    Public WithEvents DifferentLablel As System.Windows.Forms.Label
    Public WithEvents Label7 As DMLabel
    Public WithEvents MissingPSLabel As System.Windows.Forms.Label
    Public WithEvents Label5 As DMLabel
    Public WithEvents MissingRRDBLabel As System.Windows.Forms.Label
    Public WithEvents Label6 As DMLabel
    Friend WithEvents Button3 As DMButton
    Friend WithEvents Label1 As DMLabel
    Friend WithEvents Label2 As DMLabel
    Friend WithEvents Label3 As DMLabel
    Friend WithEvents CheckBox513 As DMCheckBox
End Class
