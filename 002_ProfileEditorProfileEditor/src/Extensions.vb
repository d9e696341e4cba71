Friend Module Extensions
    ''' <summary>
    ''' Example: "Ab C" becomes "abc".
    ''' </summary>
    Public Function ReplaceNoSpacesToLower(ByVal OldValue As String) As String
        Return OldValue.Replace(" ", String.Empty).ToLower
    End Function

    ''' <summary>
    ''' Splits on tabs: "a" Tab "b" gives {"a","b"}.
    ''' </summary>
    Public Function SplitTab(ByVal InStr As String) As String()
        Return InStr.Split(vbTab)
    End Function
End Module
