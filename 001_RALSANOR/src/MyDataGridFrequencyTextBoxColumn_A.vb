''' <summary>
''' Frequency column of the first scanner family's grids: digits and a period can be typed, and
''' the text is put in the frequency format when the editor is left.
''' </summary>
Public Class MyDataGridFrequencyTextBoxColumn_A
    Inherits DataGridTextBoxColumn

    Sub New()
        AddHandler Me.TextBox.KeyPress, AddressOf MyKeyPress
        AddHandler Me.TextBox.Leave, AddressOf MyLeave
    End Sub

    Private Sub MyKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
    End Sub

    Private Sub MyLeave(ByVal sender As Object, ByVal e As EventArgs)
        If Me.TextBox.Text.Trim <> String.Empty Then Me.TextBox.Text = General.FormatFreq1(Me.TextBox.Text.Trim)
    End Sub

End Class
