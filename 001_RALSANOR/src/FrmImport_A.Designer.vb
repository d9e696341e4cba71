Partial Class FrmImport_A
    Inherits BaseForm

    Private components As System.ComponentModel.IContainer

    Public WithEvents CheckBox4 As DMCheckBox
    Public WithEvents CheckBox1 As DMCheckBox
    Public WithEvents CheckBox2 As DMCheckBox
    Public WithEvents Button2 As DMButton
    Public WithEvents Button1 As DMButton
    Public WithEvents TextBox1 As DMTextBox
    Public WithEvents TextBox2 As DMTextBox
    Public WithEvents TextBox7 As DMTextBox
    Public WithEvents CheckBox5 As DMCheckBox
    Public WithEvents CheckBox3 As DMCheckBox
    Public WithEvents TextBox5 As DMTextBox
    Public WithEvents TextBox4 As DMTextBox
    Public WithEvents TextBox3 As DMTextBox
    Public WithEvents TextBox8 As DMTextBox
    Public WithEvents TextBox6 As DMTextBox
    Public WithEvents Label1 As DMLabel
    Public WithEvents Label3 As DMLabel
    Public WithEvents Label4 As DMLabel
    Public WithEvents Label7 As DMLabel
    Public WithEvents Label6 As DMLabel
    Public WithEvents Label5 As DMLabel
    Public WithEvents Label10 As DMLabel
    Public WithEvents Label9 As DMLabel
    Public WithEvents Label8 As DMLabel
    Public WithEvents Label2 As DMLabel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CheckBox1 = New DMCheckBox()
        Me.CheckBox2 = New DMCheckBox()
        Me.CheckBox5 = New DMCheckBox()
        Me.CheckBox3 = New DMCheckBox()
        Me.Button2 = New DMButton()
        Me.Button1 = New DMButton()
        Me.TextBox1 = New DMTextBox()
        Me.Label3 = New DMLabel()
        Me.TextBox2 = New DMTextBox()
        Me.Label4 = New DMLabel()
        Me.TextBox5 = New DMTextBox()
        Me.TextBox4 = New DMTextBox()
        Me.TextBox3 = New DMTextBox()
        Me.Label7 = New DMLabel()
        Me.Label6 = New DMLabel()
        Me.Label5 = New DMLabel()
        Me.TextBox8 = New DMTextBox()
        Me.TextBox7 = New DMTextBox()
        Me.TextBox6 = New DMTextBox()
        Me.Label10 = New DMLabel()
        Me.Label9 = New DMLabel()
        Me.Label8 = New DMLabel()
        Me.Label1 = New DMLabel()
        Me.Label2 = New DMLabel()
        Me.CheckBox4 = New DMCheckBox()
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(24, 52)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(112, 16)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "Channels"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(24, 80)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(112, 16)
        Me.CheckBox2.TabIndex = 7
        Me.CheckBox2.Text = "Scan Banks"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(24, 164)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(112, 16)
        Me.CheckBox5.TabIndex = 22
        Me.CheckBox5.Text = "Trunk List"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(24, 108)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(112, 16)
        Me.CheckBox3.TabIndex = 8
        Me.CheckBox3.Text = "Search Banks"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(370, 191)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 24)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(250, 191)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 24)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(251, 50)
        Me.TextBox1.MaxLength = 4
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(32, 20)
        Me.TextBox1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(154, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Starting Channel"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(391, 50)
        Me.TextBox2.MaxLength = 4
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(32, 20)
        Me.TextBox2.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(294, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Ending Channel"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox5
        '
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(385, 134)
        Me.TextBox5.MaxLength = 2
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(24, 20)
        Me.TextBox5.TabIndex = 15
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(325, 134)
        Me.TextBox4.MaxLength = 2
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(24, 20)
        Me.TextBox4.TabIndex = 13
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(267, 134)
        Me.TextBox3.MaxLength = 2
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(24, 20)
        Me.TextBox3.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(356, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Item"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(296, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "List"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(154, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Starting Trunk Bank"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox8
        '
        Me.TextBox8.Enabled = False
        Me.TextBox8.Location = New System.Drawing.Point(645, 134)
        Me.TextBox8.MaxLength = 2
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(24, 20)
        Me.TextBox8.TabIndex = 21
        '
        'TextBox7
        '
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(585, 134)
        Me.TextBox7.MaxLength = 2
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(24, 20)
        Me.TextBox7.TabIndex = 19
        '
        'TextBox6
        '
        Me.TextBox6.Enabled = False
        Me.TextBox6.Location = New System.Drawing.Point(527, 134)
        Me.TextBox6.MaxLength = 2
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(24, 20)
        Me.TextBox6.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(614, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 16)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Item"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(556, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "List"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(422, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Ending Trunk Bank"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(80, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(532, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(24, 136)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(129, 16)
        Me.CheckBox4.TabIndex = 9
        Me.CheckBox4.Text = "Trunk Bank Settings"
        '
        'FrmImport_A
        '
        Me.AcceptButton = Me.Button2
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(686, 230)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImport_A"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
