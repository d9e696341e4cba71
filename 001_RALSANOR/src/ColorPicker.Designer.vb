<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ColorPicker
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New DMLabel()
        Me.Label2 = New DMLabel()
        Me.Label3 = New DMLabel()
        Me.PanelPreview = New System.Windows.Forms.Panel()
        Me.TextBoxHex = New DMTextBox()
        Me.ButtonCustom = New DMButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Color"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 228)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Custom Colors"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(540, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Selected"
        '
        'PanelPreview
        '
        Me.PanelPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPreview.Location = New System.Drawing.Point(540, 52)
        Me.PanelPreview.Name = "PanelPreview"
        Me.PanelPreview.Size = New System.Drawing.Size(130, 70)
        Me.PanelPreview.TabIndex = 3
        '
        'TextBoxHex
        '
        Me.TextBoxHex.Location = New System.Drawing.Point(540, 130)
        Me.TextBoxHex.MaxLength = 6
        Me.TextBoxHex.Name = "TextBoxHex"
        Me.TextBoxHex.Size = New System.Drawing.Size(130, 22)
        Me.TextBoxHex.TabIndex = 4
        '
        'ButtonCustom
        '
        Me.ButtonCustom.Location = New System.Drawing.Point(540, 250)
        Me.ButtonCustom.Name = "ButtonCustom"
        Me.ButtonCustom.Size = New System.Drawing.Size(130, 28)
        Me.ButtonCustom.TabIndex = 5
        Me.ButtonCustom.Text = "Define Custom..."
        Me.ButtonCustom.UseVisualStyleBackColor = True
        '
        'ColorPicker
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PanelPreview)
        Me.Controls.Add(Me.TextBoxHex)
        Me.Controls.Add(Me.ButtonCustom)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "ColorPicker"
        Me.Size = New System.Drawing.Size(690, 356)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Public WithEvents Label1 As DMLabel
    Friend WithEvents Label2 As DMLabel
    Friend WithEvents Label3 As DMLabel
    Friend WithEvents PanelPreview As System.Windows.Forms.Panel
    Friend WithEvents TextBoxHex As DMTextBox
    Friend WithEvents ButtonCustom As DMButton
End Class
