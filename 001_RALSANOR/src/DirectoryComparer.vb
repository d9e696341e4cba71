Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Public Class DirectoryComparer
    Implements IComparer

    Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim result As Integer = 0
        ' Both arguments must be DirectoryInfo: any other type makes CType throw
        ' InvalidCastException, and Nothing fails when Name is read.
        Dim dir1 As DirectoryInfo = CType(x, DirectoryInfo)
        Dim dir2 As DirectoryInfo = CType(y, DirectoryInfo)

        ' Culture-sensitive, case-sensitive name order using the current culture, not ordinal.
        result = String.Compare(dir1.Name, dir2.Name)

        ' Negative sorts x first, positive sorts y first, zero means equal names.
        Return result
    End Function

End Class
