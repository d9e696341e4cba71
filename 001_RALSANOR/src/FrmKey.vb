''' <summary>
''' Lets the user type a registration name and key. The key goes to PSS.CheckKey, which accepts
''' none, so the dialog only ever reports the key as not valid.
''' </summary>
Public Class FrmKey
    Inherits BaseForm

    ''' <summary>Checks the typed key; a refused key is reported in Label3 and the dialog stays open.</summary>
    Public Function EnterKey() As Boolean
        If PSS.CheckKey(TextBox1.Text.Trim, TextBox2.Text.Trim) Then Return True
        Label3.Text = "The key is not valid."
        Return False
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If EnterKey() Then
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
