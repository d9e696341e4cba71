''' <summary>
''' Adds two string extension methods: one removes every space character and lowercases the result,
''' and the other splits text at each tab character.
''' </summary>
Friend Module Extensions
    <System.Runtime.CompilerServices.Extension()>
    Public Function ReplaceNoSpacesToLower(ByVal OldValue As String) As String
        Return OldValue.Replace(" ", String.Empty).ToLower
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function SplitTab(ByVal InStr As String) As String()
        Return InStr.Split(vbTab)
    End Function
End Module
