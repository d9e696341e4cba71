' Plays MP3 bytes through MCI command strings: it writes them to a fixed temp file, opens that
' file under one alias and plays it. A shared flag drops any call that overlaps another.
Imports System.IO

Public Class PlayMP3_A
    Private Shared Property InProcess As Boolean

    Public Shared Sub Play(ByVal MP3Bytes As Byte())
        If InProcess = True Then Exit Sub
        InProcess = True
        Try
            Dim tempfile = "D:\temp4\temp.mp3"

            ' Closes the previous playback first so the old file can be replaced.
            Native.mciSendString("close temp_alias", Nothing, 0, IntPtr.Zero)

            File.Delete(tempfile)
            File.WriteAllBytes(tempfile, MP3Bytes)

            Dim Success%

            Success = Native.mciSendString("open """ & tempfile & """ Type mpegvideo alias temp_alias", Nothing, 0, IntPtr.Zero)
            If Success = 0 Then
                Native.mciSendString("play temp_alias", Nothing, 0, IntPtr.Zero)
            End If

        Finally
            InProcess = False
        End Try
    End Sub

End Class
