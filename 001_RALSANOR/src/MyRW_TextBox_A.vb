Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Conversion
Imports Microsoft.VisualBasic.Strings

Public Class MyRW_TextBox_A
    Inherits DMTextBox

    Private Sub MyRWTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete key performs a change and since rwonly textboxs should not change then this disables this function
            e.Handled = Not (fMain.Allow(Enm_permissions.R, Nothing))
        End If
    End Sub

    Private Sub MyRWTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPress performs a change and since rwonly textboxs should not change then this disables this function
        e.Handled = Not (fMain.Allow(Enm_permissions.R, Nothing))
    End Sub

    Private Sub MyRWTextBox_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        Me.Text = Me.Text.Trim
        ' Val reads only the leading number, and Format pads it to six digits, so "42" becomes
        ' "000042". Zero or non-numeric text becomes "000000", which is then cleared to empty.
        Dim sFormatted As String = Format(Val(Me.Text), "000000")
        Me.Text = If(sFormatted = "000000", "", sFormatted)
    End Sub

End Class
