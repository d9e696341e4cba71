' Orders color names by hue, then brightness, then saturation, each ascending, using the sign from
' Single.CompareTo. Unlike ColorComparer1, brightness is checked before saturation.
Imports System.Drawing, System.Collections.Generic

Public Class ColorComparer2
    Implements IComparer(Of String)

    Public Function Compare(x As String, y As String) As Integer Implements IComparer(Of String).Compare
        Dim colorX As Color = Color.FromName(x)
        Dim colorY As Color = Color.FromName(y)

        Dim hue As Single = colorX.GetHue().CompareTo(colorY.GetHue())
        If hue <> 0 Then Return CInt(hue)

        Dim brightness As Single = colorX.GetBrightness().CompareTo(colorY.GetBrightness())
        If brightness <> 0 Then Return CInt(brightness)

        Dim saturation As Single = colorX.GetSaturation().CompareTo(colorY.GetSaturation())
        If saturation <> 0 Then Return CInt(saturation)

        Return 0
    End Function
End Class
