<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmViewFrequenciesList
	''' <summary>
	''' Required designer variable.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Clean up any resources being used.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(disposing As Boolean)
		Try
			If disposing AndAlso (components IsNot Nothing) Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

#Region "Windows Form Designer generated code"

	''' <summary>
	''' Required method for Designer support - do not modify
	''' the contents of this method with the code editor.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.splitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.listBox_Frequencies = New DMListBox()
		Me.groupBox2 = New DMGroupBox()
		Me.button_RemoveSelected = New DMButton()
		Me.button_RemoveAll = New DMButton()
		Me.button_OK = New DMButton()
		Me.button_Cancel = New DMButton()
		Me.groupBox1 = New DMGroupBox()
		Me.button_Add = New DMButton()
		Me.TextBox_Frequency = New DMTextBox()
		CType(Me.splitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.splitContainer1.Panel1.SuspendLayout()
		Me.splitContainer1.Panel2.SuspendLayout()
		Me.splitContainer1.SuspendLayout()
		Me.groupBox2.SuspendLayout()
		Me.groupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'splitContainer1
		'
		Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.splitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
		Me.splitContainer1.Location = New System.Drawing.Point(0, 0)
		Me.splitContainer1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.splitContainer1.Name = "splitContainer1"
		'
		'splitContainer1.Panel1
		'
		Me.splitContainer1.Panel1.Controls.Add(Me.listBox_Frequencies)
		'
		'splitContainer1.Panel2
		'
		Me.splitContainer1.Panel2.Controls.Add(Me.groupBox2)
		Me.splitContainer1.Panel2.Controls.Add(Me.button_OK)
		Me.splitContainer1.Panel2.Controls.Add(Me.button_Cancel)
		Me.splitContainer1.Panel2.Controls.Add(Me.groupBox1)
		Me.splitContainer1.Size = New System.Drawing.Size(684, 413)
		Me.splitContainer1.SplitterDistance = 474
		Me.splitContainer1.SplitterWidth = 5
		Me.splitContainer1.TabIndex = 1
		'
		'listBox_Frequencies
		'
		Me.listBox_Frequencies.Dock = System.Windows.Forms.DockStyle.Fill
		Me.listBox_Frequencies.FormattingEnabled = True
		Me.listBox_Frequencies.ItemHeight = 16
		Me.listBox_Frequencies.Location = New System.Drawing.Point(0, 0)
		Me.listBox_Frequencies.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.listBox_Frequencies.MultiColumn = True
		Me.listBox_Frequencies.Name = "listBox_Frequencies"
		Me.listBox_Frequencies.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
		Me.listBox_Frequencies.Size = New System.Drawing.Size(474, 413)
		Me.listBox_Frequencies.TabIndex = 0
		'
		'groupBox2
		'
		Me.groupBox2.Controls.Add(Me.button_RemoveSelected)
		Me.groupBox2.Controls.Add(Me.button_RemoveAll)
		Me.groupBox2.Location = New System.Drawing.Point(17, 141)
		Me.groupBox2.Name = "groupBox2"
		Me.groupBox2.Size = New System.Drawing.Size(162, 120)
		Me.groupBox2.TabIndex = 1
		Me.groupBox2.TabStop = False
		Me.groupBox2.Text = "Remove Frequency"
		'
		'button_RemoveSelected
		'
		Me.button_RemoveSelected.Location = New System.Drawing.Point(18, 70)
		Me.button_RemoveSelected.Name = "button_RemoveSelected"
		Me.button_RemoveSelected.Size = New System.Drawing.Size(127, 28)
		Me.button_RemoveSelected.TabIndex = 1
		Me.button_RemoveSelected.Text = "Remove Selected"
		Me.button_RemoveSelected.UseVisualStyleBackColor = True
		'
		'button_RemoveAll
		'
		Me.button_RemoveAll.Location = New System.Drawing.Point(18, 31)
		Me.button_RemoveAll.Name = "button_RemoveAll"
		Me.button_RemoveAll.Size = New System.Drawing.Size(127, 28)
		Me.button_RemoveAll.TabIndex = 0
		Me.button_RemoveAll.Text = "Remove All"
		Me.button_RemoveAll.UseVisualStyleBackColor = True
		'
		'button_OK
		'
		Me.button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.button_OK.Location = New System.Drawing.Point(23, 369)
		Me.button_OK.Name = "button_OK"
		Me.button_OK.Size = New System.Drawing.Size(75, 28)
		Me.button_OK.TabIndex = 2
		Me.button_OK.Text = "OK"
		Me.button_OK.UseVisualStyleBackColor = True
		'
		'button_Cancel
		'
		Me.button_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.button_Cancel.Location = New System.Drawing.Point(110, 369)
		Me.button_Cancel.Name = "button_Cancel"
		Me.button_Cancel.Size = New System.Drawing.Size(75, 28)
		Me.button_Cancel.TabIndex = 3
		Me.button_Cancel.Text = "Cancel"
		Me.button_Cancel.UseVisualStyleBackColor = True
		'
		'groupBox1
		'
		Me.groupBox1.Controls.Add(Me.button_Add)
		Me.groupBox1.Controls.Add(Me.TextBox_Frequency)
		Me.groupBox1.Location = New System.Drawing.Point(17, 17)
		Me.groupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.groupBox1.Name = "groupBox1"
		Me.groupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.groupBox1.Size = New System.Drawing.Size(162, 116)
		Me.groupBox1.TabIndex = 0
		Me.groupBox1.TabStop = False
		Me.groupBox1.Text = "Enter Frequency"
		'
		'button_Add
		'
		Me.button_Add.Location = New System.Drawing.Point(44, 77)
		Me.button_Add.Name = "button_Add"
		Me.button_Add.Size = New System.Drawing.Size(75, 28)
		Me.button_Add.TabIndex = 1
		Me.button_Add.Text = "Add"
		Me.button_Add.UseVisualStyleBackColor = True
		'
		'TextBox_Frequency
		'
		Me.TextBox_Frequency.Location = New System.Drawing.Point(26, 32)
		Me.TextBox_Frequency.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.TextBox_Frequency.MaxLength = 11
		Me.TextBox_Frequency.Name = "TextBox_Frequency"
		Me.TextBox_Frequency.Size = New System.Drawing.Size(114, 22)
		Me.TextBox_Frequency.TabIndex = 0
		'
		'FrmViewFrequenciesList
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.CancelButton = Me.button_Cancel
		Me.ClientSize = New System.Drawing.Size(684, 413)
		Me.ControlBox = False
		Me.Controls.Add(Me.splitContainer1)
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmViewFrequenciesList"
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Intermediate Frequency Exchange"
		Me.splitContainer1.Panel1.ResumeLayout(False)
		Me.splitContainer1.Panel2.ResumeLayout(False)
		CType(Me.splitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.splitContainer1.ResumeLayout(False)
		Me.groupBox2.ResumeLayout(False)
		Me.groupBox1.ResumeLayout(False)
		Me.groupBox1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

#End Region

	Private WithEvents splitContainer1 As System.Windows.Forms.SplitContainer
	Private WithEvents listBox_Frequencies As DMListBox
	Private WithEvents groupBox2 As DMGroupBox
	Private WithEvents button_RemoveSelected As DMButton
	Private WithEvents button_RemoveAll As DMButton
	Private WithEvents button_OK As DMButton
	Private WithEvents button_Cancel As DMButton
	Private WithEvents groupBox1 As DMGroupBox
	Private WithEvents button_Add As DMButton
	Private WithEvents TextBox_Frequency As DMTextBox
End Class
