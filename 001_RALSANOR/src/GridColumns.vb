''' <summary>
''' Holds one grid column's name, header text, count and scanner-type visibility flag; ToString
''' returns Name, so a list control showing these objects displays the name.
''' </summary>
Public Class GridColumns
    Sub New(Name As String, HeaderText As String, Count As Integer, Optional ScannerTypeVisible As Boolean = True)
        _Name = Name
        _HeaderText = HeaderText
        _Count = Count
        _ScannerTypeVisible = ScannerTypeVisible
    End Sub
    Public Property Name As String
    Public Property HeaderText As String
    Public Property Count As Integer
    Public Property ScannerTypeVisible As Boolean
    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
