Partial Class ListView_Poi
    Inherits DMListView

    Friend WithEvents ContextMenuStrip1 As DMContextMenuStrip
    Friend WithEvents ToolStripMenuItemRecall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemRemove As System.Windows.Forms.ToolStripMenuItem
End Class
