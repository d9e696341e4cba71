Option Compare Text

''' <summary>
''' Sorts the third scanner family's tree by name with sites first. Its tags are tab or comma
''' separated with the record type in field 0 and the name in field 3; Site names get an AAAA
''' prefix and department (C-Group, T-Group) names a ZZZZ prefix. Trunk frequencies sort by
''' frequency and LCN. The order is always ascending.
''' </summary>
Public Class TreeViewSortAlpha_SitesTop_C
    Implements IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim NodeX As TreeNode = TryCast(x, TreeNode)
        Dim NodeY As TreeNode = TryCast(y, TreeNode)
        If NodeX Is Nothing OrElse NodeY Is Nothing Then Return 0
        Return String.Compare(SortKey(NodeX), SortKey(NodeY), StringComparison.CurrentCultureIgnoreCase)
    End Function

    Private Function SortKey(ByVal Node As TreeNode) As String
        If Node.Tag Is Nothing Then Return Node.Text
        Dim Data() As String = Node.Tag.ToString.Split(New String() {vbTab, ","}, StringSplitOptions.None)
        Dim Name As String = If(Data.Length > 3, Data(3), Node.Text)
        Select Case Data(0)
            Case "Site"
                Return "AAAA" & Name
            Case "C-Group", "T-Group"
                Return "ZZZZ" & Name
            Case "T-Freq"
                If Data.Length > 6 Then Return Data(5) & "-" & Data(6)
        End Select
        Return Name
    End Function

End Class
