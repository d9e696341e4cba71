<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTestSystemColors
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New DMButton()
        Me.Button3 = New DMButton()
        Me.ComboBox1 = New DMComboBox()
        Me.Button2 = New DMButton()
        Me.Button4 = New DMButton()
        Me.Label14 = New DMLabel()
        Me.RGBHexText = New MyTextBox_C()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(254, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 27)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "New Color"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(254, 154)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(128, 27)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Set Original Colors"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(254, 233)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 25)
        Me.ComboBox1.TabIndex = 5
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(254, 100)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(128, 27)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Original Color"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.Location = New System.Drawing.Point(254, 295)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(128, 27)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Location = New System.Drawing.Point(232, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 17)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "RGB Hex"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RGBHexText
        '
        Me.RGBHexText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RGBHexText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RGBHexText.Location = New System.Drawing.Point(297, 28)
        Me.RGBHexText.MaxLength = 6
        Me.RGBHexText.Name = "RGBHexText"
        Me.RGBHexText.Size = New System.Drawing.Size(78, 25)
        Me.RGBHexText.TabIndex = 1
        Me.RGBHexText.Text = "FF0000"
        '
        'FrmTestSystemColors
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button4
        Me.ClientSize = New System.Drawing.Size(402, 713)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.RGBHexText)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTestSystemColors"
        Me.Text = "Test System Colors"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As DMButton
    Friend WithEvents Button3 As DMButton
    Friend WithEvents ComboBox1 As DMComboBox
    Friend WithEvents Button2 As DMButton
    Friend WithEvents Button4 As DMButton
    Friend WithEvents Label14 As DMLabel
    Friend WithEvents RGBHexText As MyTextBox_C
End Class
