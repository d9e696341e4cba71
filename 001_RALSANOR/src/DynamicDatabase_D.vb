Option Compare Text

Imports System.Data.OleDb
Imports System.Text
Imports System.Drawing.Text
Imports System.Web

Partial Public Class DynamicDatabase_D
    Inherits BaseForm
    Public Disable_RowChangedFlag As Boolean
    Friend WithEvents CopyPasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetClipboardMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As DMTabControl
    Friend WithEvents TabPageBank1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSettings As System.Windows.Forms.TabPage
    Friend WithEvents TabControlSettings As DMTabControl
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Label902 As DMLabel
    Public WithEvents DataGridViewCustomBands As MyDataGridView_D
    Public WithEvents DataGridViewLockout As MyDataGridView_D
    Friend WithEvents TextBox904 As MyTextBox_D
    Friend WithEvents TextBox1204 As MyTextBox_D
    Public WithEvents DataGridViewIFX As MyDataGridView_D
    Public WithEvents Label1202 As DMLabel
    Public WithEvents DataGridViewServiceList As MyDataGridView_D
    Friend WithEvents TabControlChannels As DMTabControl
    Friend WithEvents TabPageScanBanks As System.Windows.Forms.TabPage
    Public WithEvents DataGridViewScanBanks As MyDataGridView_D
    Public WithEvents DataGridViewSearchBanks As MyDataGridView_D
    Public WithEvents CheckBox220 As DMCheckBox
    Public WithEvents CheckBox219 As DMCheckBox
    Public WithEvents CheckBox218 As DMCheckBox
    Public WithEvents CheckBox217 As DMCheckBox
    Public WithEvents CheckBox216 As DMCheckBox
    Public WithEvents CheckBox221 As DMCheckBox
    Friend WithEvents MoveSelectedRowsDownMenuItem As ToolStripMenuItem
    Friend WithEvents MoveSelectedRowsUpMenuItem As ToolStripMenuItem

End Class
