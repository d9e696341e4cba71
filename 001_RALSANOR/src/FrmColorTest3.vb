''' <summary>
''' Developer test screen: 64 grey levels from black to white, to judge contrast of text colours.
''' </summary>
Public Class FrmColorTest3

    Private Sub FrmColorTest3_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim Colors As New List(Of Color)
        For i As Integer = 0 To 63
            Dim v As Integer = i * 255 \ 63
            Colors.Add(Color.FromArgb(v, v, v))
        Next
        FrmColorTest1.DrawSwatches(e.Graphics, ClientSize, Colors)
    End Sub

    Private Sub FrmColorTest3_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Invalidate()
    End Sub

End Class
