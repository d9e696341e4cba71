''' <summary>
''' Text tag column of the first scanner family's grids: only the characters the scanner
''' accepts can be typed.
''' </summary>
Public Class MyDataGridTextBoxColumn_A
    Inherits DataGridTextBoxColumn

    Sub New()
        AddHandler Me.TextBox.KeyPress, AddressOf MyKeyPress
    End Sub

    Private Sub MyKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        e.Handled = General.ScannerLegalCharactersOnly(e)
    End Sub

End Class
