' Generates test signals into 16-bit sample buffers. ToneGenerator picks a waveform by name,
' case-insensitively because of Option Compare Text, and either overwrites Buffer or, when Summed
' is set, mixes into what it already holds. The sixteen DTMF keys are handed to ToneGeneratorDTMF
' with that key's row and column frequencies. Phase is kept in shared counters, one per basic
' waveform plus one for DTMF, so calling repeatedly on consecutive buffers yields a continuous
' signal. DynamicRangeCompressor is a standalone per-sample curve.
Option Compare Text

Public Class DSP

    ''' <summary>
    ''' Sample counters that persist between calls. ToneGenerator loads one of the first four
    ''' according to From and stores it back afterwards; only ToneGeneratorDTMF uses the Other
    ''' counter.
    ''' </summary>
    Private Shared sndWaveTableCountSine As Long
    Private Shared sndWaveTableCountSquare As Long
    Private Shared sndWaveTableCountTri As Long
    Private Shared sndWaveTableCountSaw As Long
    Private Shared sndWaveTableCountOther As Long

    Public Shared Sub ToneGenerator(Type As String, ByVal [Buffer]() As Short, ByVal Frequency As Integer, ByVal DBLevel As Integer, ByVal SamplesPerSec As Integer, ByVal Summed As Boolean, ByVal From As Integer, ByVal Stereo As Boolean)

        ' A statement that raises an error is skipped and execution carries on with the next one,
        ' so one failing sample does not stop the rest of the buffer or the counter write-back.
        On Error Resume Next

        Dim i As Integer
        Dim Sample As Double
        Dim dAngle As Double
        Dim dAmplitude As Double
        Dim dFullLevel As Double
        Dim sndWaveTableCountView As Long

        ' Converts dB relative to full scale into a peak amplitude: 0 dB gives 32767, -6 dB about
        ' 16422, -20 dB about 3277.
        dFullLevel = (10 ^ (CDbl(DBLevel) / 20)) * 32767
        ' With Stereo the rate is doubled, so one period spans twice as many buffer entries,
        ' matching a buffer that holds two samples per frame.
        If Stereo Then SamplesPerSec = SamplesPerSec * 2

        ' From 1 to 4 resumes the matching waveform's counter; any other value starts this call at
        ' count 0 and nothing is stored back.
        Select Case From
            Case 1
                sndWaveTableCountView = sndWaveTableCountSine
            Case 2
                sndWaveTableCountView = sndWaveTableCountSquare
            Case 3
                sndWaveTableCountView = sndWaveTableCountTri
            Case 4
                sndWaveTableCountView = sndWaveTableCountSaw
        End Select

        Select Case Type

            Case "Sine"
                ' Phase step per buffer entry: 1000 Hz at 48000 gives about 0.1309 rad, or 48
                ' entries per cycle.
                dAngle = 2 * CDbl(Math.PI) * Frequency / SamplesPerSec
                For i = 0 To Buffer.Length - 1
                    If Summed = False Then
                        ' Unsummed, the unit sine and the level are passed separately to
                        ' LimitShort1; summed, the scaled sine is added to the existing sample and
                        ' passed to LimitShort3.
                        Buffer(i) = LimitShort1(Math.Sin(sndWaveTableCountView * dAngle), dFullLevel)
                    Else
                        Buffer(i) = LimitShort3(Buffer(i) + Math.Sin(sndWaveTableCountView * dAngle) * dFullLevel)
                    End If
                    sndWaveTableCountView = sndWaveTableCountView + 1
                Next

            Case "Square"
                ' Half-periods per entry. Count times this value, rounded, is the half-period
                ' index, and its parity picks the sign. At 1000 Hz and 48000, count 12 rounds 0.5
                ' to 0 and count 14 rounds 0.583 to 1, so the sign flips about every 24 entries.
                dAmplitude = CDbl(2 * Frequency) / CDbl(SamplesPerSec)
                For i = 0 To Buffer.Length - 1
                    ' Odd counts leave Sample unchanged, so each value computed on an even count
                    ' is written twice; Sample is 0 if a call begins on an odd count.
                    If sndWaveTableCountView And 1 Then
                    Else
                        If Math.Round(sndWaveTableCountView * dAmplitude) Mod 2 Then
                            Sample = -dFullLevel
                        Else
                            Sample = dFullLevel
                        End If
                    End If
                    If Summed = False Then
                        Buffer(i) = LimitShort3(Sample)
                    Else
                        Buffer(i) = LimitShort3(Buffer(i) + Sample)
                    End If
                    sndWaveTableCountView = sndWaveTableCountView + 1
                Next

            Case "Triangular"
                dAmplitude = CDbl(2 * Frequency) / CDbl(SamplesPerSec)
                For i = 0 To Buffer.Length - 1
                    Dim Temp As Integer
                    ' Temp is the nearest whole half-period, so phase minus Temp lies in -0.5 to
                    ' 0.5. The factor 1 - 2*(Temp Mod 2) flips the slope on odd half-periods:
                    ' phase 0.25 gives half the level, phase 1.25 gives minus half.
                    Temp = Math.Round(sndWaveTableCountView * dAmplitude)
                    If sndWaveTableCountView And 1 Then
                    Else
                        Sample = 2 * dFullLevel * (1 - 2 * (Temp Mod 2)) * (sndWaveTableCountView * dAmplitude - Temp)
                    End If
                    If Summed = False Then
                        Buffer(i) = LimitShort3(Sample)
                    Else
                        Buffer(i) = LimitShort3(Buffer(i) + Sample)
                    End If
                    sndWaveTableCountView = sndWaveTableCountView + 1
                Next

            Case "Sawtooth"
                For i = 0 To Buffer.Length - 1
                    ' Cycles elapsed at this count. Subtracting the nearest whole number leaves
                    ' -0.5 to 0.5, which is scaled to a ramp between minus and plus the level.
                    ' Count 12 at 1000 Hz and 48000 gives 0.25, hence half the level.
                    dAmplitude = CDbl(sndWaveTableCountView * Frequency) / CDbl(SamplesPerSec)
                    If sndWaveTableCountView And 1 Then
                    Else
                        Sample = 2 * dFullLevel * (dAmplitude - Math.Round(dAmplitude))
                    End If
                    If Summed = False Then
                        Buffer(i) = LimitShort3(Sample)
                    Else
                        Buffer(i) = LimitShort3(Buffer(i) + Sample)
                    End If
                    sndWaveTableCountView = sndWaveTableCountView + 1
                Next

            Case "Noise"
                Dim r As New Random
                For i = 0 To Buffer.Length - 1
                    ' Random.Next excludes its upper bound, so values run from minus the rounded
                    ' level to one below it. Noise advances no counter.
                    Sample = r.Next(-CInt(Math.Round(dFullLevel)), CInt(Math.Round(dFullLevel)))
                    If Summed = False Then
                        Buffer(i) = LimitShort3(Sample)
                    Else
                        Buffer(i) = LimitShort3(Buffer(i) + Sample)
                    End If
                Next

            ' Each key is the standard DTMF pair of a row tone (697 to 941 Hz) and a column tone
            ' (1209 to 1633 Hz). SamplesPerSec has already been doubled here when Stereo is set.
            Case "DTMF 1"
                ToneGeneratorDTMF(Buffer, 697, 1209, DBLevel, SamplesPerSec, Summed)
            Case "DTMF 2"
                ToneGeneratorDTMF(Buffer, 697, 1336, DBLevel, SamplesPerSec, Summed)
            Case "DTMF 3"
                ToneGeneratorDTMF(Buffer, 697, 1477, DBLevel, SamplesPerSec, Summed)
            Case "DTMF A"
                ToneGeneratorDTMF(Buffer, 697, 1633, DBLevel, SamplesPerSec, Summed)
            Case "DTMF 4"
                ToneGeneratorDTMF(Buffer, 770, 1209, DBLevel, SamplesPerSec, Summed)
            Case "DTMF 5"
                ToneGeneratorDTMF(Buffer, 770, 1336, DBLevel, SamplesPerSec, Summed)
            Case "DTMF 6"
                ToneGeneratorDTMF(Buffer, 770, 1477, DBLevel, SamplesPerSec, Summed)
            Case "DTMF B"
                ToneGeneratorDTMF(Buffer, 770, 1633, DBLevel, SamplesPerSec, Summed)
            Case "DTMF 7"
                ToneGeneratorDTMF(Buffer, 852, 1209, DBLevel, SamplesPerSec, Summed)
            Case "DTMF 8"
                ToneGeneratorDTMF(Buffer, 852, 1336, DBLevel, SamplesPerSec, Summed)
            Case "DTMF 9"
                ToneGeneratorDTMF(Buffer, 852, 1477, DBLevel, SamplesPerSec, Summed)
            Case "DTMF C"
                ToneGeneratorDTMF(Buffer, 852, 1633, DBLevel, SamplesPerSec, Summed)
            Case "DTMF *"
                ToneGeneratorDTMF(Buffer, 941, 1209, DBLevel, SamplesPerSec, Summed)
            Case "DTMF 0"
                ToneGeneratorDTMF(Buffer, 941, 1336, DBLevel, SamplesPerSec, Summed)
            Case "DTMF #"
                ToneGeneratorDTMF(Buffer, 941, 1477, DBLevel, SamplesPerSec, Summed)
            Case "DTMF D"
                ToneGeneratorDTMF(Buffer, 941, 1633, DBLevel, SamplesPerSec, Summed)
        End Select

        ' Saves the advanced counter so the next call with the same From continues the waveform
        ' without a phase jump.
        Select Case From
            Case 1
                sndWaveTableCountSine = sndWaveTableCountView
            Case 2
                sndWaveTableCountSquare = sndWaveTableCountView
            Case 3
                sndWaveTableCountTri = sndWaveTableCountView
            Case 4
                sndWaveTableCountSaw = sndWaveTableCountView
        End Select

    End Sub

    Public Shared Sub ToneGeneratorDTMF(ByVal [Buffer]() As Short, ByVal Frequency1 As Integer, ByVal Frequency2 As Integer, ByVal DBLevel As Integer, ByVal SamplesPerSec As Integer, ByVal Summed As Boolean)

        Dim i As Integer
        Dim dAngle1 As Double
        Dim dAngle2 As Double
        Dim dFullLevel As Double

        dFullLevel = (10 ^ (CDbl(DBLevel) / 20)) * 32767
        dAngle1 = 2 * CDbl(Math.PI) * Frequency1 / SamplesPerSec
        dAngle2 = 2 * CDbl(Math.PI) * Frequency2 / SamplesPerSec
        For i = 0 To Buffer.Length - 1
            If Summed = False Then
                ' Two unit sines sum to at most 2 in magnitude, so both paths scale by half the
                ' level to keep the peak at the requested level.
                Buffer(i) = LimitShort1(Math.Sin(sndWaveTableCountOther * dAngle1) + Math.Sin(sndWaveTableCountOther * dAngle2), dFullLevel / 2)
            Else
                Buffer(i) = LimitShort3(Buffer(i) + (Math.Sin(sndWaveTableCountOther * dAngle1) + Math.Sin(sndWaveTableCountOther * dAngle2)) * dFullLevel / 2)
            End If
            ' One counter serves all sixteen keys and is never reset here, so switching keys
            ' continues from the same count.
            sndWaveTableCountOther = sndWaveTableCountOther + 1
        Next

    End Sub

    ''' <summary>
    ''' Zero maps to zero through Math.Sign, and full-scale 32767 stays 32767.
    ''' </summary>
    Public Shared Function DynamicRangeCompressor(ByVal Input As Short) As Short

        ' Square-root curve on the magnitude, keeping the sign: 8192 becomes 16384 and -8192
        ' becomes -16384.
        DynamicRangeCompressor = CShort(Math.Sign(Input) * 32767 * Math.Abs(Input / 32767) ^ CDbl(0.5))

    End Function

End Class
