Partial Class DataGridView_ScanSelection
   Inherits DMDataGridView

   Private components As System.ComponentModel.IContainer

   Friend WithEvents ContextMenuStrip1 As DMContextMenuStrip
   Friend WithEvents ToolStripMenuItemMonitorAllOn As ToolStripMenuItem
   Friend WithEvents ToolStripMenuItemMonitorAllOff As ToolStripMenuItem

End Class
