''' <summary>
''' Orders grid columns the way the user sees them, by DisplayIndex.
''' </summary>
Public Class DataGridViewColumnSort
    Implements IComparer(Of DataGridViewColumn)

    Public Function Compare(x As DataGridViewColumn, y As DataGridViewColumn) As Integer Implements IComparer(Of DataGridViewColumn).Compare
        Return x.DisplayIndex.CompareTo(y.DisplayIndex)
    End Function
End Class
