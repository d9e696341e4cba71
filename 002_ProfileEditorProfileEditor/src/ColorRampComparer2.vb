' Sorts object arrays by the Color at index 2 like ColorRampComparer1, but flips one component in
' alternate hue bands so successive bands run in opposite directions.
Imports System.Collections.Generic
Imports System.Drawing

Friend Class ColorRampComparer2
    Implements IComparer(Of Object())

    Public Function Compare(x() As Object, y() As Object) As Integer Implements IComparer(Of Object()).Compare
        Dim colorX As Color = CType(x(2), Color)
        Dim colorY As Color = CType(y(2), Color)

        Dim slX As Tuple(Of Integer, Integer, Integer) = [Step](colorX)
        Dim slY As Tuple(Of Integer, Integer, Integer) = [Step](colorY)

        Return CType(slX, IComparable).CompareTo(slY)
    End Function

    Private Function [Step](ByVal color As Color, Optional ByVal repetitions As Integer = 8) _
        As Tuple(Of Integer, Integer, Integer)

        Dim lightness As Integer = CInt(Math.Sqrt(0.241 * color.R + 0.691 * color.G + 0.068 * color.B))
        Dim hue As Single = 1.0F - Rotate(color.GetHue(), 90.0F) / 360.0F
        Dim saturation As Single = color.GetBrightness()
        Dim h As Integer = CInt(hue * repetitions)
        Dim s As Integer = CInt(saturation * repetitions)
        ' Even bands reverse the brightness band and odd bands reverse lightness. Lightness can
        ' exceed 8, so the flipped value may go negative, which still orders as integers. Pure
        ' blue has lightness 4, and hue 240 rotated to 330 gives band 1, which is odd, so the key
        ' is (1, 4, 4).
        If h Mod 2 = 0 Then
            s = repetitions - s
        Else
            lightness = repetitions - lightness
        End If
        Return Tuple.Create(h, lightness, s)
    End Function

    ' Shifts the hues to make the colors more aligned with the value and saturation ramps.
    Private Function Rotate(ByVal angle As Single, ByVal degrees As Single) As Single
        angle = (angle + degrees) Mod 360.0F
        If angle < 0.0F Then angle += 360.0F
        Return angle
    End Function

End Class
