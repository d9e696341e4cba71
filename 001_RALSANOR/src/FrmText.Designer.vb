<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmText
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
        Me.TextBox1_special_dm_1 = New DMTextBox()
        Me.SuspendLayout()
        '
        'TextBox1_special_dm_1
        '
        Me.TextBox1_special_dm_1.AcceptsReturn = True
        Me.TextBox1_special_dm_1.AcceptsTab = True
        Me.TextBox1_special_dm_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1_special_dm_1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1_special_dm_1.Multiline = True
        Me.TextBox1_special_dm_1.Name = "TextBox1_special_dm_1"
        Me.TextBox1_special_dm_1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1_special_dm_1.Size = New System.Drawing.Size(850, 487)
        Me.TextBox1_special_dm_1.TabIndex = 0
        '
        'FrmText
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(850, 487)
        Me.Controls.Add(Me.TextBox1_special_dm_1)
        Me.MinimizeBox = False
        Me.Name = "FrmText"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ProScan"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents TextBox1_special_dm_1 As DMTextBox
End Class
