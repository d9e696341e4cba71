Partial Class FrmFCCCallsign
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents Button17 As DMButton
    Public WithEvents Label1 As DMLabel
    Public WithEvents Button1 As DMButton
    Public WithEvents TextBox1 As DMTextBox
    Public WithEvents TextBox2 As DMTextBox
    Public WithEvents Label2 As DMLabel
    Public WithEvents Button2 As DMButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button17 = New DMButton()
        Me.Label1 = New DMLabel()
        Me.Button1 = New DMButton()
        Me.TextBox1 = New DMTextBox()
        Me.TextBox2 = New DMTextBox()
        Me.Label2 = New DMLabel()
        Me.Button2 = New DMButton()
        Me.SuspendLayout()
        '
        'Button17
        '
        Me.Button17.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button17.Location = New System.Drawing.Point(279, 100)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(98, 26)
        Me.Button17.TabIndex = 6
        Me.Button17.Text = "Close"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Callsign"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(279, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 26)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "RR Web Page"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(161, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 25)
        Me.TextBox1.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(161, 67)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 25)
        Me.TextBox2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(161, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Amateur Radio Callsign"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(279, 65)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(98, 26)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "RR Web Page"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FrmFCCCallsign
        '
        Me.AcceptButton = Me.Button17
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button17
        Me.ClientSize = New System.Drawing.Size(396, 145)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button17)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFCCCallsign"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FCC Callsign Lookup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
