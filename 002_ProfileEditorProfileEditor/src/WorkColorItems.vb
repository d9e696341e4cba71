''' <summary>
''' Pairs a Color with a name string; the constructor assigns both public fields.
''' </summary>
Public Class WorkColorItems
    Public ColorCode As Color
    Public ColorName As String

    Public Sub New(ColorCode As Color, ColorName As String)
        Me.ColorCode = ColorCode
        Me.ColorName = ColorName
    End Sub
End Class
