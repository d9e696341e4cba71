' Plays MP3 bytes with NAudio. It writes them to a fixed temp file, reads that file back into
' memory and decodes it, then sets volume 0.1 and pan 1.0 and plays it through DirectSound.
Imports System.IO
Imports NAudio_1_7_3.Wave

Public Class PlayMP3_D

    Public Shared Sub Play(ByVal MP3Bytes As Byte())
        Dim tempfile = "D:\temp4\temp.mp3"
        File.Delete(tempfile)
        File.WriteAllBytes(tempfile, MP3Bytes)

        Using audioFileStream = New MemoryStream(File.ReadAllBytes(tempfile))
            Using audioFileReader = New Mp3FileReader(audioFileStream)
                Using waveChannel = New WaveChannel32(audioFileReader, 0.1F, 1.0F)
                    Using waveOutDevice = New DirectSoundOut
                        waveOutDevice.Init(waveChannel)
                        waveOutDevice.Play()

                        ' Blocks until playback stops while still pumping UI messages, so the
                        ' device is disposed only afterward.
                        While waveOutDevice.PlaybackState = PlaybackState.Playing
                            Application.DoEvents()
                        End While
                    End Using
                End Using
            End Using
        End Using
    End Sub

End Class
