Partial Class DynamicDatabase_C
    Inherits BaseForm

    Friend WithEvents CheckBox_TP3_03 As CheckBox
    Friend WithEvents CheckBox_TP3_96 As CheckBox
    Friend WithEvents CheckBox_TP3_04 As CheckBox
    Friend WithEvents CheckBox_TP3_95 As CheckBox
    Friend WithEvents CheckBox_TP3_05 As CheckBox
    Friend WithEvents CheckBox_TP3_94 As CheckBox
    Friend WithEvents CheckBox_TP3_06 As CheckBox
    Friend WithEvents CheckBox_TP3_93 As CheckBox
    Friend WithEvents CheckBox_TP3_07 As CheckBox
    Friend WithEvents CheckBox_TP3_92 As CheckBox
    Friend WithEvents CheckBox_TP3_08 As CheckBox
    Friend WithEvents CheckBox_TP3_91 As CheckBox
    Friend WithEvents CheckBox_TP3_09 As CheckBox
    Friend WithEvents CheckBox_TP3_90 As CheckBox
    Friend WithEvents CheckBox_TP3_10 As CheckBox
    Friend WithEvents CheckBox_TP3_89 As CheckBox
    Friend WithEvents CheckBox_TP3_11 As CheckBox
    Friend WithEvents CheckBox_TP3_88 As CheckBox
    Friend WithEvents CheckBox_TP3_12 As CheckBox
    Friend WithEvents CheckBox_TP3_87 As CheckBox
    Friend WithEvents CheckBox_TP3_13 As CheckBox
    Friend WithEvents CheckBox_TP3_86 As CheckBox
    Friend WithEvents CheckBox_TP3_14 As CheckBox
    Friend WithEvents CheckBox_TP3_85 As CheckBox
    Friend WithEvents CheckBox_TP3_15 As CheckBox
    Friend WithEvents CheckBox_TP3_84 As CheckBox
    Friend WithEvents CheckBox_TP3_16 As CheckBox
    Friend WithEvents CheckBox_TP3_83 As CheckBox
    Friend WithEvents CheckBox_TP3_17 As CheckBox
    Friend WithEvents CheckBox_TP3_82 As CheckBox
End Class
