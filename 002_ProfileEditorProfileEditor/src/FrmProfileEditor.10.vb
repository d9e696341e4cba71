Partial Public Class FrmProfileEditor
    Inherits BaseForm

End Class
