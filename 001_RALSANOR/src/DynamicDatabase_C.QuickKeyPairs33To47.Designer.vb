Partial Class DynamicDatabase_C
    Inherits BaseForm

    Friend WithEvents CheckBox_TP3_33 As CheckBox
    Friend WithEvents CheckBox_TP3_66 As CheckBox
    Friend WithEvents CheckBox_TP3_34 As CheckBox
    Friend WithEvents CheckBox_TP3_65 As CheckBox
    Friend WithEvents CheckBox_TP3_35 As CheckBox
    Friend WithEvents CheckBox_TP3_64 As CheckBox
    Friend WithEvents CheckBox_TP3_36 As CheckBox
    Friend WithEvents CheckBox_TP3_63 As CheckBox
    Friend WithEvents CheckBox_TP3_37 As CheckBox
    Friend WithEvents CheckBox_TP3_62 As CheckBox
    Friend WithEvents CheckBox_TP3_38 As CheckBox
    Friend WithEvents CheckBox_TP3_61 As CheckBox
    Friend WithEvents CheckBox_TP3_39 As CheckBox
    Friend WithEvents CheckBox_TP3_60 As CheckBox
    Friend WithEvents CheckBox_TP3_40 As CheckBox
    Friend WithEvents CheckBox_TP3_59 As CheckBox
    Friend WithEvents CheckBox_TP3_41 As CheckBox
    Friend WithEvents CheckBox_TP3_58 As CheckBox
    Friend WithEvents CheckBox_TP3_42 As CheckBox
    Friend WithEvents CheckBox_TP3_57 As CheckBox
    Friend WithEvents CheckBox_TP3_43 As CheckBox
    Friend WithEvents CheckBox_TP3_56 As CheckBox
    Friend WithEvents CheckBox_TP3_44 As CheckBox
    Friend WithEvents CheckBox_TP3_55 As CheckBox
    Friend WithEvents CheckBox_TP3_45 As CheckBox
    Friend WithEvents CheckBox_TP3_54 As CheckBox
    Friend WithEvents CheckBox_TP3_46 As CheckBox
    Friend WithEvents CheckBox_TP3_53 As CheckBox
    Friend WithEvents CheckBox_TP3_47 As CheckBox
    Friend WithEvents CheckBox_TP3_52 As CheckBox
End Class
