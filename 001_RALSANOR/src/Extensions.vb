Imports System.Runtime.CompilerServices
Imports System.Text

''' <summary>
''' Extends the string functionality.
''' </summary>
<Extension()>
Module Extensions

    ''' <summary>
    ''' Pass in the string you want to be formatted.<br/>
    ''' Removes the normal VB space chars and makes it all lower case.<br/>
    ''' <example>
    ''' Dim FormattedString As String = OldString.ReplaceNoSpacesToLower
    ''' </example>
    ''' </summary>
    ''' <returns>Returns a string with no spaces and all lower case</returns>
    <Extension()>
    Public Function ReplaceNoSpacesToLower(OldValue As String) As String
        ' Only the plain space character is removed; tabs and other whitespace stay. ToLower uses
        ' the current culture.
        Return OldValue.Replace(" ", String.Empty).ToLower
    End Function

    <Extension()>
    Public Function SubStringChannelRecordField(OldValue As String) As String
        ' Returns the first character; an empty string throws.
        Return OldValue.Substring(0, 1)
    End Function

    ''' <summary>
    ''' Extension to TrimEnd a StringBuilder.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function TrimEnd(sb As StringBuilder) As StringBuilder
        ' Trims in place and returns the same builder; a builder holding only whitespace ends up
        ' empty.
        If sb Is Nothing OrElse sb.Length = 0 Then Return sb
        Dim i As Integer = sb.Length - 1
        While i >= 0
            If Not Char.IsWhiteSpace(sb(i)) Then Exit While
            i -= 1
        End While
        If i < sb.Length - 1 Then sb.Length = i + 1
        Return sb
    End Function

End Module
