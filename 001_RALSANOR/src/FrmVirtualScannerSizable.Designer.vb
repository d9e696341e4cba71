<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVirtualScannerSizable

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ContextMenuStrip1 = New DMContextMenuStrip()
        Me.ToolStripSeparator1 = New DMToolStripSeparator()
        Me.NormalDisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkerPanel = New System.Windows.Forms.PictureBox()
        Me.FrequencyPanel = New MyBufferedGraphicsControl()
        Me.DisplayPanel = New MyBufferedGraphicsControl()
        Me.PanelPanel = New MyBufferedGraphicsControl()
        CType(Me.MarkerPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackColor = System.Drawing.SystemColors.Menu
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(36, 4)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.NoShowLine = False
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(220, 6)
        Me.ToolStripSeparator1.Text1 = ""
        '
        'NormalDisplayToolStripMenuItem
        '
        Me.NormalDisplayToolStripMenuItem.Name = "NormalDisplayToolStripMenuItem"
        Me.NormalDisplayToolStripMenuItem.Size = New System.Drawing.Size(223, 24)
        Me.NormalDisplayToolStripMenuItem.Text = "Exit This Mode"
        '
        'FullScreenToolStripMenuItem
        '
        Me.FullScreenToolStripMenuItem.Name = "FullScreenToolStripMenuItem"
        Me.FullScreenToolStripMenuItem.Size = New System.Drawing.Size(223, 24)
        Me.FullScreenToolStripMenuItem.Text = "Full Screen"
        '
        'ResetSizeToolStripMenuItem
        '
        Me.ResetSizeToolStripMenuItem.Name = "ResetSizeToolStripMenuItem"
        Me.ResetSizeToolStripMenuItem.Size = New System.Drawing.Size(223, 24)
        Me.ResetSizeToolStripMenuItem.Text = "Reset Size"
        '
        'MarkerPanel
        '
        Me.MarkerPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MarkerPanel.BackColor = System.Drawing.Color.LightGray
        Me.MarkerPanel.Location = New System.Drawing.Point(0, 0)
        Me.MarkerPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.MarkerPanel.Name = "MarkerPanel"
        Me.MarkerPanel.Size = New System.Drawing.Size(679, 293)
        Me.MarkerPanel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MarkerPanel.TabIndex = 3
        Me.MarkerPanel.TabStop = False
        Me.MarkerPanel.Visible = False
        '
        'FrequencyPanel
        '
        Me.FrequencyPanel.BackColor = System.Drawing.Color.Transparent
        Me.FrequencyPanel.Image = Nothing
        Me.FrequencyPanel.Location = New System.Drawing.Point(323, 138)
        Me.FrequencyPanel.Name = "FrequencyPanel"
        Me.FrequencyPanel.Size = New System.Drawing.Size(116, 18)
        Me.FrequencyPanel.TabIndex = 6
        '
        'DisplayPanel
        '
        Me.DisplayPanel.BackColor = System.Drawing.Color.Transparent
        Me.DisplayPanel.Image = Nothing
        Me.DisplayPanel.Location = New System.Drawing.Point(246, 12)
        Me.DisplayPanel.Name = "DisplayPanel"
        Me.DisplayPanel.Size = New System.Drawing.Size(215, 99)
        Me.DisplayPanel.TabIndex = 5
        '
        'PanelPanel
        '
        Me.PanelPanel.BackColor = System.Drawing.Color.Transparent
        Me.PanelPanel.Image = Nothing
        Me.PanelPanel.Location = New System.Drawing.Point(12, 12)
        Me.PanelPanel.Name = "PanelPanel"
        Me.PanelPanel.Size = New System.Drawing.Size(228, 99)
        Me.PanelPanel.TabIndex = 4
        '
        'FrmVirtualScannerSizable
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(679, 293)
        Me.Controls.Add(Me.FrequencyPanel)
        Me.Controls.Add(Me.DisplayPanel)
        Me.Controls.Add(Me.PanelPanel)
        Me.Controls.Add(Me.MarkerPanel)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVirtualScannerSizable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Virtual Scanner Sizable"
        CType(Me.MarkerPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ContextMenuStrip1 As DMContextMenuStrip
    Friend WithEvents ResetSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormalDisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As DMToolStripSeparator
    Friend WithEvents FullScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkerPanel As System.Windows.Forms.PictureBox
    Friend WithEvents PanelPanel As MyBufferedGraphicsControl
    Friend WithEvents DisplayPanel As MyBufferedGraphicsControl
    Friend WithEvents FrequencyPanel As MyBufferedGraphicsControl
End Class
