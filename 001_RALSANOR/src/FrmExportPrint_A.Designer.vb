Partial Class FrmExportPrint_A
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

    Private components As System.ComponentModel.IContainer

    Public WithEvents CheckBox5 As DMCheckBox
    Public WithEvents Button3 As DMButton
    Public WithEvents Button1 As DMButton
    Public WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Public WithEvents Button2 As DMButton
    Public WithEvents Label1 As DMLabel
    Public WithEvents CheckBox1 As DMCheckBox
    Public WithEvents Button4 As DMButton
    Public WithEvents Button6 As DMButton
    Public WithEvents Button5 As DMButton
    Public WithEvents TextBox8 As DMTextBox
    Public WithEvents TextBox7 As DMTextBox
    Public WithEvents TextBox6 As DMTextBox
    Public WithEvents TextBox5 As DMTextBox
    Public WithEvents TextBox4 As DMTextBox
    Public WithEvents TextBox3 As DMTextBox
    Public WithEvents TextBox2 As DMTextBox
    Public WithEvents TextBox1 As DMTextBox
    Public WithEvents CheckBox6 As DMCheckBox
    Public WithEvents CheckBox4 As DMCheckBox
    Public WithEvents CheckBox3 As DMCheckBox
    Public WithEvents CheckBox2 As DMCheckBox
    Public WithEvents Label9 As DMLabel
    Public WithEvents Label8 As DMLabel
    Public WithEvents Label7 As DMLabel
    Public WithEvents Label6 As DMLabel
    Public WithEvents Label5 As DMLabel
    Public WithEvents Label4 As DMLabel
    Public WithEvents Label3 As DMLabel
    Public WithEvents Label2 As DMLabel
    Public WithEvents Button7 As DMButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button7 = New DMButton()
        Me.Button2 = New DMButton()
        Me.Label1 = New DMLabel()
        Me.CheckBox1 = New DMCheckBox()
        Me.Button4 = New DMButton()
        Me.Button6 = New DMButton()
        Me.Button5 = New DMButton()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.TextBox8 = New DMTextBox()
        Me.TextBox7 = New DMTextBox()
        Me.TextBox6 = New DMTextBox()
        Me.TextBox5 = New DMTextBox()
        Me.TextBox4 = New DMTextBox()
        Me.TextBox3 = New DMTextBox()
        Me.TextBox2 = New DMTextBox()
        Me.TextBox1 = New DMTextBox()
        Me.CheckBox6 = New DMCheckBox()
        Me.CheckBox4 = New DMCheckBox()
        Me.CheckBox3 = New DMCheckBox()
        Me.CheckBox2 = New DMCheckBox()
        Me.Label9 = New DMLabel()
        Me.Label8 = New DMLabel()
        Me.Label7 = New DMLabel()
        Me.Label6 = New DMLabel()
        Me.Label5 = New DMLabel()
        Me.Label4 = New DMLabel()
        Me.Label3 = New DMLabel()
        Me.Label2 = New DMLabel()
        Me.Button3 = New DMButton()
        Me.Button1 = New DMButton()
        Me.CheckBox5 = New DMCheckBox()
        Me.SuspendLayout()
        '
        'Button7
        '
        Me.Button7.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button7.Location = New System.Drawing.Point(453, 221)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(103, 24)
        Me.Button7.TabIndex = 30
        Me.Button7.Text = "Close"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(453, 46)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 24)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "HTML File"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Show On Report"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(16, 45)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(61, 18)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "Header"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(453, 121)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(103, 24)
        Me.Button4.TabIndex = 27
        Me.Button4.Text = "Print"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(453, 181)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(103, 24)
        Me.Button6.TabIndex = 29
        Me.Button6.Text = "Print Preview"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(453, 151)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(103, 24)
        Me.Button5.TabIndex = 28
        Me.Button5.Text = "Print Page Setup"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(12, 211)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(366, 40)
        Me.WebBrowser1.TabIndex = 23
        Me.WebBrowser1.TabStop = False
        Me.WebBrowser1.Visible = False
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'TextBox8
        '
        Me.TextBox8.Enabled = False
        Me.TextBox8.Location = New System.Drawing.Point(390, 183)
        Me.TextBox8.MaxLength = 2
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(24, 20)
        Me.TextBox8.TabIndex = 21
        '
        'TextBox7
        '
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(326, 183)
        Me.TextBox7.MaxLength = 2
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(24, 20)
        Me.TextBox7.TabIndex = 19
        '
        'TextBox6
        '
        Me.TextBox6.Enabled = False
        Me.TextBox6.Location = New System.Drawing.Point(262, 183)
        Me.TextBox6.MaxLength = 2
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(24, 20)
        Me.TextBox6.TabIndex = 17
        '
        'TextBox5
        '
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(390, 155)
        Me.TextBox5.MaxLength = 2
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(24, 20)
        Me.TextBox5.TabIndex = 15
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(326, 155)
        Me.TextBox4.MaxLength = 2
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(24, 20)
        Me.TextBox4.TabIndex = 13
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(262, 155)
        Me.TextBox3.MaxLength = 2
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(24, 20)
        Me.TextBox3.TabIndex = 11
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(378, 71)
        Me.TextBox2.MaxLength = 4
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(32, 20)
        Me.TextBox2.TabIndex = 6
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(246, 71)
        Me.TextBox1.MaxLength = 4
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(32, 20)
        Me.TextBox1.TabIndex = 4
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(16, 185)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(112, 16)
        Me.CheckBox6.TabIndex = 22
        Me.CheckBox6.Text = "Trunk List"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(16, 129)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(112, 16)
        Me.CheckBox4.TabIndex = 8
        Me.CheckBox4.Text = "Search Banks"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(16, 101)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(112, 16)
        Me.CheckBox3.TabIndex = 7
        Me.CheckBox3.Text = "Scan Banks"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(16, 73)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(112, 16)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "Channels"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(358, 185)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Item"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(294, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "List"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(146, 185)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(118, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Ending Trunk Bank"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(358, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Item"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(294, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "List"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(146, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Starting Trunk Bank"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(286, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Ending Channel"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(146, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Starting Channel"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(453, 76)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(103, 24)
        Me.Button3.TabIndex = 26
        Me.Button3.Text = "CSV File"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(453, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 24)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "ProScan DB File"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(16, 157)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(130, 16)
        Me.CheckBox5.TabIndex = 9
        Me.CheckBox5.Text = "Trunk Bank Settings"
        '
        'FrmExportPrint_A
        '
        Me.AcceptButton = Me.Button7
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button7
        Me.ClientSize = New System.Drawing.Size(570, 261)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmExportPrint_A"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export / Print"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
