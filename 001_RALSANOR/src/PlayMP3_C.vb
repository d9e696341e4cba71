Imports NAudio.Wave
Imports System.IO

Public Class PlayMP3_C

    Public Shared Sub Play(ByVal MP3Bytes As Byte())
        Dim tempfile = "D:\temp4\temp.mp3"
        ' File.Delete raises no error when the file is absent, but the folder must already exist
        ' or the call throws.
        File.Delete(tempfile)
        File.WriteAllBytes(tempfile, MP3Bytes)

        Dim waveOutDevice As IWavePlayer = New NAudio.Wave.WaveOut
        Dim audioFileReader As AudioFileReader = Nothing
        Try
            ' AudioFileReader reads from the path on disk, so the bytes must be written before
            ' this line.
            audioFileReader = New AudioFileReader(tempfile)
            waveOutDevice.Init(audioFileReader)
            waveOutDevice.Play()
            ' The loop pumps window messages so the form stays responsive, and returns only once
            ' playback leaves Playing.
            While waveOutDevice.PlaybackState = PlaybackState.Playing
                Application.DoEvents()
            End While
            waveOutDevice.[Stop]()
        Finally
            ' Cleanup runs even if opening or initialising fails, and the reader is disposed only
            ' if it was created.
            If audioFileReader IsNot Nothing Then audioFileReader.Dispose()
            waveOutDevice.Dispose()
        End Try
    End Sub

End Class
