' Combo box that ignores clicks and left-button presses without RW permission, and keys without R
' permission.
Imports System.Windows.Forms

Public Class MyRW_ComboBox_A
    Inherits DMComboBox

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If Not fMain.Allow(Enm_permissions.RW, Nothing) Then Exit Sub
        MyBase.OnClick(e)
    End Sub


    Protected Overrides Sub WndProc(ByRef m As Message)
        ' &H201 and &H203 are left-button down and double-click; returning without MyBase.WndProc
        ' keeps the list from opening.
        If m.Msg = &H201 OrElse m.Msg = &H203 Then 'WM_LBUTTONDOWN
            If Not fMain.Allow(Enm_permissions.RW, Nothing) Then
                'MyBase.OnClick is never called.
                Exit Sub
            End If
        End If
        MyBase.WndProc(m)

    End Sub

    Private Sub MyRW_ComboBox_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        e.Handled = Not fMain.Allow(Enm_permissions.R, Nothing)

    End Sub

End Class
