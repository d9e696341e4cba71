' Orders a comma-separated string x against y by the Val of x's first field, so "12,abc" against
' "7" returns 1.
Imports System.Runtime.Serialization.Formatters.Binary

Public Class ArrayListComparer
    Implements IComparer

    Private Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        Dim str() As String
        str = CStr(x).Split(","c)
        If Val(str(0)) = Val(y) Then Return 0
        If Val(str(0)) < Val(y) Then Return -1
        If Val(str(0)) > Val(y) Then Return 1
        Return 0
    End Function

End Class
