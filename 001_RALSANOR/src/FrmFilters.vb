Option Compare Text

''' <summary>
''' Edits the list of audio filter frequencies (Hz). The caller fills ListBox1 before showing the
''' dialog and reads it back afterwards, keeping only numeric entries.
''' </summary>
Public Class FrmFilters

    Private Sub FrmFilters_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Value As String = TextBox1.Text.Trim
        If Not IsNumericStr(Value) Then
            Message(Me, "Enter The Filter Frequency In Hz", False)
            Exit Sub
        End If
        If Not ListBox1.Items.Contains(Value) Then ListBox1.Items.Add(Value)
        TextBox1.Clear()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ListBox1.SelectedIndex > -1 Then ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
    End Sub

End Class
