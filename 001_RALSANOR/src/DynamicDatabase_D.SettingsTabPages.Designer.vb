Partial Class DynamicDatabase_D
    Inherits BaseForm

    Public WithEvents TabPageBroadcast As TabPage
    Public WithEvents GroupBox601 As DMGroupBox
    Public WithEvents TabPageWeather As TabPage
    Friend WithEvents GroupBox701 As DMGroupBox
    Public WithEvents Label704 As DMLabel
    Public WithEvents Label701 As DMLabel
    Public WithEvents Label703 As DMLabel
    Public WithEvents Label702 As DMLabel
    Public WithEvents TabPageFTO As TabPage
    Public WithEvents TabPageLockout As TabPage
    Public WithEvents Label1901 As DMLabel
    Public WithEvents TabPageBandDefaults As TabPage
    Public WithEvents Button1001 As DMButton
    Public WithEvents TabPageBandScope As TabPage
    Public WithEvents GroupBox1101 As DMGroupBox
    Public WithEvents Label1105 As DMLabel
    Public WithEvents Label1102 As DMLabel
    Public WithEvents Label1103 As DMLabel
    Public WithEvents Label1104 As DMLabel
    Public WithEvents TabPageIFX As TabPage
    Friend WithEvents TabPageSearch As TabPage
    Public WithEvents Label202_125 As DMLabel
    Friend WithEvents Button905 As DMButton
    Friend WithEvents GroupBox906 As DMGroupBox
    Friend WithEvents Button908 As DMButton
    Friend WithEvents Button907 As DMButton
    Friend WithEvents GroupBox903 As DMGroupBox
    Friend WithEvents GroupBox1206 As DMGroupBox
    Friend WithEvents Button1208 As DMButton
    Friend WithEvents Button1207 As DMButton
    Friend WithEvents GroupBox1203 As DMGroupBox
    Friend WithEvents Button1205 As DMButton
    Public WithEvents Label1201 As DMLabel
    Public WithEvents Label204_125 As DMLabel
    Public WithEvents Label119 As DMLabel
    Friend WithEvents TabPageServiceList As TabPage
    Friend WithEvents GroupBox201_125 As DMGroupBox
    Friend WithEvents TabPageChannels As TabPage
    Friend WithEvents MyToolStripSeparator1 As DMToolStripSeparator
    Friend WithEvents UploadSelectedRowsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DownloadSelectedRowsToolStripMenuItem As ToolStripMenuItem
    Public WithEvents Label115Mobile As DMLabel
End Class
