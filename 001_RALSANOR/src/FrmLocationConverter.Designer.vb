<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLocationConverter
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button5 = New DMButton()
        Me.Button4 = New DMButton()
        Me.Button2 = New DMButton()
        Me.Label1 = New DMLabel()
        Me.TextBox_LC_8 = New MyTextBox()
        Me.TextBox_LC_7 = New MyTextBox()
        Me.TextBox_LC_6 = New MyTextBox()
        Me.Label10 = New DMLabel()
        Me.Label11 = New DMLabel()
        Me.TextBox_LC_4 = New MyTextBox()
        Me.TextBox_LC_3 = New MyTextBox()
        Me.TextBox_LC_2 = New MyTextBox()
        Me.Label5 = New DMLabel()
        Me.Label6 = New DMLabel()
        Me.Label9 = New DMLabel()
        Me.Label4 = New DMLabel()
        Me.Label8 = New DMLabel()
        Me.Label3 = New DMLabel()
        Me.Label2 = New DMLabel()
        Me.Label7 = New DMLabel()
        Me.TextBox_LC_5 = New MyTextBox()
        Me.TextBox_LC_1 = New MyTextBox()
        Me.Button1 = New DMButton()
        Me.Button3 = New DMButton()
        Me.Label12 = New DMLabel()
        Me.Label13 = New DMLabel()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button5.Location = New System.Drawing.Point(345, 211)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(83, 24)
        Me.Button5.TabIndex = 25
        Me.Button5.Text = "Close"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.AutoSize = True
        Me.Button4.Location = New System.Drawing.Point(128, 80)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(134, 27)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Copy to Clipboard"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.Location = New System.Drawing.Point(295, 80)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(134, 27)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Copy to Clipboard"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "For South And West - Prepend with the negitive sign"
        '
        'TextBox_LC_8
        '
        Me.TextBox_LC_8.Location = New System.Drawing.Point(382, 132)
        Me.TextBox_LC_8.MaxLength = 5
        Me.TextBox_LC_8.Name = "TextBox_LC_8"
        Me.TextBox_LC_8.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_LC_8.TabIndex = 21
        Me.TextBox_LC_8.Text = "00.00"
        '
        'TextBox_LC_7
        '
        Me.TextBox_LC_7.Location = New System.Drawing.Point(339, 132)
        Me.TextBox_LC_7.MaxLength = 2
        Me.TextBox_LC_7.Name = "TextBox_LC_7"
        Me.TextBox_LC_7.Size = New System.Drawing.Size(30, 21)
        Me.TextBox_LC_7.TabIndex = 19
        Me.TextBox_LC_7.Text = "00"
        '
        'TextBox_LC_6
        '
        Me.TextBox_LC_6.Location = New System.Drawing.Point(295, 132)
        Me.TextBox_LC_6.MaxLength = 4
        Me.TextBox_LC_6.Name = "TextBox_LC_6"
        Me.TextBox_LC_6.Size = New System.Drawing.Size(30, 21)
        Me.TextBox_LC_6.TabIndex = 17
        Me.TextBox_LC_6.Text = "000"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(323, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 15)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "o"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(369, 132)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(9, 15)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "'"
        '
        'TextBox_LC_4
        '
        Me.TextBox_LC_4.Location = New System.Drawing.Point(382, 52)
        Me.TextBox_LC_4.MaxLength = 5
        Me.TextBox_LC_4.Name = "TextBox_LC_4"
        Me.TextBox_LC_4.Size = New System.Drawing.Size(46, 21)
        Me.TextBox_LC_4.TabIndex = 10
        Me.TextBox_LC_4.Text = "00.00"
        '
        'TextBox_LC_3
        '
        Me.TextBox_LC_3.Location = New System.Drawing.Point(339, 52)
        Me.TextBox_LC_3.MaxLength = 2
        Me.TextBox_LC_3.Name = "TextBox_LC_3"
        Me.TextBox_LC_3.Size = New System.Drawing.Size(30, 21)
        Me.TextBox_LC_3.TabIndex = 8
        Me.TextBox_LC_3.Text = "00"
        '
        'TextBox_LC_2
        '
        Me.TextBox_LC_2.Location = New System.Drawing.Point(295, 52)
        Me.TextBox_LC_2.MaxLength = 3
        Me.TextBox_LC_2.Name = "TextBox_LC_2"
        Me.TextBox_LC_2.Size = New System.Drawing.Size(30, 21)
        Me.TextBox_LC_2.TabIndex = 6
        Me.TextBox_LC_2.Text = "00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(323, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "o"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(369, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(9, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "'"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(252, 134)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 15)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "DMS"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(252, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "DMS"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(87, 134)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 15)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "DEG"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(87, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "DEG"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Latitude"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Longitude"
        '
        'TextBox_LC_5
        '
        Me.TextBox_LC_5.Location = New System.Drawing.Point(128, 132)
        Me.TextBox_LC_5.MaxLength = 11
        Me.TextBox_LC_5.Name = "TextBox_LC_5"
        Me.TextBox_LC_5.Size = New System.Drawing.Size(104, 21)
        Me.TextBox_LC_5.TabIndex = 14
        Me.TextBox_LC_5.Text = "0.000000"
        '
        'TextBox_LC_1
        '
        Me.TextBox_LC_1.Location = New System.Drawing.Point(128, 52)
        Me.TextBox_LC_1.MaxLength = 10
        Me.TextBox_LC_1.Name = "TextBox_LC_1"
        Me.TextBox_LC_1.Size = New System.Drawing.Size(104, 21)
        Me.TextBox_LC_1.TabIndex = 3
        Me.TextBox_LC_1.Text = "0.000000"
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Location = New System.Drawing.Point(128, 160)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 27)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Copy to Clipboard"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.AutoSize = True
        Me.Button3.Location = New System.Drawing.Point(295, 160)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(134, 27)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "Copy to Clipboard"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 201)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(143, 15)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "DEG = Decimal Degrees"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 222)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(192, 15)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "DMS = Degrees Minutes Seconds"
        '
        'FrmLocationConverter
        '
        Me.AcceptButton = Me.Button5
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button5
        Me.ClientSize = New System.Drawing.Size(448, 253)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox_LC_8)
        Me.Controls.Add(Me.TextBox_LC_7)
        Me.Controls.Add(Me.TextBox_LC_6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox_LC_4)
        Me.Controls.Add(Me.TextBox_LC_3)
        Me.Controls.Add(Me.TextBox_LC_2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox_LC_5)
        Me.Controls.Add(Me.TextBox_LC_1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button5)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLocationConverter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Location Converter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents Button5 As DMButton
    Public WithEvents Button4 As DMButton
    Public WithEvents Button2 As DMButton
    Public WithEvents Label1 As DMLabel
    Public WithEvents TextBox_LC_8 As MyTextBox
    Public WithEvents TextBox_LC_7 As MyTextBox
    Public WithEvents TextBox_LC_6 As MyTextBox
    Public WithEvents Label10 As DMLabel
    Public WithEvents Label11 As DMLabel
    Public WithEvents TextBox_LC_4 As MyTextBox
    Public WithEvents TextBox_LC_3 As MyTextBox
    Public WithEvents TextBox_LC_2 As MyTextBox
    Public WithEvents Label5 As DMLabel
    Public WithEvents Label6 As DMLabel
    Friend WithEvents Label9 As DMLabel
    Friend WithEvents Label4 As DMLabel
    Friend WithEvents Label8 As DMLabel
    Friend WithEvents Label3 As DMLabel
    Friend WithEvents Label2 As DMLabel
    Friend WithEvents Label7 As DMLabel
    Friend WithEvents TextBox_LC_5 As MyTextBox
    Friend WithEvents TextBox_LC_1 As MyTextBox
    Public WithEvents Button1 As DMButton
    Public WithEvents Button3 As DMButton
    Friend WithEvents Label12 As DMLabel
    Friend WithEvents Label13 As DMLabel
End Class
