' Orders tree nodes so that those whose tab-separated Tag begins with T-Group come before Site
' nodes, with each group ordered by its text, by prefixing 1 or 2 to the text and comparing the
' results.
Option Compare Text

Public Class TreeNode_DeptTop
    Implements IComparer(Of TreeNode)

    Dim _x As String = String.Empty
    Dim _y As String = String.Empty
    Dim _result As Integer

    Public Function Compare(x As TreeNode, y As TreeNode) As Integer Implements IComparer(Of TreeNode).Compare
        Select Case x.Tag.ToString.Split(vbTab)(0)
            Case "T-Group"
                _x = "1" & x.Text
            Case "Site"
                _x = "2" & x.Text
        End Select

        Select Case y.Tag.ToString.Split(vbTab)(0)
            Case "T-Group"
                _y = "1" & y.Text
            Case "Site"
                _y = "2" & y.Text
        End Select

        _result = _x.CompareTo(_y)
        Return _result
    End Function
End Class
