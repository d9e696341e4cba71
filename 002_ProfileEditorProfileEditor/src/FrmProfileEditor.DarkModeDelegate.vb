' Declares a parameterless delegate type and the label, button and ComboBox_PF fields of the
' partial FrmProfileEditor form; WithEvents lets handlers in the class attach to these controls
' through Handles clauses.
Partial Public Class FrmProfileEditor
    Inherits BaseForm

    Public Delegate Sub DarkModeChangeEventEventHandler()

    Private WithEvents Label5 As DMLabel
    Private WithEvents Label87 As DMLabel
    Private WithEvents Label88 As DMLabel
    Private WithEvents comboBox_DimmerH As ComboBox_PF
    Private WithEvents comboBox_DimmerM As ComboBox_PF
    Private WithEvents comboBox_DimmerL As ComboBox_PF
    Private WithEvents DmButton1 As DMButton
    Private WithEvents DmLabel1 As DMLabel
    Friend WithEvents LocationLabel As DMLabel
    Private WithEvents DmLabel5 As DMLabel
    Private WithEvents DmLabel6 As DMLabel
    Private WithEvents object_b75fe8f5_6274_4853_b35f_79a2146468b9 As DMLabel
End Class
