''' <summary>
''' One row of the fire tone-out log grid: the tones heard, where and when. Every field is kept as
''' the text the grid shows; FTOSorter turns numbers and dates back when it sorts.
''' </summary>
Public Class FTOData
    Public Property Name As String = String.Empty
    Public Property Frequency As String = String.Empty
    Public Property ToneA As String = String.Empty
    Public Property ToneB As String = String.Empty
    Public Property Hits As String = String.Empty
    Public Property Duration As String = String.Empty
    Public Property StartDateTime As String = String.Empty
    Public Property EndDateTime As String = String.Empty
End Class
