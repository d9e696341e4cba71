' Checkbox whose click, and so its toggle, is dropped unless fMain.Allow grants RW.
Imports System.Windows.Forms

Public Class MyRW_CheckBox_A
    Inherits DMCheckBox

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If Not fMain.Allow(Enm_permissions.RW, Nothing) Then Exit Sub
        MyBase.OnClick(e)
    End Sub

End Class
