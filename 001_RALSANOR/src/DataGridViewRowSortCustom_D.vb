Option Compare Text

''' <summary>
''' Orders detached copies of database rows by one column. Two numeric values compare as numbers,
''' anything else as text without regard to case; empty values go last in either direction.
''' </summary>
Public Class DataGridViewRowSortCustom_D
    Implements IComparer(Of DataRow)

    Private ReadOnly _Field As String
    Private ReadOnly _Direction As ComponentModel.ListSortDirection

    Public Sub New(Field As String, Direction As ComponentModel.ListSortDirection)
        _Field = Field
        _Direction = Direction
    End Sub

    Public Function Compare(x As DataRow, y As DataRow) As Integer Implements IComparer(Of DataRow).Compare
        Dim X1 As String = x(_Field).ToString.Trim
        Dim Y1 As String = y(_Field).ToString.Trim
        Dim Result As Integer
        Dim Dx As Double, Dy As Double
        If X1 = String.Empty OrElse Y1 = String.Empty Then
            ' Empty cells stay at the bottom whatever the direction.
            Result = If(X1 = Y1, 0, If(X1 = String.Empty, 1, -1))
        ElseIf Double.TryParse(X1, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Dx) AndAlso
           Double.TryParse(Y1, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Dy) Then
            Result = Dx.CompareTo(Dy)
        Else
            Result = String.Compare(X1, Y1, StringComparison.OrdinalIgnoreCase)
        End If
        If _Direction = ComponentModel.ListSortDirection.Descending AndAlso X1 <> String.Empty AndAlso Y1 <> String.Empty Then Result = -Result
        ' Equal cells keep their rows' order, which List.Sort alone does not.
        If Result = 0 AndAlso x.Table.Columns.Contains("INDEX") Then Result = Val(x("INDEX")).CompareTo(Val(y("INDEX")))
        Return Result
    End Function
End Class
