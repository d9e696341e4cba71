Partial Class DynamicDatabase_C
    Inherits BaseForm

    Friend WithEvents CheckBox_TP3_18 As CheckBox
    Friend WithEvents CheckBox_TP3_81 As CheckBox
    Friend WithEvents CheckBox_TP3_19 As CheckBox
    Friend WithEvents CheckBox_TP3_80 As CheckBox
    Friend WithEvents CheckBox_TP3_20 As CheckBox
    Friend WithEvents CheckBox_TP3_79 As CheckBox
    Friend WithEvents CheckBox_TP3_21 As CheckBox
    Friend WithEvents CheckBox_TP3_78 As CheckBox
    Friend WithEvents CheckBox_TP3_22 As CheckBox
    Friend WithEvents CheckBox_TP3_77 As CheckBox
    Friend WithEvents CheckBox_TP3_23 As CheckBox
    Friend WithEvents CheckBox_TP3_76 As CheckBox
    Friend WithEvents CheckBox_TP3_24 As CheckBox
    Friend WithEvents CheckBox_TP3_75 As CheckBox
    Friend WithEvents CheckBox_TP3_25 As CheckBox
    Friend WithEvents CheckBox_TP3_74 As CheckBox
    Friend WithEvents CheckBox_TP3_26 As CheckBox
    Friend WithEvents CheckBox_TP3_73 As CheckBox
    Friend WithEvents CheckBox_TP3_27 As CheckBox
    Friend WithEvents CheckBox_TP3_72 As CheckBox
    Friend WithEvents CheckBox_TP3_28 As CheckBox
    Friend WithEvents CheckBox_TP3_71 As CheckBox
    Friend WithEvents CheckBox_TP3_29 As CheckBox
    Friend WithEvents CheckBox_TP3_70 As CheckBox
    Friend WithEvents CheckBox_TP3_30 As CheckBox
    Friend WithEvents CheckBox_TP3_69 As CheckBox
    Friend WithEvents CheckBox_TP3_31 As CheckBox
    Friend WithEvents CheckBox_TP3_68 As CheckBox
    Friend WithEvents CheckBox_TP3_32 As CheckBox
    Friend WithEvents CheckBox_TP3_67 As CheckBox
End Class
