Imports System.IO

''' <summary>
''' Clean-up of a finished MP3 recording.
''' </summary>
Public NotInheritable Class Mp3Cleanup

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Deletes a recording that holds no audio: a file that is empty or ends with its ID3v2 tag
    ''' (10-byte header plus the syncsafe size it gives).
    ''' </summary>
    Public Shared Sub Mp3Cleanup1(FileName As String)
        If String.IsNullOrEmpty(FileName) OrElse Not File.Exists(FileName) Then Exit Sub
        Dim TagLength As Long
        Dim Length As Long
        Using fs As New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Length = fs.Length
            Dim Header(9) As Byte
            If fs.Read(Header, 0, 10) = 10 AndAlso Header(0) = AscW("I"c) AndAlso Header(1) = AscW("D"c) AndAlso Header(2) = AscW("3"c) Then
                TagLength = 10 + ((CLng(Header(6)) And &H7F) << 21 Or (CLng(Header(7)) And &H7F) << 14 Or (CLng(Header(8)) And &H7F) << 7 Or (CLng(Header(9)) And &H7F))
            End If
        End Using
        If Length <= TagLength Then File.Delete(FileName)
    End Sub

End Class
