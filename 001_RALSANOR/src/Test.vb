Imports System.IO

''' <summary>
''' Trace output of the program: d writes a line to the debug listeners, Log also keeps it in
''' Test.log beside the program data, Show tells the user in a message box.
''' </summary>
Public NotInheritable Class Test

    Private Sub New()
    End Sub

    Public Const LogFileName As String = "Test.log"

    Public Shared Sub d(Text As String)
        Debug.WriteLine(Text)
    End Sub

    Public Shared Sub Log(Text As String)
        Debug.WriteLine(Text)
        If String.IsNullOrEmpty(Main.ProgramDataFilesPath) Then Exit Sub
        Try
            File.AppendAllText(Main.ProgramDataFilesPath & LogFileName, Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & Text & vbCrLf)
        Catch ex As IOException
        Catch ex As UnauthorizedAccessException
        End Try
    End Sub

    Public Shared Sub Show(Text As String)
        Log(Text)
        MyMessageBox.Show(Main.fMain, Text, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
