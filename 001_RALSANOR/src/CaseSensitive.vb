''' <summary>
''' Matches a string against a wildcard pattern using the Visual Basic Like operator.
''' </summary>
Module CaseSensitive
    Public Function Like1(InStr As String, Pattern As String) As Boolean
        Return InStr Like Pattern
    End Function
End Module
