Partial Class FrmOptions
    Inherits BaseForm

    Public WithEvents Label3 As DMLabel
    Public WithEvents CheckBox7 As DMCheckBox
    Public WithEvents ComboBox9 As DMComboBox
    Public WithEvents Label8 As DMLabel
    Public WithEvents Label9 As DMLabel
    Public WithEvents ComboBox17 As MyColorComboBox
    Public WithEvents Label11 As DMLabel
    Public WithEvents ComboBox19 As MyColorComboBox
    Public WithEvents Label12 As DMLabel
    Public WithEvents ComboBox18 As MyColorComboBox
    Public WithEvents Label22 As DMLabel
    Public WithEvents ComboBox16 As MyColorComboBox
    Public WithEvents CheckBox8 As DMCheckBox
    Public WithEvents Label24 As DMLabel
    Public WithEvents ComboBox21 As MyColorComboBox
    Public WithEvents Label33 As DMLabel
End Class
