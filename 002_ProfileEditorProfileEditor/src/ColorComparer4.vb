' Orders object arrays by the hue alone of the Color at index 2, so colors of equal hue, such as
' white and black (both 0), compare as 0.
Imports System.Drawing, System.Collections.Generic

Public Class ColorComparer4
    Implements IComparer(Of Object())

    Public Function Compare(x() As Object, y() As Object) As Integer Implements IComparer(Of Object()).Compare
        Dim colorX As Color = CType(x(2), Color)
        Dim colorY As Color = CType(y(2), Color)

        If colorX = colorY Then
            Return 0
        Else
            Return colorX.GetHue().CompareTo(colorY.GetHue())
        End If
    End Function
End Class
