''' <summary>
''' Developer test screen: the colour wheel in 48 hues at full and half brightness.
''' </summary>
Public Class FrmColorTest4

    Private Sub FrmColorTest4_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim Colors As New List(Of Color)
        For Brightness As Integer = 2 To 1 Step -1
            For Hue As Integer = 0 To 47
                Colors.Add(FromHue(Hue * 7.5, Brightness / 2.0))
            Next
        Next
        FrmColorTest1.DrawSwatches(e.Graphics, ClientSize, Colors)
    End Sub

    Private Shared Function FromHue(Hue As Double, Value As Double) As Color
        Dim Sector As Integer = CInt(Math.Floor(Hue / 60)) Mod 6
        Dim f As Double = Hue / 60 - Math.Floor(Hue / 60)
        Dim v As Integer = CInt(255 * Value)
        Dim q As Integer = CInt(v * (1 - f))
        Dim t As Integer = CInt(v * f)
        Select Case Sector
            Case 0 : Return Color.FromArgb(v, t, 0)
            Case 1 : Return Color.FromArgb(q, v, 0)
            Case 2 : Return Color.FromArgb(0, v, t)
            Case 3 : Return Color.FromArgb(0, q, v)
            Case 4 : Return Color.FromArgb(t, 0, v)
            Case Else : Return Color.FromArgb(v, 0, q)
        End Select
    End Function

    Private Sub FrmColorTest4_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Invalidate()
    End Sub

End Class
