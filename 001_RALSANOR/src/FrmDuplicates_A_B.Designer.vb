Partial Public Class FrmDuplicates_A_B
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
    Public WithEvents Button4 As DMButton
    Public WithEvents Button2 As DMButton
    Public WithEvents Label9 As DMLabel
    Public WithEvents ComboBox2 As DMComboBox
    Public WithEvents Label2 As DMLabel
    Public WithEvents Label3 As DMLabel
    Public WithEvents Label5 As DMLabel
    Public WithEvents Label6 As DMLabel
    Public WithEvents Button3 As DMButton
    Public WithEvents Button5 As DMButton
    Public WithEvents Label7 As DMLabel
    Public WithEvents Label1 As DMLabel
    Public WithEvents ComboBox1 As DMComboBox
    Public WithEvents Button1 As DMButton
    Public WithEvents Button6 As DMButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Button6 = New DMButton()
        Me.Label1 = New DMLabel()
        Me.ComboBox1 = New DMComboBox()
        Me.Button1 = New DMButton()
        Me.Label7 = New DMLabel()
        Me.Button5 = New DMButton()
        Me.Button3 = New DMButton()
        Me.Label5 = New DMLabel()
        Me.Label6 = New DMLabel()
        Me.Label3 = New DMLabel()
        Me.Label2 = New DMLabel()
        Me.Button2 = New DMButton()
        Me.Label9 = New DMLabel()
        Me.ComboBox2 = New DMComboBox()
        Me.Button4 = New DMButton()
        Me.SuspendLayout()
        '
        'Button6
        '
        Me.Button6.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button6.Location = New System.Drawing.Point(400, 236)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(79, 24)
        Me.Button6.TabIndex = 14
        Me.Button6.Text = "Close"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Find Duplicates Where"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(16, 34)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(210, 22)
        Me.ComboBox1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(16, 208)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(143, 24)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Find Next"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 14)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Item:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(336, 208)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(143, 24)
        Me.Button5.TabIndex = 13
        Me.Button5.Text = "Delete Row Selected"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(176, 208)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(143, 24)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Find Next Same Item"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 14)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "System:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 14)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Group:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 14)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Duplicates:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "System Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(16, 236)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(143, 24)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Find Previous"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(243, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 14)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Find Duplicates Item"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(243, 34)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(210, 22)
        Me.ComboBox2.TabIndex = 3
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(176, 236)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(143, 24)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Find Previous Same Item"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'FrmDuplicates_A_B
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button6
        Me.ClientSize = New System.Drawing.Size(494, 274)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button6)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDuplicates"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Find Duplicates"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
