''' <summary>
''' Developer test screen: the named web colours as labelled swatches.
''' </summary>
Public Class FrmColorTest2

    Private Sub FrmColorTest2_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim Colors As New List(Of Color)
        For Each Known As KnownColor In [Enum].GetValues(GetType(KnownColor))
            Dim c As Color = Color.FromKnownColor(Known)
            If Not c.IsSystemColor AndAlso c.A = 255 Then Colors.Add(c)
        Next
        FrmColorTest1.DrawSwatches(e.Graphics, ClientSize, Colors)
    End Sub

    Private Sub FrmColorTest2_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Invalidate()
    End Sub

End Class
