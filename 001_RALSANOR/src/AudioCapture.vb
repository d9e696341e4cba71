Option Compare Text

''' <summary>
''' Captures one service's input device through NAudio's wave-in, in blocks of 25 ms, and hands
''' each block to the service's PlaybackProcesser with the service's Type. When the device cannot
''' be opened nothing is captured and ErrorText tells why, until CheckWaveInError has shown it.
''' </summary>
Public Class AudioCapture
    Implements IDisposable

    Private WithEvents _WaveIn As WaveInEvent
    Private ReadOnly _Processer As PlaybackProcesser
    Private ReadOnly _Type As Integer
    Public ErrorText As String = String.Empty

    ''' <summary>DeviceName is a name from GetWaveInDevCaps; the primary device is the wave mapper.</summary>
    Public Sub New(DeviceName As String, Channels As String, SampleRate As Integer, Type As Integer, Processer As PlaybackProcesser)
        _Processer = Processer
        _Type = Type
        Try
            _WaveIn = New WaveInEvent With {.DeviceNumber = Math.Max(Array.IndexOf(General.GetWaveInDevCaps(), DeviceName) - 1, -1),
                                            .WaveFormat = New WaveFormat(SampleRate, 16, If(Channels = "Stereo", 2, 1)), .BufferMilliseconds = 25}
            _WaveIn.StartRecording()
        Catch ex As Exception
            ErrorText = "Unable To Open The Audio Input " & If(DeviceName = String.Empty, General.PrimaryRecordingDevice, DeviceName) & ":" & vbCr & ex.Message
            Dispose()
        End Try
    End Sub

    Private Sub _WaveIn_DataAvailable(sender As Object, e As WaveInEventArgs) Handles _WaveIn.DataAvailable
        If e.BytesRecorded < 2 Then Exit Sub
        Dim Block(e.BytesRecorded - 1) As Byte
        Array.Copy(e.Buffer, Block, Block.Length)
        _Processer.AudioIn(_Type, Common_PS_RF.ConvertBytesToShorts(Block))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _WaveIn Is Nothing Then Exit Sub
        Try
            _WaveIn.StopRecording()
            _WaveIn.Dispose()
        Catch ex As Exception
        End Try
        _WaveIn = Nothing
    End Sub

End Class
