''' <summary>
''' Message box shown as a MyMessageBoxForm, so it sits centred on its owner.
''' </summary>
Public NotInheritable Class MyMessageBox

    Private Sub New()
    End Sub

    Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
        Using box As New MyMessageBoxForm(text, caption, buttons, icon)
            If owner Is Nothing Then
                box.StartPosition = FormStartPosition.CenterScreen
                Return box.ShowDialog()
            End If
            Return box.ShowDialog(owner)
        End Using
    End Function

End Class
