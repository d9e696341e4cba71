''' <summary>
''' Developer test screen: every Windows system colour as a labelled swatch, to check how the
''' program's colours look beside the system's. It keeps its own colours in dark mode.
''' </summary>
Public Class FrmColorTest1

    Private Sub FrmColorTest1_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim Colors As New List(Of Color)
        For Each Known As KnownColor In [Enum].GetValues(GetType(KnownColor))
            Dim c As Color = Color.FromKnownColor(Known)
            If c.IsSystemColor Then Colors.Add(c)
        Next
        DrawSwatches(e.Graphics, ClientSize, Colors)
    End Sub

    ''' <summary>
    ''' Fills the area with one named swatch per colour, four to a row.
    ''' </summary>
    Friend Shared Sub DrawSwatches(g As Graphics, Area As Size, Colors As List(Of Color))
        Dim Columns As Integer = 4
        Dim w As Integer = Area.Width \ Columns
        Dim h As Integer = Math.Max(14, Area.Height \ Math.Max(1, CInt(Math.Ceiling(Colors.Count / Columns))))
        Using F As New Font("Arial", 7.5F)
            For i As Integer = 0 To Colors.Count - 1
                Dim r As New Rectangle((i Mod Columns) * w, (i \ Columns) * h, w, h)
                Using b As New SolidBrush(Colors(i))
                    g.FillRectangle(b, r)
                End Using
                Dim TextColor As Color = If(Colors(i).GetBrightness > 0.5, Color.Black, Color.White)
                TextRenderer.DrawText(g, If(Colors(i).IsNamedColor, Colors(i).Name, "#" & (Colors(i).ToArgb And &HFFFFFF).ToString("X6")), F, r, TextColor, TextFormatFlags.VerticalCenter)
            Next
        End Using
    End Sub

    Private Sub FrmColorTest1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Invalidate()
    End Sub

End Class
