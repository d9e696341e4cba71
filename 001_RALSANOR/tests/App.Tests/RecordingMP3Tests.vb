Imports System.Text

''' <summary>MP3 recordings: the program's own ID3 tag, then only audio frames.</summary>
<Collection("Main")>
Public Class RecordingMP3Tests

    <Fact>
    Public Sub RecordingHoldsOnlyTheProgramsTagBeforeItsFrames()
        Main.ProgramDataFilesPath = Path.GetDirectoryName(DatabaseDTests.TempFile("x")) & Path.DirectorySeparatorChar
        Main.fMain = New FrmMain
        Main.ProgramFinishedLoading = True
        Main.RecorderMode = 1
        Main.PreRecordTime = "Off"
        Main.AudioFormatREC = AudioQuality.MP3
        Main.ChannelsRecord = "Mono"
        Main.MP3BitRateREC = 16
        Main.WaveOutID = "None"
        Main.RecTagMp3TIT2Tag = "Dispatch"
        Main.WriteToneBegingRecording = True
        Dim FileName As String = Main.ProgramDataFilesPath & "test.mp3"
        Dim Samples(799) As Short
        DSP.ToneGenerator("Sine", Samples, 440, -10, 8000, False, 0, False)
        Try
            Main.fMain.WaveInRec = New PlaybackProcesser("Mono", 8000)
            Main.FileRecord1 = New FileRecording("Mono", 8000, AudioQuality.MP3)
            Assert.True(Main.FileRecord1.StartRecord(FileName))
            For Block As Integer = 0 To 19
                Threading.Thread.Sleep(5)
                Main.fMain.WaveInRec.AudioIn(PlaybackRecord.Radio, Samples)
            Next
            ' Closing the capture flushes the encoder's last frames into the file.
            Main.fMain.WaveInRec.Dispose()
            Main.FileRecord1.StopRecording(String.Empty, String.Empty, String.Empty)
        Finally
            Main.FileRecord1 = Nothing
            Main.RecTagMp3TIT2Tag = String.Empty
            Main.WriteToneBegingRecording = False
            Main.fMain.Dispose()
        End Try

        Dim Bytes() As Byte = File.ReadAllBytes(FileName)
        Dim Text As String = Encoding.ASCII.GetString(Bytes)
        Assert.StartsWith("ID3" & ChrW(3), Text)
        Assert.Equal(1, Text.Split({"ID3"}, StringSplitOptions.None).Length - 1)
        Assert.DoesNotContain("Lavf", Text)
        Assert.DoesNotContain("Xing", Text)
        Assert.DoesNotContain("Info", Text)
        ' The first audio frame follows the tag (10 bytes and its syncsafe size) at once.
        Dim TagEnd As Integer = 10 + Bytes(6) * 2097152 + Bytes(7) * 16384 + Bytes(8) * 128 + Bytes(9)
        Assert.Equal(&HFF, CInt(Bytes(TagEnd)))
        Assert.Equal(&HE0, Bytes(TagEnd + 1) And &HE0)
    End Sub

End Class
