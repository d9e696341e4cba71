''' <summary>
''' List of colour assignments of the options window. Each item is a String() pair of a key and
''' a colour name; the key is drawn after a swatch of its colour.
''' </summary>
Public Class MyComboBoxSpecial
    Inherits DMComboBox

    Sub New()
        DrawMode = DrawMode.OwnerDrawFixed
    End Sub

    Private Sub MyComboBoxSpecial_DrawItem(sender As Object, e As DrawItemEventArgs) Handles Me.DrawItem
        If e.Index < 0 OrElse e.Index >= Items.Count Then Exit Sub
        e.DrawBackground()
        Dim Pair() As String = TryCast(Items(e.Index), String())
        Dim ItemText As String = If(Pair Is Nothing, CStr(Items(e.Index)), Pair(0))
        Dim TextLeft As Integer = e.Bounds.X + 2
        If Pair IsNot Nothing AndAlso Pair.Length > 1 Then
            Dim Box As New Rectangle(e.Bounds.X + 2, e.Bounds.Y + 2, 20, e.Bounds.Height - 4)
            Using b As New SolidBrush(Color.FromName(Pair(1)))
                e.Graphics.FillRectangle(b, Box)
            End Using
            e.Graphics.DrawRectangle(Pens.Black, Box)
            TextLeft = Box.Right + 4
            ItemText &= "  (" & Pair(1) & ")"
        End If
        Using b As New SolidBrush(If(Enabled, e.ForeColor, SystemColors.GrayText))
            e.Graphics.DrawString(ItemText, e.Font, b, TextLeft, e.Bounds.Y + 1)
        End Using
        e.DrawFocusRectangle()
    End Sub

End Class
