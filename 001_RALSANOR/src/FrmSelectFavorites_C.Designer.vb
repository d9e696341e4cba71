Partial Public Class FrmSelectFavorites_C
	Inherits BaseForm

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Public WithEvents Button1 As DMButton
	Public WithEvents Button2 As DMButton
	Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
	Friend WithEvents Label1 As DMLabel
	Friend WithEvents CheckBox1 As DMCheckBox
	Public WithEvents Button3 As DMButton
	Friend WithEvents CheckBox2 As DMCheckBox
	Friend WithEvents CheckBox3 As DMCheckBox
	Friend WithEvents CheckBox4 As DMCheckBox
    Public WithEvents Button4 As DMButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Button4 = New DMButton()
        Button1 = New DMButton()
        Button2 = New DMButton()
        TreeView1 = New DMTreeView()
        Label1 = New DMLabel()
        CheckBox1 = New DMCheckBox()
        Button3 = New DMButton()
        CheckBox2 = New DMCheckBox()
        CheckBox3 = New DMCheckBox()
        CheckBox4 = New DMCheckBox()
        SuspendLayout()
        ' 
        ' Button4
        ' 
        Button4.DialogResult = DialogResult.OK
        Button4.Location = New Point(441, 451)
        Button4.Name = "Button4"
        Button4.Size = New Size(75, 26)
        Button4.TabIndex = 10
        Button4.Text = "OK"
        Button4.UseVisualStyleBackColor = True
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(16, 308)
        Button1.Name = "Button1"
        Button1.Size = New Size(90, 26)
        Button1.TabIndex = 2
        Button1.Text = "Check All"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Button2
        ' 
        Button2.Location = New Point(122, 308)
        Button2.Name = "Button2"
        Button2.Size = New Size(108, 26)
        Button2.TabIndex = 3
        Button2.Text = "Uncheck All"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' TreeView1
        ' 
        TreeView1.CheckBoxes = True
        TreeView1.Location = New Point(16, 36)
        TreeView1.Name = "TreeView1"
        TreeView1.ShowPlusMinus = False
        TreeView1.ShowRootLines = False
        TreeView1.Size = New Size(500, 260)
        TreeView1.TabIndex = 1
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(16, 16)
        Label1.Name = "Label1"
        Label1.Size = New Size(60, 16)
        Label1.TabIndex = 0
        Label1.Text = "Favorites"
        ' 
        ' CheckBox1
        ' 
        CheckBox1.AutoSize = True
        CheckBox1.BackColor = SystemColors.Control
        CheckBox1.Location = New Point(16, 350)
        CheckBox1.Name = "CheckBox1"
        CheckBox1.Size = New Size(240, 20)
        CheckBox1.TabIndex = 4
        CheckBox1.Text = "Erase Favorites Lists In The Scanner"
        CheckBox1.UseVisualStyleBackColor = False
        ' 
        ' Button3
        ' 
        Button3.DialogResult = DialogResult.Cancel
        Button3.Location = New Point(441, 413)
        Button3.Name = "Button3"
        Button3.Size = New Size(75, 26)
        Button3.TabIndex = 9
        Button3.Text = "Cancel"
        Button3.UseVisualStyleBackColor = True
        ' 
        ' CheckBox2
        ' 
        CheckBox2.AutoSize = True
        CheckBox2.BackColor = SystemColors.Control
        CheckBox2.Location = New Point(16, 380)
        CheckBox2.Name = "CheckBox2"
        CheckBox2.Size = New Size(341, 20)
        CheckBox2.TabIndex = 5
        CheckBox2.Text = "Turn On Service Types Used In The Selected Favorites"
        CheckBox2.UseVisualStyleBackColor = False
        ' 
        ' CheckBox3
        ' 
        CheckBox3.AutoSize = True
        CheckBox3.BackColor = SystemColors.Control
        CheckBox3.Location = New Point(16, 410)
        CheckBox3.Name = "CheckBox3"
        CheckBox3.Size = New Size(410, 20)
        CheckBox3.TabIndex = 6
        CheckBox3.Text = "Turn On Favorites List Quick Keys Used In The Selected Favorites"
        CheckBox3.UseVisualStyleBackColor = False
        ' 
        ' CheckBox4
        ' 
        CheckBox4.AutoSize = True
        CheckBox4.BackColor = SystemColors.Control
        CheckBox4.Location = New Point(16, 440)
        CheckBox4.Name = "CheckBox4"
        CheckBox4.Size = New Size(386, 36)
        CheckBox4.TabIndex = 7
        CheckBox4.Text = "Turn On All System, Dept., && Site Quick Keys In The Scanner" & vbCrLf & " Ignore the Quick Key Status tabs"
        CheckBox4.UseVisualStyleBackColor = False
        ' 
        ' FrmSelectFavorites_C
        ' 
        AcceptButton = Button4
        AutoScaleMode = AutoScaleMode.None
        CancelButton = Button3
        ClientSize = New Size(532, 490)
        ControlBox = False
        Controls.Add(CheckBox4)
        Controls.Add(CheckBox3)
        Controls.Add(CheckBox2)
        Controls.Add(Button3)
        Controls.Add(CheckBox1)
        Controls.Add(Label1)
        Controls.Add(TreeView1)
        Controls.Add(Button1)
        Controls.Add(Button2)
        Controls.Add(Button4)
        Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        MinimizeBox = False
        Name = "FrmSelectFavorites_C"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Select Favorites"
        ResumeLayout(False)
        PerformLayout()
    End Sub
End Class
