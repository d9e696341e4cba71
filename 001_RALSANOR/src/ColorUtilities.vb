''' <summary>
''' Colour arithmetic for the drawn controls.
''' </summary>
Public NotInheritable Class ColorUtilities

    Private Sub New()
    End Sub

    ''' <summary>The colour with its hue and saturation kept and its lightness set to Brightness (0 black to 1 white).</summary>
    Public Shared Function SetBrightness(Color As Color, Brightness As Double) As Color
        Dim h As Double = Color.GetHue / 360
        Dim s As Double = Color.GetSaturation
        Dim l As Double = Math.Max(0, Math.Min(1, Brightness))
        If s = 0 Then
            Dim v As Integer = CInt(l * 255)
            Return Drawing.Color.FromArgb(Color.A, v, v, v)
        End If
        Dim q As Double = If(l < 0.5, l * (1 + s), l + s - l * s)
        Dim p As Double = 2 * l - q
        Return Drawing.Color.FromArgb(Color.A, Channel(p, q, h + 1 / 3), Channel(p, q, h), Channel(p, q, h - 1 / 3))
    End Function

    Private Shared Function Channel(p As Double, q As Double, t As Double) As Integer
        If t < 0 Then t += 1
        If t > 1 Then t -= 1
        Dim v As Double
        If t < 1 / 6 Then
            v = p + (q - p) * 6 * t
        ElseIf t < 1 / 2 Then
            v = q
        ElseIf t < 2 / 3 Then
            v = p + (q - p) * (2 / 3 - t) * 6
        Else
            v = p
        End If
        Return CInt(Math.Round(v * 255))
    End Function

End Class
