' Writes received audio to a WAV (PCM) or MP3 file, choosing the format from the constructor's
' AudioFormatREC value (1 or 2). StartRecord closes any earlier file, then opens or appends to the
' named file; a new file gets a header with text tags, a "pros" block of scanner fields and an
' optional start tone. AudioPCM and AudioMP3 feed AudioCommon. While no file is open it holds
' recent buffers in a pre-record list, and once one is open it writes that list ahead of live
' audio. StopRecording or Dispose reopens the finished file and patches its sizes, ending date,
' tone and UID placeholders in place, so the header writers and the close-time scans must keep the
' same byte layout.
Option Compare Text

Imports System.Globalization
Imports System.IO

Public Class FileRecording : Implements IDisposable

    ''' <summary>
    ''' True only between a successful open and CloseFile; AudioCommon uses it to choose between
    ''' pre-record buffering and writing.
    ''' </summary>
    Private _FileOpen As Boolean
    ''' <summary>
    ''' 1 selects WAV/PCM and 2 selects MP3; any other value runs neither opener, so StartRecord
    ''' returns False.
    ''' </summary>
    Private _AudioFormatREC As Integer

    Private _Filename As String
    ''' <summary>
    ''' Keeps the path after StopRecording clears _Filename, so CloseFile can still reopen the file
    ''' to patch it.
    ''' </summary>
    Private _Filename1 As String
    Private _ChannelMode As String
    Private _SamplesperSec As Integer
    ''' <summary>
    ''' Filled only for PCM; its channel count and sample rate also decide whether an existing WAV
    ''' may be appended to.
    ''' </summary>
    Private _WaveFormat As Native.WAVEFORMATEX
    Private _FileStream As FileStream
    Private _PreRecordTime As Double
    ''' <summary>
    ''' Pre-record length that the held buffers were collected for; when the setting changes, the
    ''' list is emptied.
    ''' </summary>
    Private _TempPreRecordTime As Double
    ''' <summary>
    ''' Most recent audio buffers, oldest first, kept only while no file is open.
    ''' </summary>
    Private _PreRecordBuffer As List(Of Byte())
    Private _StartTime As Date

    Public Sub New(ChannelMode As String, SamplesPerSec As Integer, AudioFormatREC As Integer)
        _ChannelMode = ChannelMode
        _SamplesperSec = SamplesPerSec
        _AudioFormatREC = AudioFormatREC

        If _AudioFormatREC = 1 Then
            With _WaveFormat
                .wFormatTag = 1
                ' Option Compare Text makes the "Stereo" test case-insensitive; any other mode is
                ' treated as mono.
                If _ChannelMode = "Stereo" Then .nChannels = 2
                If _ChannelMode <> "Stereo" Then .nChannels = 1
                .nSamplesPerSec = _SamplesperSec
                .wBitsPerSample = 16
                ' Bytes per sample frame: stereo gives (2*16)/8 = 4 and mono gives 2. At 44100
                ' samples per second in stereo that makes 176400 bytes per second.
                .nBlockAlign = ((.nChannels * .wBitsPerSample) / 8)
                .nAvgBytesPerSec = .nSamplesPerSec * .nBlockAlign
            End With
        End If

        _PreRecordBuffer = New List(Of Byte())
    End Sub

    ''' <summary>
    ''' Returns True only when the file was opened or appended to.
    ''' </summary>
    Public Function StartRecord(Filename As String) As Boolean
        ' When both fMain.WaveInRec and fMain.SOIP_C1 are Nothing, no file is opened.
        If fMain.WaveInRec Is Nothing AndAlso fMain.SOIP_C1 Is Nothing Then Return False

        ' Finalises any file still open, patching it with empty tone and UID values, before the
        ' new name replaces _Filename1.
        CloseFile(String.Empty, String.Empty, String.Empty)

        _Filename = Filename
        _Filename1 = _Filename

        If _AudioFormatREC = 1 Then OpenFilePCM()
        If _AudioFormatREC = 2 Then OpenFileMP3()

        _StartTime = Now

        Return _FileOpen
    End Function

    Private Sub OpenFilePCM()
        Try
            ' An existing file is appended to only if it parses with this class's header layout
            ' and has the same channel count and sample rate. Otherwise a message is shown and
            ' _FileOpen stays False.
            If File.Exists(_Filename) = True Then
                Dim IsWavFile As Boolean = False
                Dim IsSameFormat As Boolean = False

                Using FileStream As New FileStream(_Filename, FileMode.Open, FileAccess.Read)
                    Dim Length As Integer = GetWAVTextTagsLength(FileStream)
                    If Length > 0 AndAlso Not FileStream.Length < Length Then
                        ' The 16 bytes hold "fmt " (0-3), the chunk size (4-7), the format tag
                        ' (8-9), the channel count (10-11) and the sample rate (12-15); the last
                        ' two are compared below.
                        Dim Chars() As Byte = New Byte(15) {}
                        FileStream.Seek(Length, SeekOrigin.Begin)
                        FileStream.Read(Chars, 0, Chars.Length)
                        ' Under Option Compare Text, these character tests, like the other Chr
                        ' comparisons in this class, ignore case.
                        If Chr(Chars(0)) = "f" AndAlso Chr(Chars(1)) = "m" AndAlso Chr(Chars(2)) = "t" AndAlso Chr(Chars(3)) = " " Then
                            IsWavFile = True
                            If BitConverter.ToInt16(New Byte() {Chars(10), Chars(11)}, 0) = _WaveFormat.nChannels AndAlso BitConverter.ToInt32(New Byte() {Chars(12), Chars(13), Chars(14), Chars(15)}, 0) = _WaveFormat.nSamplesPerSec Then
                                IsSameFormat = True
                            End If
                        End If
                    End If
                End Using

                If Not IsWavFile Then
                    Test.Show(_Filename & vbCr & vbCr & "Corrupted or not a WAV file" & vbCr & vbCr & "Not recording")
                    _FileOpen = False
                    Exit Sub
                End If

                If Not IsSameFormat Then
                    Test.Show(_Filename & vbCr & vbCr & "Mismatch Channels or Samples Per Second" & vbCr & vbCr & "Not recording")
                    _FileOpen = False
                    Exit Sub
                End If

                ' New audio goes after the existing data; CloseFile corrects the RIFF and data
                ' sizes from the new file length.
                _FileStream = New FileStream(_Filename, FileMode.Append, FileAccess.Write, FileShare.None)
            Else
                ' A new file gets a header with zero size placeholders that CloseFile fills in.
                _FileStream = New FileStream(_Filename, FileMode.Create, FileAccess.Write, FileShare.None)
                WriteWavHeader()
                WriteTone()
            End If

            _FileOpen = True
        Catch ex As Exception
            ' Any I/O error, such as a locked file or an invalid path, leaves _FileOpen False, so
            ' StartRecord reports failure.
            _FileOpen = False
        End Try
    End Sub

    Private Sub OpenFileMP3()
        Try
            ' MP3 files are appended to without any check of their contents.
            If File.Exists(_Filename) = True Then
                _FileStream = New FileStream(_Filename, FileMode.Append, FileAccess.Write)
            Else
                _FileStream = New FileStream(_Filename, FileMode.Create, FileAccess.Write)
                ' The ID3 tag is written only for new files, before the tone, so it stays at the
                ' start of the file.
                WriteMP3ID3Header()
                WriteTone()
            End If

            _FileOpen = True
        Catch ex As Exception
            _FileOpen = False
        End Try
    End Sub

    ''' <summary>
    ''' Tone At Beginning Of Recording: a new file starts with half a second of a 1000 Hz tone, as
    ''' samples in a WAV file and encoded like the recorder's audio in an MP3 file.
    ''' </summary>
    Private Sub WriteTone()
        If Not WriteToneBegingRecording Then Exit Sub
        Dim Stereo As Boolean = _ChannelMode = "Stereo"
        ' The array holds one Short per channel for half the sample rate, interleaved: 8000
        ' samples per second in stereo gives 8000 \ 2 * 2 = 8000 Shorts.
        Dim Tone(_SamplesperSec \ 2 * If(Stereo, 2, 1) - 1) As Short
        DSP.ToneGenerator("Sine", Tone, 1000, -10, _SamplesperSec, False, 0, Stereo)
        If _AudioFormatREC = 1 Then
            FileStream_Write(ConvertShortsToBytes(Tone))
        Else
            FileStream_Write(ConvertPCMToMP3.Encode(Tone, _ChannelMode, _SamplesperSec, MP3BitRateREC))
        End If
    End Sub

    Public Sub AudioPCM(buffer1 As Short())
        Dim buffer2() As Byte = ConvertShortsToBytes(buffer1)
        AudioCommon(buffer2)
    End Sub

    Public Sub AudioMP3(buffer As Byte())
        AudioCommon(buffer)
    End Sub

    Public Sub AudioCommon(buffer As Byte())
        ' Audio that arrives before ProgramFinishedLoading is set is dropped.
        If Not ProgramFinishedLoading Then Exit Sub

        If Not _FileOpen Then
            ' Recorder mode 3 never pre-records, and an "Off" setting empties the buffer.
            If PreRecordTime <> "Off" AndAlso RecorderMode <> 3 Then
                Select Case PreRecordTime
                    Case ".5 Second" : _PreRecordTime = 0.5
                    Case "1 Second" : _PreRecordTime = 1
                    Case "2 Seconds" : _PreRecordTime = 2
                    Case "5 Seconds" : _PreRecordTime = 5
                    ' Unrecognised text gives 0 seconds, so the cap below removes each added
                    ' buffer again at once.
                    Case Else : _PreRecordTime = 0
                End Select

                ' These Static locals persist across calls, one set per instance. Together they
                ' measure the average time between calls, which is taken as the duration of one
                ' buffer.
                Static SW As New Stopwatch
                Static SWTotalElapsedMilliseconds As Double
                Static SWCount As Long

                If Not SW.IsRunning Then SW.Start()
                ' Adds the time since the previous call, then restarts the stopwatch for the next
                ' interval.
                SWTotalElapsedMilliseconds += SW.ElapsedMilliseconds
                SW.Reset()
                SW.Start()
                ' Nothing is buffered until at least 1 ms has built up, which keeps the average
                ' interval below above zero.
                If SWTotalElapsedMilliseconds < 1 Then Exit Sub
                SWCount += 1

                If _TempPreRecordTime <> _PreRecordTime Then
                    _PreRecordBuffer.Clear()
                End If

                _TempPreRecordTime = _PreRecordTime
                _PreRecordBuffer.Add(buffer)

                ' The cap is seconds times buffers per second. For example, 2 seconds with 100 ms
                ' between calls allows 2 * (1000 / 100) = 20 buffers; beyond that, the oldest is
                ' dropped, one per call.
                If _PreRecordBuffer.Count > CInt(_PreRecordTime * (1000 / (SWTotalElapsedMilliseconds / SWCount))) Then _PreRecordBuffer.RemoveAt(0)

            Else
                _PreRecordBuffer.Clear()
            End If

        Else
            Try
                ' The pre-record audio is written first and only once, so the file starts up to
                ' the configured time before recording began. Errors here are ignored so live
                ' audio is still written.
                For Each PreBuffer As Byte() In _PreRecordBuffer
                    FileStream_Write(PreBuffer)
                Next
            Catch ex As Exception

            End Try

            _PreRecordBuffer.Clear()

            ' Modes 1 and 3 write every buffer and mode 2 writes only while VOX is latched; other
            ' modes write nothing.
            Select Case RecorderMode
                Case 1 : FileStream_Write(buffer)
                Case 2 : If VOX_IsVOXLatched Then FileStream_Write(buffer)
                Case 3 : FileStream_Write(buffer)
            End Select
        End If
    End Sub

    Private Sub WriteMP3ID3Header()
        ' When the three user tag settings are blank, no ID3 tag is written at all;
        ' GetMP3TextTagsLength then returns 0 and CloseFile patches nothing.
        If String.IsNullOrEmpty(RecTagMp3TIT2Tag.Trim) AndAlso String.IsNullOrEmpty(RecTagMp3TPE1Tag.Trim) AndAlso String.IsNullOrEmpty(RecTagMp3TPE2Tag.Trim) Then Exit Sub

        ' The ID3 tag header is "ID3", version 3.0 and no flags, followed by a 4-byte size
        ' placeholder at offset 6.
        FileStream_Write("ID3".ToCharArray)
        FileStream_Write(New Byte() {3, 0})
        FileStream_Write(New Byte() {0})

        Dim SyncSafeIntBytes(3) As Byte
        FileStream_Write(SyncSafeIntBytes)

        WriteMP3TextFrame("TSEE", "ProScan")
        ' The date is followed by a zero run of the same length; CloseFile overwrites those zeros
        ' with the ending date.
        WriteMP3TextFrame("TRDA", Now.ToString("yyyyMMddHHmmss-00000000000000", CultureInfo.InvariantCulture))
        WriteMP3TextFrame("TIT2", GetFormatters(RecTagMp3TIT2Tag.Trim, Now))
        WriteMP3TextFrame("TPE1", GetFormatters(RecTagMp3TPE1Tag.Trim, Now))
        WriteMP3TextFrame("TPE2", GetFormatters(RecTagMp3TPE2Tag.Trim, Now))

        ' The "pros" block follows the text frames inside the tag and is counted in the tag's
        ' size.
        WriteUSAPHeader()

        Dim SyncSafeInt(3) As Byte
        ' The size excludes the 10-byte tag header; at this point the new file holds only the tag.
        Dim ID3DataSize As Integer = _FileStream.Length - 10

        ' Sync-safe encoding, 7 bits per byte, most significant first. For example, 300 bytes
        ' gives 0, 0, 2, 44 (2*128+44 = 300), which GetMP3TextTagsLength decodes back.
        For Offset As Integer = 3 To 0 Step -1
            SyncSafeInt(Offset) = ID3DataSize Mod 128
            ID3DataSize \= 128
        Next

        _FileStream.Seek(6, SeekOrigin.Begin)
        FileStream_Write(SyncSafeInt)
        ' Returns to the end so that the next writes append.
        _FileStream.Seek(0, SeekOrigin.End)
    End Sub

    Private Sub WriteMP3TextFrame(TextFrameType As String, Text As String)
        Text = CleanASCII_1(Text.Trim)
        ' Capping the text at 253 characters keeps the frame size (text plus encoding byte and
        ' terminator) at 255 or less, because the size is written as a single byte.
        Text = Mid(Text, 1, 253)

        FileStream_Write(TextFrameType.ToCharArray)
        ' Only the low size byte varies; the three leading zeros are what CloseFile matches after
        ' "TRDA".
        FileStream_Write(New Byte() {0, 0, 0, Text.Length + 2})
        ' This byte and the next two are the frame's two flag bytes and its text-encoding byte,
        ' all zero, so the text starts 11 bytes after the frame ID.
        FileStream_Write(CByte(0))
        FileStream_Write(New Byte() {0, 0})
        FileStream_Write(Text.ToCharArray)
        FileStream_Write(CByte(0))
    End Sub

    Private Sub WriteWavHeader()
        Dim Length As Integer = 0

        FileStream_Write("RIFF".ToCharArray)
        ' RIFF size placeholder, set at close to the file length minus 8.
        FileStream_Write(0)
        FileStream_Write("WAVE".ToCharArray)
        FileStream_Write("LIST".ToCharArray)
        ' LIST size placeholder at offset 16, patched below; GetWAVTextTagsLength reads it back.
        FileStream_Write(0)
        ' Length counts "INFO" and each text frame, that is the LIST chunk's contents, but not the
        ' "pros" chunk.
        FileStream_Write("INFO".ToCharArray, Length)
        WriteWAVTextFrame("IPRD", "ProScan", Length)
        ' The 29 characters plus a terminator make a 30-byte frame, which is the size CloseFile
        ' looks for before writing the ending date over the zero run.
        WriteWAVTextFrame("ICRD", Now.ToString("yyyyMMddHHmmss-00000000000000", CultureInfo.InvariantCulture), Length)
        WriteWAVTextFrame("INAM", GetFormatters(RecTagWavINAMTag.Trim, Now), Length)
        WriteWAVTextFrame("IART", GetFormatters(RecTagWavIARTTag.Trim, Now), Length)

        ' The "pros" chunk sits between LIST and "fmt ", the order that GetWAVTextTagsLength
        ' assumes.
        WriteUSAPHeader()

        _FileStream.Seek(16, SeekOrigin.Begin)
        FileStream_Write(Length)
        _FileStream.Seek(0, SeekOrigin.End)

        FileStream_Write("fmt ".ToCharArray)
        ' "fmt " chunk for plain PCM: size 16 and format tag 1, followed by the fields of
        ' _WaveFormat.
        FileStream_Write(16)
        FileStream_Write(CShort(1))
        FileStream_Write(_WaveFormat.nChannels)
        FileStream_Write(_WaveFormat.nSamplesPerSec)
        FileStream_Write(_WaveFormat.nAvgBytesPerSec)
        FileStream_Write(_WaveFormat.nBlockAlign)
        FileStream_Write(_WaveFormat.wBitsPerSample)
        FileStream_Write("data".ToCharArray)
        ' Data size placeholder, set at close to the number of bytes that follow it.
        FileStream_Write(0)
    End Sub

    Private Sub WriteUSAPHeader()
        Dim Length As Integer = 0
        Dim ScannerMode As String = String.Empty

        ' String.Split returns at least one element, so ScannerMode is the text before the first
        ' comma, or the whole value if there is no comma.
        Dim ScannerModes() As String = ScannerData1.InfoMode.Split(",")
        If ScannerModes.Length > 0 Then ScannerMode = ScannerModes(0)

        FileStream_Write("pros".ToCharArray)
        ' The position of the size field is remembered so it can be patched once all entries are
        ' written.
        Dim Position As Long = _FileStream.Position
        FileStream_Write(0)

        WriteUSAPData("Scanner:" & _RadioType.ToString, Length, False)
        ' The fourteen zeros reserve room for the ending date that CloseFileprosData writes.
        WriteUSAPData("EndingDate:00000000000000", Length, False)
        WriteUSAPData("FavoriteName:" & ScannerData1.FavoriteName, Length, False)
        WriteUSAPData("SystemName:" & ScannerData1.SystemName, Length, False)
        WriteUSAPData("SiteName:" & ScannerData1.SiteName, Length, False)
        WriteUSAPData("DepartmentName:" & ScannerData1.GroupName, Length, False)
        WriteUSAPData("ChannelName:" & ScannerData1.ChannelName, Length, False)
        WriteUSAPData("Frequency:" & ScannerData1.Frequency, Length, False)
        WriteUSAPData("Modulation:" & ScannerData1.Modulation, Length, False)
        ' Blank runs of 24, 64 and 16 characters, kept by NoTrim, reserve fixed space for the
        ' tone, UID and UID number filled in at close.
        WriteUSAPData("Tone:" & String.Empty.PadRight(24, " "), Length, True)
        WriteUSAPData("TGID:" & ScannerData1.TalkGroup, Length, False)
        WriteUSAPData("UID:" & String.Empty.PadRight(64, " "), Length, True)
        WriteUSAPData("UID#:" & String.Empty.PadRight(16, " "), Length, True)
        WriteUSAPData("FTOA:" & ScannerData1.FTOA, Length, False)
        WriteUSAPData("FTOB:" & ScannerData1.FTOB, Length, False)
        WriteUSAPData("RSSI:" & If(Not RssiMeterBars, ScannerData1.Rssi1, ScannerData1.Rssi2), Length, False)
        WriteUSAPData("AlertColor:" & ScannerData1.AlertColor, Length, False)
        WriteUSAPData("ServiceType:" & ScannerData1.ServiceType, Length, False)
        WriteUSAPData("DisplayedSystemType:" & ScannerData1.DisplayedSystemType, Length, False)
        WriteUSAPData("DigitalStatus:" & ScannerData1.DigitalStatus, Length, False)
        WriteUSAPData("DMRSlot:" & ScannerData1.DMRSlot.Replace("/", "S"), Length, False)
        WriteUSAPData("ScannerMode:" & ScannerMode, Length, False)

        ' Pads the chunk to an even length so the next chunk starts on a word boundary, as RIFF
        ' requires; the pad byte is counted in the size.
        If Length Mod 2 = 1 Then
            FileStream_Write(CByte(0))
            Length += 1
        End If

        _FileStream.Seek(Position, SeekOrigin.Begin)
        FileStream_Write(Length)
        _FileStream.Seek(0, SeekOrigin.End)
    End Sub

    ''' <summary>
    ''' Each frame is an ID, a 4-byte size, then the text with a terminator, padded to even length.
    ''' For example, "Unit" becomes 5 bytes, padded to 6, and adds 14 to Length.
    ''' </summary>
    Private Sub WriteWAVTextFrame(TextFrameType As String, Text As String, ByRef Length As Integer)
        Text = CleanASCII_1(Text.Trim)
        Text &= vbNullChar
        If Text.Length Mod 2 = 1 Then Text &= vbNullChar

        FileStream_Write(TextFrameType.ToCharArray)
        FileStream_Write(Text.Length)
        FileStream_Write(Text.ToCharArray)

        Length += Text.Length + 8
    End Sub

    ''' <summary>
    ''' Entries are null-terminated "Name:value" strings; the terminator before each name is what
    ''' the close-time scans match on.
    ''' </summary>
    Private Sub WriteUSAPData(Text As String, ByRef Length As Integer, NoTrim As Boolean)
        If Not NoTrim Then Text = Text.Trim
        Text = CleanASCII_1(Text)
        Text &= vbNullChar

        FileStream_Write(Text.ToCharArray)

        Length += Text.Length
    End Sub

    ''' <summary>
    ''' Clears _Filename before closing because CloseFile works from _Filename1; returns the path of
    ''' the file just closed.
    ''' </summary>
    Public Function StopRecording(UpdatedTone As String, UpdatedUID As String, UpdatedUIDNumber As String) As String
        Dim OldFilename As String = _Filename
        _Filename = String.Empty

        CloseFile(UpdatedTone, UpdatedUID, UpdatedUIDNumber)

        Return OldFilename
    End Function

    Private Sub CloseFile(UpdatedTone As String, UpdatedUID As String, UpdatedUIDNumber As String)
        ' Any failure while patching moves on to the next statement instead of throwing, so
        ' StartRecord and Dispose continue.
        On Error Resume Next
        If _FileStream Is Nothing Then Exit Sub

        ' Cleared first so AudioCommon goes back to pre-record buffering instead of writing.
        _FileOpen = False

        ' The 14 characters match the zero runs reserved for ending dates.
        Dim DateChars() As Char = Now.ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture).ToCharArray

        ' The tone is reformatted, and the UID and UID number are capped at 64 and 16 characters
        ' to fit their reserved blanks.
        UpdatedTone = FormatTone(UpdatedTone)
        UpdatedUID = Mid(CleanASCII_1(UpdatedUID.Trim), 1, 64)
        UpdatedUIDNumber = Mid(UpdatedUIDNumber.Trim, 1, 16).Trim

        If _AudioFormatREC = 1 Then
            ' The writing stream is closed before the file is reopened for read/write patching.
            _FileStream.Close()
            _FileStream.Dispose()
            _FileStream = Nothing

            Using FileStream As New FileStream(_Filename1, FileMode.Open, FileAccess.ReadWrite)
                Using BinaryWriter As New BinaryWriter(FileStream)

                    Dim FileLength As Long = BinaryWriter.BaseStream.Length
                    Dim Length As Integer = GetWAVTextTagsLength(FileStream)

                    If Length > 0 AndAlso Not FileStream.Length < Length Then
                        BinaryWriter.Seek(4, SeekOrigin.Begin)
                        ' The RIFF size is the whole file less the 8-byte "RIFF" ID and size
                        ' field.
                        BinaryWriter.Write(CInt(FileLength - 8))

                        ' The buffer runs 26 bytes past the "fmt " offset, enough to reach the
                        ' data size field at that offset plus 24.
                        Dim Buffer(Length + 15 + 10) As Byte
                        BinaryWriter.Seek(0, SeekOrigin.Begin)
                        BinaryWriter.BaseStream.Read(Buffer, 0, Buffer.Length)

                        Dim Write As Boolean

                        ' Scans byte by byte. Before the "pros" chunk only ICRD is patched; once
                        ' "pros" followed by "Scanner:" is seen, Write stays True and each later
                        ' offset is checked for pros entries and for "fmt ".
                        For Offset As Integer = 0 To Buffer.Length - 1
                            If Offset >= Buffer.Length - 10 Then Exit For

                            ' The leading zero is the terminator of the previous text; "pros" is
                            ' at +1, its size at +5 and the first entry name at +9.
                            If Buffer((Offset + 0)) = 0 AndAlso Chr(Buffer((Offset + 1))) = "p" AndAlso Chr(Buffer((Offset + 2))) = "r" AndAlso Chr(Buffer((Offset + 3))) = "o" AndAlso Chr(Buffer((Offset + 4))) = "s" AndAlso Chr(Buffer((Offset + 9))) = "S" AndAlso Chr(Buffer((Offset + 10))) = "c" AndAlso Chr(Buffer((Offset + 11))) = "a" AndAlso Chr(Buffer((Offset + 12))) = "n" AndAlso Chr(Buffer((Offset + 13))) = "n" AndAlso Chr(Buffer((Offset + 14))) = "e" AndAlso Chr(Buffer((Offset + 15))) = "r" AndAlso Chr(Buffer(Offset + 16)) = ":" Then Write = True

                            If Not Write Then
                                If Buffer((Offset + 0)) = 0 AndAlso Chr(Buffer((Offset + 1))) = "I" AndAlso Chr(Buffer((Offset + 2))) = "C" AndAlso Chr(Buffer((Offset + 3))) = "R" AndAlso Chr(Buffer(Offset + 4)) = "D" Then
                                    Length = BitConverter.ToInt32(Buffer, Offset + 1 + 4)

                                    ' A 30-byte ICRD frame is the one WriteWavHeader writes. Its
                                    ' text starts at +9, and the 15-character "yyyyMMddHHmmss-"
                                    ' prefix puts the zero run at +24.
                                    If Length = 30 Then
                                        BinaryWriter.Seek(Offset + 24, SeekOrigin.Begin)
                                        BinaryWriter.Write(DateChars)
                                    End If
                                End If
                            End If

                            If Write Then
                                CloseFileprosData(Buffer, Offset, BinaryWriter, DateChars, UpdatedTone, UpdatedUID, UpdatedUIDNumber)

                                ' With "fmt " at +1, its 16 field bytes end at +24, "data" takes
                                ' +25 to +28, and the data size is at +29.
                                If Buffer((Offset + 0)) = 0 AndAlso Chr(Buffer((Offset + 1))) = "f" AndAlso Chr(Buffer((Offset + 2))) = "m" AndAlso Chr(Buffer((Offset + 3))) = "t" AndAlso Chr(Buffer(Offset + 4)) = " " Then
                                    BinaryWriter.Seek(Offset + 29, SeekOrigin.Begin)
                                    ' The data size is the file length minus the position of the
                                    ' size field minus its own 4 bytes.
                                    BinaryWriter.Write(CInt(FileLength - BinaryWriter.BaseStream.Position - 4))
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End Using
            End Using

        ElseIf _AudioFormatREC = 2 Then
            _FileStream.Close()
            _FileStream.Dispose()
            _FileStream = Nothing

            Using FileStream As New FileStream(_Filename1, FileMode.Open, FileAccess.ReadWrite)
                Using BinaryWriter As New BinaryWriter(FileStream)
                    ' ID3 tag length including its 10-byte header, or 0 when the file does not
                    ' start with a version 3.0 tag.
                    Dim Length As Integer = GetMP3TextTagsLength(FileStream)

                    If Length > 0 AndAlso Not FileStream.Length < Length Then
                        Dim Buffer(Length + 10) As Byte
                        BinaryWriter.Seek(0, SeekOrigin.Begin)
                        BinaryWriter.BaseStream.Read(Buffer, 0, Buffer.Length)

                        Dim Write As Boolean

                        For Offset As Integer = 0 To Buffer.Length - 1
                            If Offset >= Buffer.Length - 10 Then Exit For

                            If Buffer((Offset + 0)) = 0 AndAlso Chr(Buffer((Offset + 1))) = "p" AndAlso Chr(Buffer((Offset + 2))) = "r" AndAlso Chr(Buffer((Offset + 3))) = "o" AndAlso Chr(Buffer((Offset + 4))) = "s" AndAlso Chr(Buffer((Offset + 9))) = "S" AndAlso Chr(Buffer((Offset + 10))) = "c" AndAlso Chr(Buffer((Offset + 11))) = "a" AndAlso Chr(Buffer((Offset + 12))) = "n" AndAlso Chr(Buffer((Offset + 13))) = "n" AndAlso Chr(Buffer((Offset + 14))) = "e" AndAlso Chr(Buffer((Offset + 15))) = "r" AndAlso Chr(Buffer(Offset + 16)) = ":" Then Write = True

                            If Not Write Then
                                ' "TRDA" followed by three zero size bytes. The text starts at
                                ' +12, and after the 15-character date-and-dash prefix the zero
                                ' run begins at +27.
                                If Buffer((Offset + 0)) = 0 AndAlso Chr(Buffer((Offset + 1))) = "T" AndAlso Chr(Buffer((Offset + 2))) = "R" AndAlso Chr(Buffer((Offset + 3))) = "D" AndAlso Chr(Buffer((Offset + 4))) = "A" AndAlso Buffer(Offset + 5) = 0 AndAlso Buffer((Offset + 6)) = 0 AndAlso Buffer((Offset + 7)) = 0 Then
                                    BinaryWriter.Seek(Offset + 27, SeekOrigin.Begin)
                                    BinaryWriter.Write(DateChars)
                                End If
                            End If

                            If Write Then
                                CloseFileprosData(Buffer, Offset, BinaryWriter, DateChars, UpdatedTone, UpdatedUID, UpdatedUIDNumber)
                            End If
                        Next
                    End If
                End Using
            End Using

            Mp3Cleanup.Mp3Cleanup1(_Filename1)
        End If
    End Sub

    ''' <summary>
    ''' b is the header buffer and i the offset of a zero terminator. Each test matches a pros entry
    ''' name starting at i+1 and overwrites its reserved value in place through BW.
    ''' </summary>
    Private Sub CloseFileprosData(b() As Byte, i As Integer, BW As BinaryWriter, datechars() As Char, UpdatedTone As String, UpdatedUID As String, UpdatedUIDNumber As String)
        If b((i + 0)) = 0 AndAlso Chr(b((i + 1))) = "E" AndAlso Chr(b((i + 2))) = "n" AndAlso Chr(b((i + 3))) = "d" AndAlso Chr(b((i + 4))) = "i" AndAlso Chr(b((i + 5))) = "n" AndAlso Chr(b((i + 6))) = "g" AndAlso Chr(b((i + 7))) = "D" AndAlso Chr(b((i + 8))) = "a" AndAlso Chr(b((i + 9))) = "t" AndAlso Chr(b((i + 10))) = "e" AndAlso Chr(b(i + 11)) = ":" Then
            ' "EndingDate:" is 11 characters, so the value begins at i+12 and its 14 zeros receive
            ' the date.
            BW.Seek(i + 12, SeekOrigin.Begin)
            BW.Write(datechars)
        End If

        If b((i + 0)) = 0 AndAlso Chr(b((i + 1))) = "T" AndAlso Chr(b((i + 2))) = "o" AndAlso Chr(b((i + 3))) = "n" AndAlso Chr(b((i + 4))) = "e" AndAlso Chr(b(i + 5)) = ":" Then
            ' The 24-character field is blanked first so a shorter new tone leaves no old
            ' characters behind; UID and UID number are handled the same way.
            BW.Seek(i + 6, SeekOrigin.Begin)

            For Index As Integer = 1 To 24
                BW.Write(CByte(AscW(" ")))
            Next

            BW.Seek(i + 6, SeekOrigin.Begin)
            BW.Write(UpdatedTone.ToCharArray)
        End If

        ' "UID:" and "UID#:" differ in their fifth character, so each test matches only its own
        ' entry.
        If b((i + 0)) = 0 AndAlso Chr(b((i + 1))) = "U" AndAlso Chr(b((i + 2))) = "I" AndAlso Chr(b((i + 3))) = "D" AndAlso Chr(b(i + 4)) = ":" Then
            BW.Seek(i + 5, SeekOrigin.Begin)

            For Index As Integer = 1 To 64
                BW.Write(CByte(AscW(" ")))
            Next

            BW.Seek(i + 5, SeekOrigin.Begin)
            BW.Write(UpdatedUID.ToCharArray)
        End If

        If b((i + 0)) = 0 AndAlso Chr(b((i + 1))) = "U" AndAlso Chr(b((i + 2))) = "I" AndAlso Chr(b((i + 3))) = "D" AndAlso Chr(b(i + 4)) = "#" AndAlso Chr(b((i + 5))) = ":" Then
            BW.Seek(i + 6, SeekOrigin.Begin)

            For Index As Integer = 1 To 16
                BW.Write(CByte(AscW(" ")))
            Next

            BW.Seek(i + 6, SeekOrigin.Begin)
            BW.Write(UpdatedUIDNumber.ToCharArray)
        End If
    End Sub

    ''' <summary>
    ''' Returns the offset of the "fmt " chunk for a file laid out as WriteWavHeader writes it: 20
    ''' plus the LIST size, plus 8 plus the pros size. For example, a LIST size of 100 and a pros
    ''' size of 400 give 100 + 400 + 28 = 528.
    ''' </summary>
    Private Function GetWAVTextTagsLength(FileStream As FileStream) As Integer
        Dim Length As Integer = 0
        Dim Bytes(3) As Byte

        FileStream.Seek(16, SeekOrigin.Begin)
        FileStream.Read(Bytes, 0, Bytes.Length)

        Length = BitConverter.ToInt32(Bytes, 0)

        ' The LIST contents start at offset 20, so this lands on the chunk after LIST.
        FileStream.Seek(Length + 20, SeekOrigin.Begin)
        FileStream.Read(Bytes, 0, Bytes.Length)

        If Chr(Bytes(0)) = "p" AndAlso Chr(Bytes(1)) = "r" AndAlso Chr(Bytes(2)) = "o" AndAlso Chr(Bytes(3)) = "s" Then
            ' Reads the following 4 bytes, which hold the pros size.
            FileStream.Read(Bytes, 0, Bytes.Length)
            Length += BitConverter.ToInt32(Bytes, 0)
        End If

        Length += 28

        Return Length
    End Function

    ''' <summary>
    ''' Reads the first 10 bytes; only "ID3" (73, 68, 51) with version 3.0 and zero flags is
    ''' accepted.
    ''' </summary>
    Private Function GetMP3TextTagsLength(FileStream As FileStream) As Integer
        Dim Length As Integer = 0
        Dim Bytes(9) As Byte

        FileStream.Read(Bytes, 0, Bytes.Length)

        If Bytes(0) = 73 AndAlso Bytes(1) = 68 AndAlso Bytes(2) = 51 AndAlso Bytes(3) = 3 AndAlso Bytes(4) = 0 AndAlso Bytes(5) = 0 Then
            ' Decodes the 7-bit sync-safe size using 128^3 = 2097152, 128^2 = 16384 and 128, then
            ' adds the 10-byte header so the result is the tag's full length.
            Length = Bytes(6) * 2097152
            Length += Bytes(7) * 16384
            Length += Bytes(8) * 128
            Length += Bytes(9)
            Length += 10
        End If

        Return Length
    End Function

    ''' <summary>
    ''' All overloads share one rule: nothing is written when there is no writable stream, and the
    ''' optional ByRef Length grows by the bytes written. Characters are written as ASCII, one byte
    ''' each.
    ''' </summary>
    Private Sub FileStream_Write(Chars() As Char, Optional ByRef Length As Integer = 0)
        If _FileStream Is Nothing OrElse Not _FileStream.CanWrite Then Exit Sub

        Dim ByteArray() As Byte = System.Text.Encoding.ASCII.GetBytes(Chars, 0, Chars.Length)
        _FileStream.Write(ByteArray, 0, ByteArray.Length)

        Length += ByteArray.Length
    End Sub

    Private Sub FileStream_Write(Value As Integer, Optional ByRef Length As Integer = 0)
        If _FileStream Is Nothing OrElse Not _FileStream.CanWrite Then Exit Sub

        Dim ByteArray() As Byte = BitConverter.GetBytes(Value)
        _FileStream.Write(ByteArray, 0, ByteArray.Length)

        Length += ByteArray.Length
    End Sub

    Private Sub FileStream_Write(Value As Short, Optional ByRef Length As Integer = 0)
        If _FileStream Is Nothing OrElse Not _FileStream.CanWrite Then Exit Sub

        Dim ByteArray() As Byte = BitConverter.GetBytes(Value)
        _FileStream.Write(ByteArray, 0, ByteArray.Length)

        Length += ByteArray.Length
    End Sub

    Private Sub FileStream_Write(Bytes() As Byte, Optional ByRef Length As Integer = 0)
        If _FileStream Is Nothing OrElse Not _FileStream.CanWrite Then Exit Sub

        _FileStream.Write(Bytes, 0, Bytes.Length)

        Length += Bytes.Length
    End Sub

    Public Sub FileStream_Write(value As Byte, Optional ByRef Length As Integer = 0)
        If _FileStream Is Nothing OrElse Not _FileStream.CanWrite Then Exit Sub

        Dim Bytes() As Byte = {value}
        _FileStream.Write(Bytes, 0, Bytes.Length)

        Length += Bytes.Length
    End Sub

    ''' <summary>
    ''' Expands the tone prefix, testing "CC" before "C" because "CC" also starts with "C"; for
    ''' example, "C 100.0" becomes "CTCSS 100.0Hz". Any other prefix gives an empty string, and
    ''' StartsWith and Replace are not affected by Option Compare Text.
    ''' </summary>
    Private Function FormatTone(BeforeFormat As String) As String
        If BeforeFormat.StartsWith("CC") Then
            Return BeforeFormat.Replace("CC ", "Color ")
        ElseIf BeforeFormat.StartsWith("C") Then
            Return BeforeFormat.Replace("C ", "CTCSS ") & "Hz"
        ElseIf BeforeFormat.StartsWith("D") Then
            Return BeforeFormat.Replace("D ", "DCS ")
        ElseIf BeforeFormat.StartsWith("N") Then
            Return BeforeFormat.Replace("N ", "NAC ")
        ElseIf BeforeFormat.StartsWith("R") Then
            Return BeforeFormat.Replace("R ", "RAN ")
        ElseIf BeforeFormat.StartsWith("A") Then
            Return BeforeFormat.Replace("A ", "Area ")
        End If

        Return String.Empty
    End Function

#Region " IDisposable Support "

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' CloseFile runs on the first Dispose call only, so an open recording is finalised once.
        If Not Me.disposedValue Then
            If disposing Then
            End If

            CloseFile(String.Empty, String.Empty, String.Empty)
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region


End Class
