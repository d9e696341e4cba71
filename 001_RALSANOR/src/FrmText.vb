Imports System.Runtime.CompilerServices

Public Class FrmText
    Private Sub FrmText_Load(sender As Object, e As EventArgs) Handles Me.Load
        Common_PS_RF.SetFormIcon(Me)
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1_special_dm_1.KeyPress
        ' Escape closes the form from inside the text box.
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        ElseIf e.KeyChar = Convert.ToChar(1) Then
            DirectCast(sender, TextBox).SelectAll()
            e.Handled = True
        End If
    End Sub

End Class
