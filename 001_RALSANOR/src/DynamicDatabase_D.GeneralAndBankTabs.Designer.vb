Partial Class DynamicDatabase_D
    Inherits BaseForm

    Friend WithEvents TabPageBank11 As TabPage
    Friend WithEvents TabPageGeneral As TabPage
    Friend WithEvents MyDataGridView_D_TP2 As MyDataGridView_D
    Friend WithEvents MyDataGridView_D_TP3 As MyDataGridView_D
    Friend WithEvents MyDataGridView_D_TP4 As MyDataGridView_D
    Friend WithEvents MyDataGridView_D_TP5 As MyDataGridView_D
    Friend WithEvents MyDataGridView_D_TP6 As MyDataGridView_D
    Friend WithEvents MyDataGridView_D_TP7 As MyDataGridView_D
    Friend WithEvents MyDataGridView_D_TP8 As MyDataGridView_D
    Friend WithEvents MyDataGridView_D_TP9 As MyDataGridView_D
    Friend WithEvents MyDataGridView_D_TP10 As MyDataGridView_D
    Friend WithEvents MyDataGridView_D_TP11 As MyDataGridView_D
    Public WithEvents Panel101 As DMPanel
    Public WithEvents Label101 As DMLabel
    Public WithEvents Label118 As DMLabel
    Public WithEvents Label102 As DMLabel
    Public WithEvents Label103 As DMLabel
    Public WithEvents Label113 As DMLabel
    Public WithEvents Label105 As DMLabel
    Public WithEvents Label106 As DMLabel
    Public WithEvents Label104 As DMLabel
    Public WithEvents Label107 As DMLabel
    Public WithEvents Label111 As DMLabel
    Public WithEvents Label110 As DMLabel
    Public WithEvents Label109 As DMLabel
    Public WithEvents Label112 As DMLabel
    Public WithEvents Label108 As DMLabel
    Public WithEvents Label115Handy As DMLabel
    Public WithEvents Label116 As DMLabel
    Public WithEvents Label117 As DMLabel
    Public WithEvents Label114Handy As DMLabel
    Friend WithEvents TabPageServiceSearch As TabPage
End Class
