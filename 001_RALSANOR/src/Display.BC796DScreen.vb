' Renders 64 character positions of _Data onto a Graphics surface, passing DrawDM796 one byte or
' DrawFont796 the whole array, depending on Main.EmulateFonts_A.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class Display
    Inherits System.Windows.Forms.UserControl

    ' This is the text string to be displayed on the screen.

    Private Sub Draw796(g As Graphics)
        Dim p As Integer
        Dim asc As New ASCIIEncoding()
        ' _Data needs at least 64 characters because positions 0 to 63 are indexed directly.
        Dim ret As Byte() = asc.GetBytes(_Data)

        For p = 0 To 63
            If Main.EmulateFonts_A Then
                DrawDM796(g, p, ret(p))
            Else
                DrawFont796(g, p, ret)
            End If
        Next
    End Sub

End Class
