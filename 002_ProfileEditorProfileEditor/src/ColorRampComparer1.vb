' Orders object arrays by the Color at index 2, which Step maps to a key tuple compared item by
' item: hue band, then lightness, then brightness band.
Imports System.Collections.Generic
Imports System.Drawing

Friend Class ColorRampComparer1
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

        ' The weighted sum is at most 255, so lightness runs from 0 to 16. Pure red gives
        ' sqrt(61.5), which rounds to 8. Its hue 0, rotated to 90, gives 1 - 0.25 = 0.75 and band
        ' 6. Brightness 0.5 gives 4, so the key is (6, 8, 4).
        Dim lightness As Integer = CInt(Math.Sqrt(0.241 * color.R + 0.691 * color.G + 0.068 * color.B))
        Dim hue As Single = 1.0F - Rotate(color.GetHue, 90.0F) / 360.0F
        Dim saturation As Single = color.GetBrightness()
        Dim h As Integer = CInt(hue * repetitions)
        Dim s As Integer = CInt(saturation * repetitions)
        Return Tuple.Create(h, lightness, s)
    End Function

    ' Shifts the hues to make the colors more aligned with the value and saturation ramps.
    Private Function Rotate(ByVal angle As Single, ByVal degrees As Single) As Single
        angle = (angle + degrees) Mod 360.0F
        If angle < 0.0F Then angle += 360.0F
        Return angle
    End Function

End Class
