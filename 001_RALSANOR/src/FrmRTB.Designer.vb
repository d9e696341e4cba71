<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRTB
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
        Me.RTB1 = New DisabledRichTextBox()
        Me.SuspendLayout()
        '
        'RTB1
        '
        Me.RTB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RTB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTB1.Location = New System.Drawing.Point(0, 0)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(684, 461)
        Me.RTB1.TabIndex = 0
        Me.RTB1.Text = ""
        Me.RTB1.WordWrap = False
        '
        'FrmRTB
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.RTB1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRTB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ProScan"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RTB1 As DisabledRichTextBox
End Class
