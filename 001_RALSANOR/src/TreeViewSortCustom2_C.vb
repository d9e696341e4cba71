Option Compare Text

''' <summary>
''' Compares the third scanner family's nodes by the value of one grid column, taken from each
''' node's tab separated Tag. A column with no field in the node's record compares by the node text.
''' </summary>
Public Class TreeViewSortCustom2_C
    Implements IComparer(Of TreeNode)

    Private ReadOnly _DataPropertyName As String
    Private ReadOnly _SortDirection As System.ComponentModel.ListSortDirection
    Private _count As Long

    Public Sub New(ByVal List As List(Of TreeNode), ByVal DataPropertyName As String, ByVal SortDirection As System.ComponentModel.ListSortDirection)
        _DataPropertyName = DataPropertyName
        _SortDirection = SortDirection
    End Sub

    Public Function Compare(ByVal x As TreeNode, ByVal y As TreeNode) As Integer Implements IComparer(Of TreeNode).Compare
        If x Is Nothing OrElse y Is Nothing Then Return 0

        _count += 1
        ' Pending window messages are processed on every 100th comparison.
        If _count Mod 100 = 0 Then Application.DoEvents()

        Dim NumberX As Boolean, NumberY As Boolean
        Dim ValueX As String = FieldValue(x, NumberX)
        Dim ValueY As String = FieldValue(y, NumberY)
        Dim Result As Integer
        If NumberX OrElse NumberY Then
            Result = Val(ValueX).CompareTo(Val(ValueY))
        Else
            Result = String.Compare(ValueX, ValueY, StringComparison.CurrentCultureIgnoreCase)
        End If
        If _SortDirection = System.ComponentModel.ListSortDirection.Descending Then Result *= -1
        Return Result
    End Function

    Private Function FieldValue(ByVal Node As TreeNode, ByRef IsNumber As Boolean) As String
        If Node.Tag Is Nothing Then Return Node.Text
        Dim Data() As String = Node.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)(0).Split(vbTab(0))
        ' The clicked column's field in the record layout the grids show; a value that is a number
        ' compares by value.
        Dim Field As Object() = DynamicDatabase_C.LookupTable(Data(0), String.Empty).Cast(Of Object()).FirstOrDefault(Function(f) CStr(f(5)) = _DataPropertyName)
        If Field Is Nothing OrElse CInt(Field(1)) >= Data.Length Then Return Node.Text
        IsNumber = IsNumeric(Data(CInt(Field(1))))
        Return Data(CInt(Field(1)))
    End Function

End Class
