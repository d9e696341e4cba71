<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPrompt
    Inherits BaseForm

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
        Me.Label4 = New DMLabel()
        Me.Button1 = New DMButton()
        Me.Button2 = New DMButton()
        Me.Button3 = New DMButton()
        Me.Button4 = New DMButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(420, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(420, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(420, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(420, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Overwrite The Existing Entry?"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(16, 136)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 28)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Yes"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(117, 136)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 28)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Yes To All"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(218, 136)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(95, 28)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "No"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(319, 136)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 28)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "No To All"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'FrmPrompt
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(430, 178)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ControlBox = False
        Me.KeyPreview = True
        Me.Name = "FrmPrompt"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Entry Exists"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Public WithEvents Label1 As DMLabel
    Public WithEvents Label2 As DMLabel
    Public WithEvents Label3 As DMLabel
    Public WithEvents Label4 As DMLabel
    Public WithEvents Button1 As DMButton
    Public WithEvents Button2 As DMButton
    Public WithEvents Button3 As DMButton
    Public WithEvents Button4 As DMButton
End Class
