Partial Class FrmOptions
    Inherits BaseForm

End Class
