''' <summary>
''' Decodes MP3 bytes into blocks and converts each block to Short samples. It passes them in order
''' to PlaybackProcessing with the decoder's channels, sample rate and bitrate divided by 1000.
''' </summary>
Public Class PlayMP3_B

    Public Shared Sub Play(ByVal MP3Bytes As Byte())
        Dim mp3Converter = New ConvertMP3ToPCM
        Dim result As String = String.Empty
        Dim final = New List(Of Byte())
        mp3Converter.Mp3Decode(MP3Bytes, final, result)
        For Each block In final
            Dim shorts = Common_PS_RF.ConvertBytesToShorts(block)
            Main.fMain.PlaybackProcessing(3, shorts, mp3Converter.Channels, mp3Converter.SampleRate, CInt(mp3Converter.Bitrate / 1000))
        Next
    End Sub

End Class
