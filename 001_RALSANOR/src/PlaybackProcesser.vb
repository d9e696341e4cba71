Option Compare Text

Public Class PlaybackProcesser
    Implements IDisposable

    Public Event UpdateGUI(Code As Integer, Data As Object)

    ''' <summary>
    ''' Created lazily on a radio block in MP3 mode and released only through StopMP3Encoder.
    ''' </summary>
    Private _ConvertPCMToMP3 As ConvertPCMToMP3
    ''' <summary>The encoder of a service's capture (source client, web server, scanner over IP).</summary>
    Private _ServiceMP3 As ConvertPCMToMP3
    Private _ChannelMode As String
    Private _SamplesPerSec As Integer
    ''' <summary>
    ''' Starts as an empty array so the length checks in AudioIn work on the first call.
    ''' </summary>
    Private _BufferStereo() As Short = {}
    Private _BufferMono() As Short = {}

    Private Const BUFFERSECONDSSIZE As Integer = 600

    Private _ForceUpdateGUI As Boolean

    ''' <summary>The notches of FiltersList, a filter per channel each, and the list they were made from.</summary>
    Private ReadOnly _Notches As New List(Of NAudio.Dsp.BiQuadFilter())
    Private _NotchFrequencies As String = String.Empty
    ''' <summary>A notch is about a fifth of its frequency wide.</summary>
    Private Const NOTCHQ As Single = 5

    ''' <summary>Time since the scopes were last handed a block.</summary>
    Private ReadOnly _ScopeRefresh As New Stopwatch

    Public Sub New(ChannelMode As String, SamplesPerSec As Integer)
        _ChannelMode = ChannelMode
        _SamplesPerSec = SamplesPerSec
    End Sub

    ''' <summary>
    ''' Handles one block: scales and splits it, feeds the VOX and file recorders for radio blocks,
    ''' then plays the stereo buffer. When the channel mode is "Stereo", BufferMonoStereo holds
    ''' interleaved left/right samples.
    ''' </summary>
    Public Sub AudioIn(Type As Integer, BufferMonoStereo() As Short)
        Dim VOX1 As Integer
        Dim VOX2 As Integer

        'If MP3 encoder is active and user changes wavein audio format from mono to stereo or user changes mp3 bitrate then restart mp3 encoder.
        Static PreviousChannelsRecord As String
        Static PreviousMP3BitRateREC As Integer
        ' Stops the encoder whenever the format is WAV, the record channel mode has changed, or
        ' the MP3 bit rate has changed. A new encoder is created further down on a radio block
        ' with the current settings.
        If Not (AudioFormatREC <> AudioQuality.WAV AndAlso PreviousChannelsRecord = ChannelsRecord) OrElse PreviousMP3BitRateREC <> MP3BitRateREC Then StopMP3Encoder()
        PreviousChannelsRecord = ChannelsRecord
        PreviousMP3BitRateREC = MP3BitRateREC

        ' The notch filters of the Monitor & Test tab take their frequencies out of every block.
        If FiltersList.Count > 0 Then BufferMonoStereo = ApplyFilters(BufferMonoStereo)

        ' The service under test takes the capture-side tone, and with loopback its blocks are
        ' also played.
        If Type = TestServiceType() Then
            If CaptureTestToneOn Then DSP.ToneGenerator(TestToneType, BufferMonoStereo, TestToneFrequency, TestToneLevel, _SamplesPerSec, True, 2, _ChannelMode = "Stereo")
            If AudioLoopback AndAlso fMain IsNot Nothing Then fMain.PlaybackProcessing(PlaybackRecord.Playback, BufferMonoStereo, If(_ChannelMode = "Stereo", 2, 1), _SamplesPerSec, 0)
        End If

        ' Option Compare Text makes this match case-insensitive. Any value other than "Stereo" is
        ' handled as mono input.
        Select Case _ChannelMode
            Case "Stereo"
                If _BufferStereo.Length <> BufferMonoStereo.Length Then
                    ' Buffers are reallocated only when the block length changes and are otherwise
                    ' reused. The file recorders, the MP3 encoder and WaveOut therefore receive
                    ' the same arrays, overwritten on every call. In stereo mode the mono buffer
                    ' holds one sample per left/right pair.
                    ReDim _BufferMono((BufferMonoStereo.Length / 2) - 1)
                    ReDim _BufferStereo(BufferMonoStereo.Length - 1)
                End If
                ProcessAudioStereo(BufferMonoStereo, _BufferMono, _BufferStereo, VOX1, VOX2)
            Case Else
                ' In mono mode the stereo buffer holds each input sample twice, once per channel.
                If _BufferStereo.Length <> BufferMonoStereo.Length * 2 Then
                    ReDim _BufferMono(BufferMonoStereo.Length - 1)
                    ReDim _BufferStereo(BufferMonoStereo.Length * 2 - 1)
                End If
                ProcessAudioMono(BufferMonoStereo, _BufferMono, _BufferStereo, VOX1, VOX2)
        End Select

        ' The scopes take the scaled block at the meters' refresh rate, with the sample rate.
        If ScopeMode > 0 AndAlso (Not _ScopeRefresh.IsRunning OrElse _ScopeRefresh.ElapsedMilliseconds > 50) Then
            RaiseEvent UpdateGUI(NotifyCode.RefreshScope, New Object() {_SamplesPerSec, ScopeWaves(_BufferStereo)})
            _ScopeRefresh.Restart()
        End If

        ' A service's capture goes only to that service, as MP3 in the service's own bit rate.
        If Type >= PlaybackRecord.SourceClient Then
            EncodeForService(Type)
            Exit Sub
        End If

        ' Only radio blocks drive the VOX recorders and the file recorders; other types are only
        ' played.
        If Type = PlaybackRecord.Radio Then

            ' The VOX recorders get the louder of the two channels.
            If RecorderVOX1 IsNot Nothing Then RecorderVOX1.InputAudio(Math.Max(VOX1, VOX2))
            If RecorderUIDVOX1 IsNot Nothing Then RecorderUIDVOX1.InputAudio(Math.Max(VOX1, VOX2))

            If AudioFormatREC = AudioQuality.MP3 AndAlso _ConvertPCMToMP3 Is Nothing Then
                Try
                    _ConvertPCMToMP3 = New ConvertPCMToMP3(MP3ConversionQuality.VolumeHigh, ChannelsRecord, _SamplesPerSec, MP3BitRateREC, 0)
                Catch ex As Exception
                    ' On failure the encoder is left Nothing and the error is shown. Creation is
                    ' tried again on the next radio block in MP3 mode.
                    StopMP3Encoder()
                    Common_PS_RF.Message(fMain, "Recorder" & vbCr & vbCr & ex.Message, False)
                End Try
            End If

            Dim ConvertedBuffer() As Byte = Nothing

            ' Both buffers are always filled, so the record channel mode can differ from the input
            ' channel mode.
            Select Case ChannelsRecord
                Case "Stereo"
                    If AudioFormatREC = AudioQuality.WAV Then
                        If FileRecord1 IsNot Nothing Then FileRecord1.AudioPCM(_BufferStereo)
                        If FileRecordUID1 IsNot Nothing Then FileRecordUID1.AudioPCM(_BufferStereo)
                    ElseIf AudioFormatREC = AudioQuality.MP3 Then
                        Try
                            If _ConvertPCMToMP3 IsNot Nothing Then _ConvertPCMToMP3.mp3Encode(_BufferStereo)
                        Catch ex As Exception
                            ' An encode error drops the encoder; it is recreated on the next radio
                            ' block.
                            StopMP3Encoder()
                        End Try
                    End If
                Case Else
                    If AudioFormatREC = AudioQuality.WAV Then
                        If FileRecord1 IsNot Nothing Then FileRecord1.AudioPCM(_BufferMono)
                        If FileRecordUID1 IsNot Nothing Then FileRecordUID1.AudioPCM(_BufferMono)
                    ElseIf AudioFormatREC = AudioQuality.MP3 Then
                        Try
                            If _ConvertPCMToMP3 IsNot Nothing Then _ConvertPCMToMP3.mp3Encode(_BufferMono)
                        Catch ex As Exception
                            StopMP3Encoder()
                        End Try
                    End If
            End Select

        End If

        'start wavout.
        ' Nothing differs from an empty WaveOutID here, so the first block starts the primary device.
        Static PreviousWaveOutID As String
        If Not String.Equals(PreviousWaveOutID, WaveOutID, StringComparison.OrdinalIgnoreCase) Then StartWaveOut(Type)
        ' Stored only after StartWaveOut, because that call may rewrite WaveOutID to the primary
        ' device name. Keeping the rewritten value stops the output from being restarted on every
        ' block.
        PreviousWaveOutID = WaveOutID

        'wavout audio
        If WaveOut1 IsNot Nothing Then WaveOut1.WaveOutPlay(_BufferStereo)

    End Sub

    ''' <summary>
    ''' Builds the volume-scaled stereo and mono buffers from an interleaved block. It returns each
    ''' channel's VOX level and raises UpdateGUI with the meter and indicator levels.
    ''' </summary>
    Private Sub ProcessAudioStereo(BufferMonoStereo1() As Short, BufferMono() As Short, BufferStereo() As Short, ByRef LeftVOXMeterValue As Integer, ByRef RightVOXMeterValue As Integer)

        ' These Static locals exist per instance and keep the timing and level history between
        ' calls. They are separate from the ones in ProcessAudioMono.
        Static Stopwatch1 As New Stopwatch
        Static SPEAKERDELAY As Long
        Static Interval As Double
        ' One level per call for each channel, newest last.
        Static VOXLevelSamples1 As New List(Of Integer)
        Static VOXLevelSamples2 As New List(Of Integer)
        Dim CallsPerSecond As Integer
        Dim MeterStart As Integer
        Dim IndicatorStart As Integer
        Dim VOXStart As Integer
        Dim Sample As Short
        Dim SumMeter As Double
        Dim SamplesCount1 As Integer
        Dim SumIndicator As Double
        Dim SamplesCount2 As Integer
        Dim SumVOX As Double
        Dim SamplesCount3 As Integer
        Dim VolumeScale1 As Double
        Dim LeftRMS As Integer
        Dim VOXdBPeakLast As Integer
        Dim VOXdBPeak As Integer = -90
        Dim SumOfSquaredSamples As Double
        Dim AudioSamples As Integer
        Dim VolumeScale3 As Double
        Dim RightRMS As Integer
        Dim VOXdBPeakLast2 As Integer
        Dim VOXdBPeak2 As Integer = -90
        Dim SumOfSquaredSamples2ch As Double
        Dim AudioSamples2ch As Integer

        'add the time elapsed from last call
        Interval += Stopwatch1.ElapsedMilliseconds
        Stopwatch1.Reset()
        Stopwatch1.Start()

        'do nothing until at least 1 ms has been measured.
        If Interval < 1 Then Exit Sub

        'calculate the average number of calls per second.
        SPEAKERDELAY += 1
        ' This is the average rate since the first measured call, not the latest interval. With a
        ' block every 25 ms, Interval reaches 1000 after 40 calls and CallsPerSecond is 40. All
        ' window sizes below depend on this value.
        CallsPerSecond = 1000 / (Interval / SPEAKERDELAY)

        'set the audio level of each speaker and sum the power of each channel.
        VolumeScale1 = ScaleOutVolume(LeftSpeakerOut)
        VolumeScale3 = ScaleOutVolume(RightSpeakerOut)
        For N1 As Integer = 0 To BufferMonoStereo1.Length - 1
            ' Input is interleaved: even indices are left and odd indices are right, each scaled
            ' by its own speaker volume.
            If N1 Mod 2 = 0 Then
                Sample = Common_PS_RF.LimitShort1(BufferMonoStereo1(N1), VolumeScale1)
                BufferStereo(N1) = Sample
                SumOfSquaredSamples += Math.Pow(Sample, 2)
                AudioSamples += 1
            Else
                Sample = Common_PS_RF.LimitShort1(BufferMonoStereo1(N1), VolumeScale3)
                BufferStereo(N1) = Sample
                SumOfSquaredSamples2ch += Math.Pow(Sample, 2)
                AudioSamples2ch += 1
                ' Each channel is halved before adding, so the sum stays within Short range: 32767
                ' and 32767 give 32767. N1 is odd here, so (N1 - 1) / 2 is the exact pair index
                ' and N1 - 1 is the left sample just written.
                BufferMono((N1 - 1) / 2) = BufferStereo(N1) / 2 + BufferStereo(N1 - 1) / 2
            End If
        Next

        'left channel: calculate the linear level.
        SumMeter = 0
        SamplesCount1 = 0
        SumIndicator = 0
        SamplesCount2 = 0
        SumVOX = 0
        SamplesCount3 = 0
        ' Mean square times 2 gives RMS times √2, which is the peak of a sine. A full-scale sine
        ' has an RMS of about 23170 and yields about 32767, so it reads as 0 dB below. For an
        ' empty block the value stays 0.
        If AudioSamples > 0 Then LeftRMS = Math.Sqrt(SumOfSquaredSamples / AudioSamples * 2)

        'add the new value to the list.
        VOXLevelSamples1.Add(LeftRMS)

        'scrap samples older than BUFFERSECONDSSIZE seconds.
        If VOXLevelSamples1.Count > CallsPerSecond * BUFFERSECONDSSIZE Then VOXLevelSamples1.RemoveAt(0)

        'find the first value to use from vumeter list
        Select Case LevelMeters
            ' The sum loop takes indices greater than the start, which means the last
            ' CallsPerSecond × seconds + 1 entries; ZeroSecond takes only the newest. Example:
            ' Count 100, 40 calls/s and OneSecond give a start of 58, so entries 59 to 99 are
            ' used. A negative start uses the whole history. A setting that matches no case leaves
            ' the start at 0.
            Case LevelTime.ZeroSecond
                MeterStart = VOXLevelSamples1.Count - CallsPerSecond * 0 - 2
            Case LevelTime.HalfSecond
                MeterStart = CInt(VOXLevelSamples1.Count - CallsPerSecond * 0.5) - 2
            Case LevelTime.OneSecond
                MeterStart = VOXLevelSamples1.Count - CallsPerSecond * 1 - 2
            Case LevelTime.FiveSeconds
                MeterStart = VOXLevelSamples1.Count - CallsPerSecond * 5 - 2
            ' FiveMinutes averages over the full retained history of BUFFERSECONDSSIZE seconds.
            Case LevelTime.FiveMinutes
                MeterStart = VOXLevelSamples1.Count - CallsPerSecond * BUFFERSECONDSSIZE - 2
        End Select

        'find the first value to use from indicators list
        Select Case LevelIndicators
            Case LevelTime.ZeroSecond
                IndicatorStart = VOXLevelSamples1.Count - CallsPerSecond * 0 - 2
            Case LevelTime.HalfSecond
                IndicatorStart = CInt(VOXLevelSamples1.Count - CallsPerSecond * 0.5) - 2
            Case LevelTime.OneSecond
                IndicatorStart = VOXLevelSamples1.Count - CallsPerSecond * 1 - 2
            Case LevelTime.FiveSeconds
                IndicatorStart = VOXLevelSamples1.Count - CallsPerSecond * 5 - 2
            Case LevelTime.FiveMinutes
                IndicatorStart = VOXLevelSamples1.Count - CallsPerSecond * BUFFERSECONDSSIZE - 2
        End Select

        'find the first value to use from VOX list
        VOXStart = VOXLevelSamples1.Count - CallsPerSecond * 0 - 2
        For N1 As Integer = 0 To VOXLevelSamples1.Count - 1
            If N1 > MeterStart Then
                SumMeter += VOXLevelSamples1(N1)
                SamplesCount1 += 1
            End If
            If N1 > IndicatorStart Then
                SumIndicator += VOXLevelSamples1(N1)
                SamplesCount2 += 1
            End If
            If N1 > VOXStart Then
                SumVOX += VOXLevelSamples1(N1)
                SamplesCount3 += 1
            End If
        Next

        If SamplesCount1 > 0 Then

            'calculate levels for level meter scale
            VOXdBPeakLast = SumMeter / SamplesCount1

            ' Converts the averaged level to dBFS as 20·log10(level / 32767). A level of 3277
            ' gives -20, shown as 60 after the +80 offset. A level of 1 or 0 gives -90, and there
            ' is no lower clamp, so the meter value spans -10 to 80.
            If VOXdBPeakLast > 0 Then VOXdBPeakLast = 20 * Math.Log10(Short.MaxValue / VOXdBPeakLast) * -1 Else VOXdBPeakLast = -90
            If VOXdBPeakLast > 0 Then VOXdBPeakLast = 0

            'add 80 to VOXdBPeakLast to convert to the 0 - 80 progressbar1.
            VOXdBPeakLast += 80

        End If

        'convert the linear value to dB values for level indicators scale
        If SamplesCount2 > 0 Then

            'calculate levels for level indicators scale
            VOXdBPeak = SumIndicator / SamplesCount2

            ' Indicator values stay in the range -90 to 0 dBFS with no offset. The same average of
            ' 3277 gives -20 here.
            If VOXdBPeak > 0 Then VOXdBPeak = 20 * Math.Log10(Short.MaxValue / VOXdBPeak) * -1 Else VOXdBPeak = -90
            If VOXdBPeak < -90 Then VOXdBPeak = -90
            If VOXdBPeak > 0 Then VOXdBPeak = 0

        End If

        'calculate VOX value
        If SamplesCount3 > 0 Then

            'calculate levels for left VOX1 level indicator scale
            LeftVOXMeterValue = SumVOX / SamplesCount3

            ' VOX values share the meter scale of -10 to 80.
            If LeftVOXMeterValue > 0 Then LeftVOXMeterValue = 20 * Math.Log10(Short.MaxValue / LeftVOXMeterValue) * -1 Else LeftVOXMeterValue = -90
            If LeftVOXMeterValue > 0 Then LeftVOXMeterValue = 0

            'add 80 to LeftVOXMeterValue to convert to the 0 - 80 progressbar1.
            LeftVOXMeterValue += 80

        End If

        'right channel: calculate the linear level.
        SumMeter = 0
        SamplesCount1 = 0
        SumIndicator = 0
        SamplesCount2 = 0
        SumVOX = 0
        SamplesCount3 = 0
        If AudioSamples2ch > 0 Then RightRMS = Math.Sqrt(SumOfSquaredSamples2ch / AudioSamples2ch * 2)

        'add the new value to the list.
        VOXLevelSamples2.Add(RightRMS)

        'scrap samples older than BUFFERSECONDSSIZE seconds.
        If VOXLevelSamples2.Count > CallsPerSecond * BUFFERSECONDSSIZE Then VOXLevelSamples2.RemoveAt(0)

        'find the first value to use from vumeter list
        Select Case LevelMeters
            Case LevelTime.ZeroSecond
                MeterStart = VOXLevelSamples2.Count - CallsPerSecond * 0 - 2
            Case LevelTime.HalfSecond
                MeterStart = CInt(VOXLevelSamples2.Count - CallsPerSecond * 0.5) - 2
            Case LevelTime.OneSecond
                MeterStart = VOXLevelSamples2.Count - CallsPerSecond * 1 - 2
            Case LevelTime.FiveSeconds
                MeterStart = VOXLevelSamples2.Count - CallsPerSecond * 5 - 2
            Case LevelTime.FiveMinutes
                MeterStart = VOXLevelSamples2.Count - CallsPerSecond * BUFFERSECONDSSIZE - 2
        End Select

        'find the first value to use from indicators list
        Select Case LevelIndicators
            Case LevelTime.ZeroSecond
                IndicatorStart = VOXLevelSamples2.Count - CallsPerSecond * 0 - 2
            Case LevelTime.HalfSecond
                IndicatorStart = CInt(VOXLevelSamples2.Count - CallsPerSecond * 0.5) - 2
            Case LevelTime.OneSecond
                IndicatorStart = VOXLevelSamples2.Count - CallsPerSecond * 1 - 2
            Case LevelTime.FiveSeconds
                IndicatorStart = VOXLevelSamples2.Count - CallsPerSecond * 5 - 2
            Case LevelTime.FiveMinutes
                IndicatorStart = VOXLevelSamples2.Count - CallsPerSecond * BUFFERSECONDSSIZE - 2
        End Select

        'find the first value to use from VOX list
        VOXStart = VOXLevelSamples2.Count - CallsPerSecond * 0 - 2
        For N1 As Integer = 0 To VOXLevelSamples2.Count - 1
            If N1 > MeterStart Then
                SumMeter += VOXLevelSamples2(N1)
                SamplesCount1 += 1
            End If
            If N1 > IndicatorStart Then
                SumIndicator += VOXLevelSamples2(N1)
                SamplesCount2 += 1
            End If
            If N1 > VOXStart Then
                SumVOX += VOXLevelSamples2(N1)
                SamplesCount3 += 1
            End If
        Next

        If SamplesCount1 > 0 Then

            'calculate levels for level meter scale
            VOXdBPeakLast2 = SumMeter / SamplesCount1

            If VOXdBPeakLast2 > 0 Then VOXdBPeakLast2 = 20 * Math.Log10(Short.MaxValue / VOXdBPeakLast2) * -1 Else VOXdBPeakLast2 = -90
            If VOXdBPeakLast2 > 0 Then VOXdBPeakLast2 = 0

            'add 80 to VOXdBPeakLast2 to convert to the 0 - 80 progressbar1.
            VOXdBPeakLast2 += 80

        End If

        'convert the linear value to dB values for level indicators scale
        If SamplesCount2 > 0 Then

            'calculate levels for level indicators scale
            VOXdBPeak2 = SumIndicator / SamplesCount2

            If VOXdBPeak2 > 0 Then VOXdBPeak2 = 20 * Math.Log10(Short.MaxValue / VOXdBPeak2) * -1 Else VOXdBPeak2 = -90
            If VOXdBPeak2 < -90 Then VOXdBPeak2 = -90
            If VOXdBPeak2 > 0 Then VOXdBPeak2 = 0

        End If

        'calculate VOX value
        If SamplesCount3 > 0 Then

            'calculate levels for right VOX2 level indicator scale
            RightVOXMeterValue = SumVOX / SamplesCount3

            If RightVOXMeterValue > 0 Then RightVOXMeterValue = 20 * Math.Log10(Short.MaxValue / RightVOXMeterValue) * -1 Else RightVOXMeterValue = -90
            If RightVOXMeterValue > 0 Then RightVOXMeterValue = 0

            'add 80 to RightVOXMeterValue to convert to the 0 - 80 progressbar1.
            RightVOXMeterValue += 80

        End If

        'refresh the levels on screen when they have changed.
        Static Stopwatch2 As New Stopwatch
        Static VOXdBPeakLastOld As Integer
        Static VOXdBPeakLastOld2 As Integer
        Static VOXdBPeakOld As Integer
        Static VOXdBPeakOld2 As Integer
        If Not Stopwatch2.IsRunning Then Stopwatch2.Start()
        ' Refreshes the screen at most about every 50 ms, and only when one of the four values
        ' changed or ForceUpdateGUI was called. The old values are taken on every tick either way.
        If Stopwatch2.ElapsedMilliseconds > 50 Then
            If _ForceUpdateGUI OrElse
               VOXdBPeakLastOld <> VOXdBPeakLast OrElse
               VOXdBPeakLastOld2 <> VOXdBPeakLast2 OrElse
               VOXdBPeakOld <> VOXdBPeak OrElse
               VOXdBPeakOld2 <> VOXdBPeak2 Then
                ' Data order: left meter, right meter, left indicator, right indicator.
                RaiseEvent UpdateGUI(NotifyCode.RefreshLevels, {VOXdBPeakLast, VOXdBPeakLast2, VOXdBPeak, VOXdBPeak2})
                _ForceUpdateGUI = False
            End If
            VOXdBPeakLastOld = VOXdBPeakLast
            VOXdBPeakLastOld2 = VOXdBPeakLast2
            VOXdBPeakOld = VOXdBPeak
            VOXdBPeakOld2 = VOXdBPeak2
            Stopwatch2.Reset()
            Stopwatch2.Start()
        End If

    End Sub


    ''' <summary>
    ''' Same as ProcessAudioStereo, but for a mono block, which is copied into both stereo channels.
    ''' </summary>
    Private Sub ProcessAudioMono(BufferMonoStereo1() As Short, BufferMono() As Short, BufferStereo() As Short, ByRef LeftVOXMeterValue As Integer, ByRef RightVOXMeterValue As Integer)

        Static Stopwatch1 As New Stopwatch
        Static SPEAKERDELAY As Long
        Static Interval As Double
        Static VOXLevelSamples1 As New List(Of Integer)
        Static VOXLevelSamples2 As New List(Of Integer)
        Dim CallsPerSecond As Integer
        Dim MeterStart As Integer
        Dim IndicatorStart As Integer
        Dim VOXStart As Integer
        Dim Sample As Short
        Dim SumMeter As Double
        Dim SamplesCount1 As Integer
        Dim SumIndicator As Double
        Dim SamplesCount2 As Integer
        Dim SumVOX As Double
        Dim SamplesCount3 As Integer
        Dim VolumeScale1 As Double
        Dim LeftRMS As Integer
        Dim VOXdBPeakLast As Integer
        Dim VOXdBPeak As Integer = -90
        Dim SumOfSquaredSamples As Double
        Dim AudioSamples As Integer
        Dim VolumeScale3 As Double
        Dim RightRMS As Integer
        Dim VOXdBPeakLast2 As Integer
        Dim VOXdBPeak2 As Integer = -90
        Dim SumOfSquaredSamples2ch As Double
        Dim AudioSamples2ch As Integer
        Dim VolumeScaleMaxVolume As Double

        'add the time elapsed from last call
        Interval += Stopwatch1.ElapsedMilliseconds
        Stopwatch1.Reset()
        Stopwatch1.Start()

        'do nothing until at least 1 ms has been measured.
        If Interval < 1 Then Exit Sub

        'calculate the average number of calls per second.
        SPEAKERDELAY += 1
        CallsPerSecond = 1000 / (Interval / SPEAKERDELAY)

        'set the audio level of each speaker and sum the power of each channel.
        VolumeScale1 = ScaleOutVolume(LeftSpeakerOut)
        VolumeScale3 = ScaleOutVolume(RightSpeakerOut)
        ' The mono buffer uses the louder of the two speaker volumes.
        VolumeScaleMaxVolume = Math.Max(VolumeScale1, VolumeScale3)
        For N1 As Integer = 0 To BufferMonoStereo1.Length - 1
            Sample = Common_PS_RF.LimitShort1(BufferMonoStereo1(N1), VolumeScaleMaxVolume)
            BufferMono(N1) = Sample
            Sample = Common_PS_RF.LimitShort1(BufferMonoStereo1(N1), VolumeScale1)
            ' The same input sample goes to both stereo channels, each scaled by its own speaker
            ' volume.
            BufferStereo(N1 * 2) = Sample
            SumOfSquaredSamples += Math.Pow(Sample, 2)
            AudioSamples += 1
            Sample = Common_PS_RF.LimitShort1(BufferMonoStereo1(N1), VolumeScale3)
            BufferStereo(N1 * 2 + 1) = Sample
            SumOfSquaredSamples2ch += Math.Pow(Sample, 2)
            AudioSamples2ch += 1
        Next

        'left channel: calculate the linear level.
        SumMeter = 0
        SamplesCount1 = 0
        SumIndicator = 0
        SamplesCount2 = 0
        SumVOX = 0
        SamplesCount3 = 0
        ' Same level rules as in ProcessAudioStereo: RMS times √2, windows sized from
        ' CallsPerSecond, meter and VOX on the -10 to 80 scale, and indicators on -90 to 0.
        If AudioSamples > 0 Then LeftRMS = Math.Sqrt(SumOfSquaredSamples / AudioSamples * 2)

        'add the new value to the list.
        VOXLevelSamples1.Add(LeftRMS)

        'scrap samples older than BUFFERSECONDSSIZE seconds.
        If VOXLevelSamples1.Count > CallsPerSecond * BUFFERSECONDSSIZE Then VOXLevelSamples1.RemoveAt(0)

        'find the first value to use from vumeter list
        Select Case LevelMeters
            Case LevelTime.ZeroSecond
                MeterStart = VOXLevelSamples1.Count - CallsPerSecond * 0 - 2
            Case LevelTime.HalfSecond
                MeterStart = CInt(VOXLevelSamples1.Count - CallsPerSecond * 0.5) - 2
            Case LevelTime.OneSecond
                MeterStart = VOXLevelSamples1.Count - CallsPerSecond * 1 - 2
            Case LevelTime.FiveSeconds
                MeterStart = VOXLevelSamples1.Count - CallsPerSecond * 5 - 2
            Case LevelTime.FiveMinutes
                MeterStart = VOXLevelSamples1.Count - CallsPerSecond * BUFFERSECONDSSIZE - 2
        End Select

        'find the first value to use from indicators list
        Select Case LevelIndicators
            Case LevelTime.ZeroSecond
                IndicatorStart = VOXLevelSamples1.Count - CallsPerSecond * 0 - 2
            Case LevelTime.HalfSecond
                IndicatorStart = CInt(VOXLevelSamples1.Count - CallsPerSecond * 0.5) - 2
            Case LevelTime.OneSecond
                IndicatorStart = VOXLevelSamples1.Count - CallsPerSecond * 1 - 2
            Case LevelTime.FiveSeconds
                IndicatorStart = VOXLevelSamples1.Count - CallsPerSecond * 5 - 2
            Case LevelTime.FiveMinutes
                IndicatorStart = VOXLevelSamples1.Count - CallsPerSecond * BUFFERSECONDSSIZE - 2
        End Select

        'find the first value to use from VOX list
        VOXStart = VOXLevelSamples1.Count - CallsPerSecond * 0 - 2
        For N1 As Integer = 0 To VOXLevelSamples1.Count - 1
            If N1 > MeterStart Then
                SumMeter += VOXLevelSamples1(N1)
                SamplesCount1 += 1
            End If
            If N1 > IndicatorStart Then
                SumIndicator += VOXLevelSamples1(N1)
                SamplesCount2 += 1
            End If
            If N1 > VOXStart Then
                SumVOX += VOXLevelSamples1(N1)
                SamplesCount3 += 1
            End If
        Next

        If SamplesCount1 > 0 Then

            'calculate levels for level meter scale
            VOXdBPeakLast = SumMeter / SamplesCount1

            If VOXdBPeakLast > 0 Then VOXdBPeakLast = 20 * Math.Log10(Short.MaxValue / VOXdBPeakLast) * -1 Else VOXdBPeakLast = -90
            If VOXdBPeakLast > 0 Then VOXdBPeakLast = 0

            'add 80 to VOXdBPeakLast to convert to the 0 - 80 progressbar1.
            VOXdBPeakLast += 80

        End If

        'convert the linear value to dB values for level indicators scale
        If SamplesCount2 > 0 Then

            'calculate levels for level indicators scale
            VOXdBPeak = SumIndicator / SamplesCount2

            If VOXdBPeak > 0 Then VOXdBPeak = 20 * Math.Log10(Short.MaxValue / VOXdBPeak) * -1 Else VOXdBPeak = -90
            If VOXdBPeak < -90 Then VOXdBPeak = -90
            If VOXdBPeak > 0 Then VOXdBPeak = 0

        End If

        'calculate VOX value
        If SamplesCount3 > 0 Then

            'calculate levels for left VOX1 level indicator scale
            LeftVOXMeterValue = SumVOX / SamplesCount3

            If LeftVOXMeterValue > 0 Then LeftVOXMeterValue = 20 * Math.Log10(Short.MaxValue / LeftVOXMeterValue) * -1 Else LeftVOXMeterValue = -90
            If LeftVOXMeterValue > 0 Then LeftVOXMeterValue = 0

            'add 80 to LeftVOXMeterValue to convert to the 0 - 80 progressbar1.
            LeftVOXMeterValue += 80

        End If

        'right channel: calculate the linear level.
        SumMeter = 0
        SamplesCount1 = 0
        SumIndicator = 0
        SamplesCount2 = 0
        SumVOX = 0
        SamplesCount3 = 0
        If AudioSamples2ch > 0 Then RightRMS = Math.Sqrt(SumOfSquaredSamples2ch / AudioSamples2ch * 2)

        'add the new value to the list.
        VOXLevelSamples2.Add(RightRMS)

        'scrap samples older than BUFFERSECONDSSIZE seconds.
        If VOXLevelSamples2.Count > CallsPerSecond * BUFFERSECONDSSIZE Then VOXLevelSamples2.RemoveAt(0)

        'find the first value to use from vumeter list
        Select Case LevelMeters
            Case LevelTime.ZeroSecond
                MeterStart = VOXLevelSamples2.Count - CallsPerSecond * 0 - 2
            Case LevelTime.HalfSecond
                MeterStart = CInt(VOXLevelSamples2.Count - CallsPerSecond * 0.5) - 2
            Case LevelTime.OneSecond
                MeterStart = VOXLevelSamples2.Count - CallsPerSecond * 1 - 2
            Case LevelTime.FiveSeconds
                MeterStart = VOXLevelSamples2.Count - CallsPerSecond * 5 - 2
            Case LevelTime.FiveMinutes
                MeterStart = VOXLevelSamples2.Count - CallsPerSecond * BUFFERSECONDSSIZE - 2
        End Select

        'find the first value to use from indicators list
        Select Case LevelIndicators
            Case LevelTime.ZeroSecond
                IndicatorStart = VOXLevelSamples2.Count - CallsPerSecond * 0 - 2
            Case LevelTime.HalfSecond
                IndicatorStart = CInt(VOXLevelSamples2.Count - CallsPerSecond * 0.5) - 2
            Case LevelTime.OneSecond
                IndicatorStart = VOXLevelSamples2.Count - CallsPerSecond * 1 - 2
            Case LevelTime.FiveSeconds
                IndicatorStart = VOXLevelSamples2.Count - CallsPerSecond * 5 - 2
            Case LevelTime.FiveMinutes
                IndicatorStart = VOXLevelSamples2.Count - CallsPerSecond * BUFFERSECONDSSIZE - 2
        End Select

        'find the first value to use from VOX list
        VOXStart = VOXLevelSamples2.Count - CallsPerSecond * 0 - 2
        For N1 As Integer = 0 To VOXLevelSamples2.Count - 1
            If N1 > MeterStart Then
                SumMeter += VOXLevelSamples2(N1)
                SamplesCount1 += 1
            End If
            If N1 > IndicatorStart Then
                SumIndicator += VOXLevelSamples2(N1)
                SamplesCount2 += 1
            End If
            If N1 > VOXStart Then
                SumVOX += VOXLevelSamples2(N1)
                SamplesCount3 += 1
            End If
        Next

        If SamplesCount1 > 0 Then

            'calculate levels for level meter scale
            VOXdBPeakLast2 = SumMeter / SamplesCount1

            If VOXdBPeakLast2 > 0 Then VOXdBPeakLast2 = 20 * Math.Log10(Short.MaxValue / VOXdBPeakLast2) * -1 Else VOXdBPeakLast2 = -90
            If VOXdBPeakLast2 > 0 Then VOXdBPeakLast2 = 0

            'add 80 to VOXdBPeakLast2 to convert to the 0 - 80 progressbar1.
            VOXdBPeakLast2 += 80

        End If

        'convert the linear value to dB values for level indicators scale
        If SamplesCount2 > 0 Then

            'calculate levels for level indicators scale
            VOXdBPeak2 = SumIndicator / SamplesCount2

            If VOXdBPeak2 > 0 Then VOXdBPeak2 = 20 * Math.Log10(Short.MaxValue / VOXdBPeak2) * -1 Else VOXdBPeak2 = -90
            If VOXdBPeak2 < -90 Then VOXdBPeak2 = -90
            If VOXdBPeak2 > 0 Then VOXdBPeak2 = 0

        End If

        'calculate VOX value
        If SamplesCount3 > 0 Then

            'calculate levels for right VOX2 level indicator scale
            RightVOXMeterValue = SumVOX / SamplesCount3

            If RightVOXMeterValue > 0 Then RightVOXMeterValue = 20 * Math.Log10(Short.MaxValue / RightVOXMeterValue) * -1 Else RightVOXMeterValue = -90
            If RightVOXMeterValue > 0 Then RightVOXMeterValue = 0

            'add 80 to RightVOXMeterValue to convert to the 0 - 80 progressbar1.
            RightVOXMeterValue += 80

        End If

        'refresh the levels on screen when they have changed.
        Static Stopwatch2 As New Stopwatch
        Static VOXdBPeakLastOld As Integer
        Static VOXdBPeakLastOld2 As Integer
        Static VOXdBPeakOld As Integer
        Static VOXdBPeakOld2 As Integer
        If Not Stopwatch2.IsRunning Then Stopwatch2.Start()
        If Stopwatch2.ElapsedMilliseconds > 50 Then
            If _ForceUpdateGUI OrElse
               VOXdBPeakLastOld <> VOXdBPeakLast OrElse
               VOXdBPeakLastOld2 <> VOXdBPeakLast2 OrElse
               VOXdBPeakOld <> VOXdBPeak OrElse
               VOXdBPeakOld2 <> VOXdBPeak2 Then
                RaiseEvent UpdateGUI(NotifyCode.RefreshLevels, {VOXdBPeakLast, VOXdBPeakLast2, VOXdBPeak, VOXdBPeak2})
                _ForceUpdateGUI = False
            End If
            VOXdBPeakLastOld = VOXdBPeakLast
            VOXdBPeakLastOld2 = VOXdBPeakLast2
            VOXdBPeakOld = VOXdBPeak
            VOXdBPeakOld2 = VOXdBPeak2
            Stopwatch2.Reset()
            Stopwatch2.Start()
        End If

    End Sub

    Private Sub StartWaveOut(Type As Integer)

        'stop
        If WaveOut1 IsNot Nothing Then
            WaveOut1.Dispose()
            WaveOut1 = Nothing
        End If

        'start
        If WaveOutID <> "None" Then
            If WaveOutID = String.Empty Then WaveOutID = "Primary Sound Playback Device"
            Dim DeviceID As Integer = General.GetWaveOutDeviceID(WaveOutID)
            ' A result of 9999 is handled as not found: the primary device name is stored back and
            ' DeviceID -1 is used instead.
            If DeviceID = 9999 Then
                WaveOutID = "Primary Sound Playback Device"
                DeviceID = -1
            End If
            WaveOut1 = New WaveOut(DeviceID, _SamplesPerSec, 25, Type)
            If WaveOut1.ErrorText <> String.Empty Then Common_PS_RF.Message(fMain, "Unable To Open The Audio Output " & WaveOutID & ":" & vbCr & WaveOut1.ErrorText, False)
        End If

    End Sub

    ''' <summary>
    ''' Maps a speaker setting to a linear gain. Values outside 0 to 60 are clamped first.
    ''' </summary>
    Private Function ScaleOutVolume(Value As Integer) As Double

        If Value < 0 Then Value = 0
        If Value > 60 Then Value = 60

        ' 30 is unity gain and each step is 1 dB: 60 gives about 31.6, 10 gives 0.1, and 0 mutes.
        If Value = 0 Then Return 0 Else Return 10 ^ ((Value - 30) / 20)

    End Function

    ''' <summary>
    ''' Makes the next 50 ms refresh raise UpdateGUI even if no level has changed.
    ''' </summary>
    Public Sub ForceUpdateGUI()
        _ForceUpdateGUI = True
    End Sub

    ''' <summary>
    ''' Encodes the block for the service that Type names; the encoder hands the MP3 to the
    ''' service. An encoder that fails is made again on the next block.
    ''' </summary>
    Private Sub EncodeForService(Type As Integer)
        Try
            If _ServiceMP3 Is Nothing Then
                Dim BitRate As Integer
                Select Case Type
                    Case PlaybackRecord.SourceClient : BitRate = mp3BitRateSC
                    Case PlaybackRecord.WebServer : BitRate = mp3BitRateWS
                    Case Else : BitRate = mp3BitRateSOIP
                End Select
                _ServiceMP3 = New ConvertPCMToMP3(MP3ConversionQuality.VolumeNormal, _ChannelMode, _SamplesPerSec, BitRate, Type)
            End If
            _ServiceMP3.mp3Encode(If(_ChannelMode = "Stereo", _BufferStereo, _BufferMono))
        Catch ex As Exception
            If _ServiceMP3 IsNot Nothing Then _ServiceMP3.Dispose()
            _ServiceMP3 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns a copy of the block with each frequency of FiltersList (Hz) notched out of every
    ''' channel. The notches keep their state between blocks and are made again when the list
    ''' changes; a frequency at or above half the sample rate is not in the block and is passed over.
    ''' </summary>
    Private Function ApplyFilters(Block() As Short) As Short()
        Dim Channels As Integer = If(_ChannelMode = "Stereo", 2, 1)
        Dim Frequencies As String = String.Join(" ", FiltersList.ToArray)
        If Frequencies <> _NotchFrequencies Then
            _NotchFrequencies = Frequencies
            _Notches.Clear()
            For Each Item As String In Frequencies.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim Frequency As Single = CSng(Val(Item))
                If Frequency > 0 AndAlso Frequency < _SamplesPerSec / 2 Then
                    _Notches.Add({NAudio.Dsp.BiQuadFilter.NotchFilter(_SamplesPerSec, Frequency, NOTCHQ), NAudio.Dsp.BiQuadFilter.NotchFilter(_SamplesPerSec, Frequency, NOTCHQ)})
                End If
            Next
        End If
        Dim Filtered(Block.Length - 1) As Short
        For N1 As Integer = 0 To Block.Length - 1
            Dim Sample As Single = Block(N1)
            For Each Notch As NAudio.Dsp.BiQuadFilter() In _Notches
                Sample = Notch(N1 Mod Channels).Transform(Sample)
            Next
            Filtered(N1) = Common_PS_RF.LimitShort3(Sample)
        Next
        Return Filtered
    End Function

    ''' <summary>
    ''' The left and right channels of a stereo block as AudioScope.DrawGraph takes them in the
    ''' current ScopeMode: the samples for the oscilloscope, else for the spectra the magnitudes of
    ''' bins 1 to M / 2 over the first M samples (M the largest power of two that fits), taken as
    ''' plain sums, so a tone of amplitude A gives about A × M / 2 in its bin.
    ''' </summary>
    Private Shared Function ScopeWaves(BufferStereo() As Short) As Double()()
        Dim Count As Integer = BufferStereo.Length \ 2
        Dim Bits As Integer = CInt(Math.Floor(Math.Log(Count, 2)))
        Dim Size As Integer = 1 << Bits
        Dim Waves(1)() As Double
        For Channel As Integer = 0 To 1
            If ScopeMode = 1 Then
                ReDim Waves(Channel)(Count - 1)
                For N1 As Integer = 0 To Count - 1
                    Waves(Channel)(N1) = BufferStereo(N1 * 2 + Channel)
                Next
            Else
                Dim Bins(Size - 1) As NAudio.Dsp.Complex
                For N1 As Integer = 0 To Size - 1
                    Bins(N1).X = BufferStereo(N1 * 2 + Channel)
                Next
                ' The forward transform divides by its size, which is multiplied back here.
                NAudio.Dsp.FastFourierTransform.FFT(True, Bits, Bins)
                ReDim Waves(Channel)(Size \ 2 - 1)
                For N1 As Integer = 1 To Size \ 2
                    Waves(Channel)(N1 - 1) = Math.Sqrt(CDbl(Bins(N1).X) ^ 2 + CDbl(Bins(N1).Y) ^ 2) * Size
                Next
            End If
        Next
        Return Waves
    End Function

    ''' <summary>The Type of the service that the Monitor &amp; Test tab has under test.</summary>
    Private Shared Function TestServiceType() As Integer
        Select Case AudioTestService
            Case "Recorder" : Return PlaybackRecord.Radio
            Case "Source Client" : Return PlaybackRecord.SourceClient
            Case "Web Server" : Return PlaybackRecord.WebServer
            Case "Remote Scanner Over IP" : Return PlaybackRecord.SOIP
        End Select
        Return -1
    End Function

    Private Sub StopMP3Encoder()
        If _ConvertPCMToMP3 IsNot Nothing Then
            _ConvertPCMToMP3.Dispose()
            _ConvertPCMToMP3 = Nothing
        End If
    End Sub

#Region "IDisposable Support"

    Private disposedValue As Boolean = False

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(disposing As Boolean)

        If Not Me.disposedValue Then
            ' Errors while releasing are ignored so the remaining steps still run. disposedValue
            ' is set first, so a second call does nothing.
            On Error Resume Next

            Me.disposedValue = True

            If WaveOut1 IsNot Nothing Then
                WaveOut1.Dispose()
                WaveOut1 = Nothing
            End If

            StopMP3Encoder()
            If _ServiceMP3 IsNot Nothing Then _ServiceMP3.Dispose()

            ' Raised only after the device and encoder have been released.
            RaiseEvent UpdateGUI(NotifyCode.StopPlayback, Nothing)

        End If
        Me.disposedValue = True

    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
