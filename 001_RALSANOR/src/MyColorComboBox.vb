''' <summary>
''' Colour list of the options window. An item that names a known colour is drawn with a swatch
''' of that colour before its name; other items ("None", "Same As Border", ...) are drawn as
''' plain text.
''' </summary>
Public Class MyColorComboBox
    Inherits DMComboBox

    Sub New()
        DrawMode = DrawMode.OwnerDrawFixed
    End Sub

    Private Sub MyColorComboBox_DrawItem(sender As Object, e As DrawItemEventArgs) Handles Me.DrawItem
        If e.Index < 0 OrElse e.Index >= Items.Count Then Exit Sub
        e.DrawBackground()
        Dim Name As String = CStr(Items(e.Index))
        Dim Left As Integer = e.Bounds.X + 2
        Dim Swatch As Color = Color.FromName(Name)
        If Swatch.IsKnownColor Then
            Dim Box As New Rectangle(e.Bounds.X + 2, e.Bounds.Y + 2, 20, e.Bounds.Height - 4)
            Using b As New SolidBrush(Swatch)
                e.Graphics.FillRectangle(b, Box)
            End Using
            e.Graphics.DrawRectangle(Pens.Black, Box)
            Left = Box.Right + 4
        End If
        Using b As New SolidBrush(If(Enabled, e.ForeColor, SystemColors.GrayText))
            e.Graphics.DrawString(Name, e.Font, b, Left, e.Bounds.Y + 1)
        End Using
        e.DrawFocusRectangle()
    End Sub

End Class
