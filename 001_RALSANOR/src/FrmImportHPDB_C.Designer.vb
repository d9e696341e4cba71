<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportHPDB_C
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
        Me.components = New System.ComponentModel.Container()
        Me.TreeView1 = New DMTreeView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.MyDataGridView_C1 = New DMDataGridView()
        Me.ContextMenuStrip1 = New DMContextMenuStrip()
        Me.AppendFavoritesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New DMToolStripSeparator()
        Me.CollapseNodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapseChildNodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.MyDataGridView_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Indent = 20
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(510, 493)
        Me.TreeView1.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        Me.SplitContainer1.Panel1MinSize = 100
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.MyDataGridView_C1)
        Me.SplitContainer1.Panel2MinSize = 100
        Me.SplitContainer1.Size = New System.Drawing.Size(1044, 493)
        Me.SplitContainer1.SplitterDistance = 510
        Me.SplitContainer1.TabIndex = 14
        '
        'MyDataGridView_C1
        '
        Me.MyDataGridView_C1.AllowUserToAddRows = False
        Me.MyDataGridView_C1.AllowUserToDeleteRows = False
        Me.MyDataGridView_C1.AllowUserToResizeRows = False
        Me.MyDataGridView_C1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_C1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C1.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_C1.Name = "MyDataGridView_C1"
        Me.MyDataGridView_C1.RowHeadersWidth = 20
        Me.MyDataGridView_C1.Size = New System.Drawing.Size(530, 493)
        Me.MyDataGridView_C1.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppendFavoritesToolStripMenuItem, Me.ToolStripSeparator12, Me.CollapseNodesToolStripMenuItem, Me.CollapseChildNodesToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(179, 76)
        '
        'AppendFavoritesToolStripMenuItem
        '
        Me.AppendFavoritesToolStripMenuItem.Name = "AppendFavoritesToolStripMenuItem"
        Me.AppendFavoritesToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AppendFavoritesToolStripMenuItem.Text = "Append To Favorites List"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.AutoSize = False
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(175, 6)
        '
        'CollapseNodesToolStripMenuItem
        '
        Me.CollapseNodesToolStripMenuItem.Name = "CollapseNodesToolStripMenuItem"
        Me.CollapseNodesToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CollapseNodesToolStripMenuItem.Text = "Collapse Tree"
        '
        'CollapseChildNodesToolStripMenuItem
        '
        Me.CollapseChildNodesToolStripMenuItem.Name = "CollapseChildNodesToolStripMenuItem"
        Me.CollapseChildNodesToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CollapseChildNodesToolStripMenuItem.Text = "Collapse Child Nodes"
        '
        'FrmImportHPDB_C
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1044, 493)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1060, 532)
        Me.Name = "FrmImportHPDB_C"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import From Sentinel Database"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.MyDataGridView_C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents TreeView1 As TreeView
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents MyDataGridView_C1 As DMDataGridView
    Friend WithEvents ContextMenuStrip1 As DMContextMenuStrip
    Friend WithEvents ToolStripSeparator12 As DMToolStripSeparator
    Friend WithEvents CollapseNodesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CollapseChildNodesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AppendFavoritesToolStripMenuItem As ToolStripMenuItem
End Class
