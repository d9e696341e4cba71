' Sorts FileInfo objects by Name with culture-sensitive String.Compare; any other argument type
' makes CType throw InvalidCastException.
Imports System.IO

Public Class FileComparer
    Implements IComparer

    Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim result As Integer = 0

        Dim file1 As FileInfo = CType(x, FileInfo)
        Dim file2 As FileInfo = CType(y, FileInfo)

        result = String.Compare(file1.Name, file2.Name)

        Return result
    End Function

End Class
