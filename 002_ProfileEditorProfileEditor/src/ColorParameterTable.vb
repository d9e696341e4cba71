''' <summary>
''' Bundles two strings, szHpdb and szDisp, with a Color; the constructor copies all three arguments
''' into public fields.
''' </summary>
Public Class ColorParameterTable
    Public szHpdb As String
    Public szDisp As String
    Public color_code As System.Drawing.Color

    Public Sub New(szHpdb As String, szDisp As String, color_code As Color)
        Me.szHpdb = szHpdb
        Me.szDisp = szDisp
        Me.color_code = color_code
    End Sub
End Class
