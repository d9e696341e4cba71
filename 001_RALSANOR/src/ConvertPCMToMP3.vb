Option Compare Text

Imports System.IO
Imports System.Threading

''' <summary>
''' Encodes 16-bit PCM blocks to MP3 while they arrive and hands each encoded piece on: the
''' recorder's (Type Radio) to the open recording files (FileRecord1, FileRecordUID1), a service's
''' to that service's stream (the source client, the web server, scanner over IP). The encoding is done by ffmpeg's
''' LAME encoder running beside the program, fed through a pipe; if ffmpeg cannot be started the
''' constructor throws and the recorder reports it.
''' </summary>
Public Class ConvertPCMToMP3
    Implements IDisposable

    Private _Encoder As Process
    Private _Reader As Thread
    Private _Disposed As Boolean
    Private _Type As Integer
    Private _Output As MemoryStream

    ''' <summary>
    ''' Channels is "Stereo" or anything else for mono; BitRate is in kbit/s. VolumeHigh doubles the
    ''' level before encoding. Type (a PlaybackRecord) chooses where the MP3 goes.
    ''' </summary>
    Public Sub New(Quality As MP3ConversionQuality, Channels As String, SamplesPerSec As Integer, BitRate As Integer, Type As Integer)
        _Type = Type
        Dim ChannelCount As Integer = If(Channels = "Stereo", 2, 1)
        Dim Info As New ProcessStartInfo("ffmpeg", String.Format(Globalization.CultureInfo.InvariantCulture,
            "-hide_banner -loglevel error -probesize 32 -analyzeduration 0 -f s16le -ar {0} -ac {1} -i pipe:0 {3}-c:a libmp3lame -b:a {2}k -id3v2_version 0 -write_xing 0 -f mp3 pipe:1",
            SamplesPerSec, ChannelCount, BitRate, If(Quality = MP3ConversionQuality.VolumeHigh, "-af volume=2 ", String.Empty)))
        Info.UseShellExecute = False
        Info.RedirectStandardInput = True
        Info.RedirectStandardOutput = True
        Info.RedirectStandardError = False
        Info.CreateNoWindow = True
        _Encoder = Process.Start(Info)
        _Reader = New Thread(AddressOf ReadEncoded) With {.IsBackground = True, .Name = "MP3 encoder"}
        _Reader.Start()
    End Sub

    ''' <summary>One block encoded on its own, as the recorder's audio is: the MP3 of Buffer.</summary>
    Public Shared Function Encode(Buffer() As Short, Channels As String, SamplesPerSec As Integer, BitRate As Integer) As Byte()
        Dim Output As New MemoryStream
        Using Encoder As New ConvertPCMToMP3(MP3ConversionQuality.VolumeHigh, Channels, SamplesPerSec, BitRate, -1)
            Encoder._Output = Output
            Encoder.mp3Encode(Buffer)
        End Using
        Return Output.ToArray
    End Function

    ''' <summary>
    ''' Queues one block of samples (interleaved left/right in stereo) for encoding.
    ''' </summary>
    Public Sub mp3Encode(Buffer() As Short)
        If _Disposed OrElse Buffer Is Nothing OrElse Buffer.Length = 0 Then Exit Sub
        Dim Bytes(Buffer.Length * 2 - 1) As Byte
        System.Buffer.BlockCopy(Buffer, 0, Bytes, 0, Bytes.Length)
        _Encoder.StandardInput.BaseStream.Write(Bytes, 0, Bytes.Length)
        _Encoder.StandardInput.BaseStream.Flush()
    End Sub

    Private Sub ReadEncoded()
        Dim Output As Stream = _Encoder.StandardOutput.BaseStream
        Dim Block(8191) As Byte
        Try
            Do
                Dim Count As Integer = Output.Read(Block, 0, Block.Length)
                If Count <= 0 Then Exit Do
                Dim Piece(Count - 1) As Byte
                Array.Copy(Block, Piece, Count)
                Select Case _Type
                    Case -1
                        _Output.Write(Piece, 0, Count)
                    Case PlaybackRecord.SourceClient
                        Dim Client As SourceClient = fMain.SourceClient1
                        If Client IsNot Nothing Then Client.AudioMP3(Piece)
                    Case PlaybackRecord.WebServer
                        Dim Server As WebServer = fMain.WebServer1
                        If Server IsNot Nothing Then Server.AudioMP3(Piece)
                    Case PlaybackRecord.SOIP
                        Dim Server As SOIP_Server = fMain.SOIP_S1
                        If Server IsNot Nothing Then Server.AudioMP3(Piece)
                    Case Else
                        If FileRecord1 IsNot Nothing Then FileRecord1.AudioMP3(Piece)
                        If FileRecordUID1 IsNot Nothing Then FileRecordUID1.AudioMP3(Piece)
                End Select
            Loop
        Catch ex As Exception
            ' The pipe closes when the encoder is stopped.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _Disposed Then Exit Sub
        _Disposed = True
        Try
            ' Closing the input lets the encoder flush its last frames before it exits.
            _Encoder.StandardInput.Close()
            If Not _Encoder.WaitForExit(10000) Then _Encoder.Kill()
            _Reader.Join(10000)
        Catch ex As Exception
        End Try
        _Encoder.Dispose()
    End Sub

End Class
