Partial Class DynamicDatabase_A
    Inherits System.Windows.Forms.UserControl

    Public WithEvents TabPage06 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid16 As MyDataGrid_A
    Public WithEvents TabPage07 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid17 As MyDataGrid_A
    Public WithEvents TabPage08 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid18 As MyDataGrid_A
    Public WithEvents TabPage09 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid19 As MyDataGrid_A
    Public WithEvents TabPage010 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid20 As MyDataGrid_A
    Public WithEvents TabPage011 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid21 As MyDataGrid_A
    Public WithEvents TabPage23 As System.Windows.Forms.TabPage
    Public WithEvents GroupBox1 As DMGroupBox
    Public WithEvents Label52 As DMLabel
    Public WithEvents TabPage24 As System.Windows.Forms.TabPage
    Public WithEvents TabPage25 As System.Windows.Forms.TabPage
    Public WithEvents TabControl3 As DMTabControl
    Public WithEvents TabPage30 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid31 As MyDataGrid_A
    Public WithEvents TabPage31 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid32 As MyDataGrid_A
    Public WithEvents TabPage32 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid33 As MyDataGrid_A
    Public WithEvents TabPage33 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid34 As MyDataGrid_A
    Public WithEvents TabPage34 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid35 As MyDataGrid_A
    Public WithEvents TabPage35 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid36 As MyDataGrid_A
    Public WithEvents TabPage36 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid37 As MyDataGrid_A
    Public WithEvents TabPage37 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid38 As MyDataGrid_A
    Public WithEvents TabPage38 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid39 As MyDataGrid_A
    Public WithEvents TabPage39 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid40 As MyDataGrid_A
    Public WithEvents TabPage4A As System.Windows.Forms.TabPage
    Public WithEvents DataGrid41 As MyDataGrid_A
    Public WithEvents Label16 As DMLabel
    Public WithEvents Button36 As DMButton
    Public WithEvents Label17 As DMLabel
    Public WithEvents Button32 As DMButton
    Public WithEvents Button43 As DMButton
    Public WithEvents Button38 As DMButton
    Public WithEvents Button39 As DMButton
    Public WithEvents Button6 As DMButton
    Public WithEvents Button33 As DMButton
    Public WithEvents DataGrid2 As MyDataGrid_A
    Public WithEvents DataGrid3 As MyDataGrid_A
    Public WithEvents DataGrid11 As MyDataGrid_A

End Class
