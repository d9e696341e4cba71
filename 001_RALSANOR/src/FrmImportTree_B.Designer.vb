<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportTree_B
    Inherits System.Windows.Forms.Form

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TreeView101 = New MyTreeView_B()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button509 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TreeView101
        '
        Me.TreeView101.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView101.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView101.CallingForm = MyTreeView_B.Form.FrmImportTree_B
        Me.TreeView101.CheckBoxes = True
        Me.TreeView101.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TreeView101.Indent = 20
        Me.TreeView101.Location = New System.Drawing.Point(12, 12)
        Me.TreeView101.Name = "TreeView101"
        Me.TreeView101.Size = New System.Drawing.Size(560, 440)
        Me.TreeView101.TabIndex = 0
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button9.Location = New System.Drawing.Point(12, 462)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(130, 26)
        Me.Button9.TabIndex = 1
        Me.Button9.Text = "Check All"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button10.Location = New System.Drawing.Point(148, 462)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(130, 26)
        Me.Button10.TabIndex = 2
        Me.Button10.Text = "Uncheck All"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button11.Location = New System.Drawing.Point(12, 494)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(130, 26)
        Me.Button11.TabIndex = 3
        Me.Button11.Text = "Expand All"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button12.Location = New System.Drawing.Point(148, 494)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(130, 26)
        Me.Button12.TabIndex = 4
        Me.Button12.Text = "Collapse All"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button509
        '
        Me.Button509.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button509.Location = New System.Drawing.Point(442, 462)
        Me.Button509.Name = "Button509"
        Me.Button509.Size = New System.Drawing.Size(130, 26)
        Me.Button509.TabIndex = 5
        Me.Button509.Text = "Import"
        Me.Button509.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button14.Location = New System.Drawing.Point(442, 494)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(130, 26)
        Me.Button14.TabIndex = 6
        Me.Button14.Text = "Close"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'FrmImportTree_B
        '
        Me.AcceptButton = Me.Button509
        Me.CancelButton = Me.Button14
        Me.ClientSize = New System.Drawing.Size(584, 532)
        Me.Controls.Add(Me.TreeView101)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button509)
        Me.Controls.Add(Me.Button14)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(600, 570)
        Me.Name = "FrmImportTree_B"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Button9 As System.Windows.Forms.Button
    Public WithEvents Button10 As System.Windows.Forms.Button
    Public WithEvents Button11 As System.Windows.Forms.Button
    Public WithEvents Button12 As System.Windows.Forms.Button
    Public WithEvents Button14 As System.Windows.Forms.Button
End Class
