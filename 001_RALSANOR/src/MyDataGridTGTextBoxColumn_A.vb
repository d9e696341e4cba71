''' <summary>
''' Talk group ID column of the first scanner family's trunk list grids: digits, a dash and the
''' letters of the talk group formats can be typed.
''' </summary>
Public Class MyDataGridTGTextBoxColumn_A
    Inherits DataGridTextBoxColumn

    Sub New()
        AddHandler Me.TextBox.KeyPress, AddressOf MyKeyPress
    End Sub

    Private Sub MyKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        e.Handled = General.TextBoxNumbersDashiAFhOnly(e)
    End Sub

End Class
