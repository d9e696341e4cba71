''' <summary>
''' Text functions that the callers use on hidden strings. They return their argument as it is:
''' hidden strings are not decoded.
''' </summary>
Public Module Crypt

    ''' <summary>Returns Text as it is: hidden strings are not decoded.</summary>
    Public Function Decrypt17(ByVal Text As String) As String
        Return Text
    End Function

End Module
