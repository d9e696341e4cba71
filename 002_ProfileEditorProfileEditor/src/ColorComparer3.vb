' Orders object arrays by the Color held at index 2: ascending hue, then saturation, then
' brightness, the same rule ColorComparer1 applies to names.
Imports System.Drawing, System.Collections.Generic

Public Class ColorComparer3
    Implements IComparer(Of Object())

    Public Function Compare(x() As Object, y() As Object) As Integer Implements IComparer(Of Object()).Compare
        ' Each array needs at least three elements with a boxed Color at index 2, or the index or
        ' the cast throws.
        Dim colorX As Color = CType(x(2), Color)
        Dim colorY As Color = CType(y(2), Color)
        Dim hX As Single = colorX.GetHue()
        Dim hY As Single = colorY.GetHue()
        Dim sX As Single = colorX.GetSaturation()
        Dim sY As Single = colorY.GetSaturation()
        Dim bX As Single = colorX.GetBrightness()
        Dim bY As Single = colorY.GetBrightness()

        ' For example two grays share hue 0 and saturation 0, so the lighter one sorts after the
        ' darker.
        If colorX = colorY Then
            Return 0
        ElseIf hX < hY Then
            Return -1
        ElseIf hX > hY Then
            Return 1
        Else
            ' Hue is equal, so compare Saturation
            If sX < sY Then
                Return -1
            ElseIf sX > sY Then
                Return 1
            Else
                ' Saturation is equal, so compare Brightness
                If bX < bY Then
                    Return -1
                ElseIf bX > bY Then
                    Return 1
                Else
                    Return 0
                End If
            End If
        End If
    End Function
End Class
