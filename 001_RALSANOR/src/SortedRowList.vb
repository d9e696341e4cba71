''' <summary>
''' The rows of a recorder grid with the column they are sorted by: SortName and SortOrder
''' (0 ascending, 1 descending) for the current sort, PreviousSortName and PreviousSortOrder for
''' the one before, which breaks ties.
''' </summary>
Public Class SortedRowList(Of T)
    Inherits List(Of T)

    Public Property SortName As String = String.Empty
    Public Property SortOrder As Integer
    Public Property PreviousSortName As String = String.Empty
    Public Property PreviousSortOrder As Integer
End Class
