Imports System.Drawing.Text

''' <summary>
''' The installed fonts whose characters all take the same width.
''' </summary>
Public NotInheritable Class MonospacedFonts

    Private Sub New()
    End Sub

    ''' <summary>Names of the installed font families in which "i" and "W" are drawn equally wide, sorted.</summary>
    Public Shared Function GetNames() As List(Of String)
        Dim Names As New List(Of String)
        Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp), Fonts As New InstalledFontCollection
            For Each Family As FontFamily In Fonts.Families
                If Not Family.IsStyleAvailable(FontStyle.Regular) Then Continue For
                Using f As New Font(Family, 10)
                    Dim Narrow As Single = g.MeasureString("iiiiiiiiii", f, PointF.Empty, StringFormat.GenericTypographic).Width
                    Dim Wide As Single = g.MeasureString("WWWWWWWWWW", f, PointF.Empty, StringFormat.GenericTypographic).Width
                    If Math.Abs(Narrow - Wide) < 0.5 Then Names.Add(Family.Name)
                End Using
            Next
        End Using
        Names.Sort()
        Return Names
    End Function

End Class
