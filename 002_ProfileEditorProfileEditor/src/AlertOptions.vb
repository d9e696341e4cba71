''' <summary>
''' Sets up two combo boxes from an optional comma-separated Tag, falls back to the first entry of
''' each when nothing matched, and keeps the second box enabled only while the first is not "Off".
''' </summary>
Public Class AlertOptions

    Private Sub AlertOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.Tag IsNot Nothing Then
            Dim s() As String = Me.Tag.ToString().Split(","c)
            ' A Tag such as "A,B" fills both boxes; a Tag with no comma is ignored.
            If s.Length > 1 Then
                Me.ComboBox1.Text = s(0)
                Me.ComboBox2.Text = s(1)
            End If
        End If
        If Me.ComboBox1.SelectedIndex = -1 Then
            Me.ComboBox1.SelectedIndex = 0
        End If
        If Me.ComboBox2.SelectedIndex = -1 Then
            Me.ComboBox2.SelectedIndex = 0
        End If
        ' Run once by hand so ComboBox2's enabled state matches whatever ComboBox1 holds after
        ' loading.
        ComboBox1_SelectedIndexChanged(Nothing, Nothing)
        Me.button1.Select()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.Text = "Off" Then
            ComboBox2.Enabled = False
        Else
            ComboBox2.Enabled = True
        End If
    End Sub
End Class
