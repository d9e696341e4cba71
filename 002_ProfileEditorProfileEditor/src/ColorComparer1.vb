' Orders color names by the colors they resolve to through Color.FromName: ascending hue, then
' saturation, then brightness.
Imports System.Drawing, System.Collections.Generic

Public Class ColorComparer1
    Implements IComparer(Of String)

    Public Function Compare(x As String, y As String) As Integer Implements IComparer(Of String).Compare
        Dim colorX As Color = Color.FromName(x)
        Dim colorY As Color = Color.FromName(y)
        Dim hX As Single = colorX.GetHue()
        Dim hY As Single = colorY.GetHue()
        Dim sX As Single = colorX.GetSaturation()
        Dim sY As Single = colorY.GetSaturation()
        Dim bX As Single = colorX.GetBrightness()
        Dim bY As Single = colorY.GetBrightness()

        ' Equal Color values return 0 at once, and unequal values whose hue, saturation and
        ' brightness all match also reach 0 through the final branch. Example: Red, hue 0, sorts
        ' before Blue, hue 240.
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
