Imports System.IO

''' <summary>
''' Decodes MP3 data to 16-bit PCM blocks. The stream's layout comes from its first frame header
''' (NAudio's Mp3Frame); the decoding is done by ffmpeg running beside the program, fed through a
''' pipe. After Mp3Decode, Channels, SampleRate and Bitrate (bit/s) describe the stream.
''' </summary>
Public Class ConvertMP3ToPCM

    Public Channels As Integer
    Public SampleRate As Integer
    Public Bitrate As Integer

    ''' <summary>
    ''' Appends the decoded PCM to Blocks, one block per 1152 sample frames. Result is empty on
    ''' success and holds the error text otherwise.
    ''' </summary>
    Public Sub Mp3Decode(MP3Bytes As Byte(), ByRef Blocks As List(Of Byte()), ByRef Result As String)
        Result = String.Empty
        If Blocks Is Nothing Then Blocks = New List(Of Byte())
        Try
            Using Input As New MemoryStream(MP3Bytes)
                Dim Frame As NAudio.Wave.Mp3Frame = NAudio.Wave.Mp3Frame.LoadFromStream(Input)
                If Frame Is Nothing Then
                    Result = "No MP3 frame found"
                    Exit Sub
                End If
                Bitrate = Frame.BitRate
                SampleRate = Frame.SampleRate
                Channels = If(Frame.ChannelMode = NAudio.Wave.ChannelMode.Mono, 1, 2)
            End Using
            Dim Info As New ProcessStartInfo("ffmpeg", "-hide_banner -loglevel error -f mp3 -i pipe:0 -f s16le -acodec pcm_s16le pipe:1")
            Info.UseShellExecute = False
            Info.RedirectStandardInput = True
            Info.RedirectStandardOutput = True
            Info.CreateNoWindow = True
            Using Decoder As Process = Process.Start(Info)
                ' The input is written from another thread so that a full output pipe cannot stall it.
                Dim Writer As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                                                                Decoder.StandardInput.BaseStream.Write(MP3Bytes, 0, MP3Bytes.Length)
                                                                                Decoder.StandardInput.Close()
                                                                            End Sub)
                Dim Size As Integer = 1152 * Channels * 2
                Dim Output As Stream = Decoder.StandardOutput.BaseStream
                Do
                    Dim Block(Size - 1) As Byte
                    Dim Count As Integer = 0
                    Do While Count < Size
                        Dim n As Integer = Output.Read(Block, Count, Size - Count)
                        If n <= 0 Then Exit Do
                        Count += n
                    Loop
                    If Count = 0 Then Exit Do
                    If Count < Size Then ReDim Preserve Block(Count - 1)
                    Blocks.Add(Block)
                    If Count < Size Then Exit Do
                Loop
                Writer.Wait()
                Decoder.WaitForExit()
                If Decoder.ExitCode <> 0 Then Result = "MP3 decoder failed (" & Decoder.ExitCode & ")"
            End Using
        Catch ex As Exception
            Result = ex.Message
        End Try
    End Sub

End Class
