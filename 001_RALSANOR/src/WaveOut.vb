Imports System.Runtime.InteropServices

Public Class WaveOut
    Implements IDisposable

    ''' <summary>
    ''' Set only after every header is prepared, and cleared first in Close so WaveOutPlay stops.
    ''' </summary>
    Private _WaveOutRunning As Boolean ' Is waveOut Running
    Private _WaveFormat As Native.WAVEFORMATEX ' Holds wave format.
    Private _WaveHeader() As Native.WAVEHDR = {} ' Array
    ''' <summary>
    ''' The header array is pinned so the headers handed to the device keep their addresses until
    ''' Close frees the handle.
    ''' </summary>
    Private _HeaderHandle As GCHandle ' Handle address header
    Private _WavePtr As IntPtr ' The output device waveOut

    Private _Result As Integer ' Outcome of method
    ''' <summary>
    ''' Index of the next header to fill; it wraps to zero after _Buffers.
    ''' </summary>
    Private _CountBuffer As Integer ' Number of buffer count Buffers

    Private _DeviceID As Integer
    Private _SamplesPerSec As Integer
    Private _Buffers As Integer
    ''' <summary>Why the output device could not be opened; empty when it opened.</summary>
    Public ErrorText As String = String.Empty

    ''' <summary>Insert buffer</summary>
    ''' <param name="Buffer">Short array</param>
    Public Sub WaveOutPlay(ByVal Buffer() As Short)
        ' Check the running
        If Not _WaveOutRunning Then Exit Sub
        ' Muted audio is dropped, not queued, and the slot counter does not advance.
        If Main.MuteSOIPClientAudio Then Exit Sub
        If _WaveHeader Is Nothing Then Exit Sub
        If _WavePtr = IntPtr.Zero Then Exit Sub

        ' If the last buffer sent to change on the first
        If _CountBuffer >= _Buffers Then _CountBuffer = 0

        ' Check the validity of the Data Structure
        If _WaveHeader(_CountBuffer).lpData = IntPtr.Zero Then Exit Sub

        ' Check the running
        If Not _WaveOutRunning Then Exit Sub
        ' Each slot holds nAvgBytesPerSec * 2 bytes, which is two seconds of audio. At 44100 Hz
        ' stereo that is 352800 bytes, so at most 176400 samples fit per call, and larger buffers
        ' are dropped.
        Try
            ' The data must fit in the memory allocated for the header
            If CLng(Buffer.Length) * 2 > CLng(_WaveFormat.nAvgBytesPerSec) * 2 Then Exit Sub

            ' copy the buffer to the memory address UnmanagedMemory
            Marshal.Copy(Buffer, 0, _WaveHeader(_CountBuffer).lpData, Buffer.Length)

            ' Length of the WAV data in bytes
            _WaveHeader(_CountBuffer).dwBufferLength = Buffer.Length * 2

            ' Check the running
            If Not _WaveOutRunning Then Exit Sub

            ' Send to the output device buffer
            _Result = Native.waveOutWrite(_WavePtr, _WaveHeader(_CountBuffer),
                                          Marshal.SizeOf(_WaveHeader(_CountBuffer)))
            If Not _Result = Native.MMSYSERR_NOERROR Then
            End If

            ' Take the counter buffer
            _CountBuffer += 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Initialize Device waveOut</summary>
    Private Sub InitWaveOut()
        ' First stop the audio if they work
        Close()

        ' Close releases any open device. The ReDim below must follow it because Close sets
        ' _WaveHeader to Nothing.
        Try
            ' Create memory for the schedule
            ReDim _WaveHeader((_Buffers - 1))

            ' Fill the structure wave format
            With _WaveFormat
                ' Audio coding format
                .wFormatTag = Native.WAVE_FORMAT_PCM

                ' Number of channels
                .nChannels = 2 '1=моно, 2=стерео.

                ' Sampling rate
                .nSamplesPerSec = _SamplesPerSec

                ' Number of bits per sample
                .wBitsPerSample = 16 '8 or 16-разрядный.

                ' Data block alignment block
                .nBlockAlign = .nChannels * (.wBitsPerSample / 8)

                ' The average speed of the bytes
                .nAvgBytesPerSec = .nSamplesPerSec * .nBlockAlign
            End With

            ' Open the output device
            _Result = Native.waveOutOpen(_WavePtr, _DeviceID, _WaveFormat, IntPtr.Zero, 0, Native.CALLBACK_NULL)

            ' Check the error
            If Not _Result = Native.MMSYSERR_NOERROR Then Exit Sub

            ' Get the pointer to the array of data structures WaveHeader
            _HeaderHandle = GCHandle.Alloc(_WaveHeader, GCHandleType.Pinned)

            ' Data structure WaveHeader (an array of Buffers)

            For _CountBuffer = 0 To _Buffers - 1
                With _WaveHeader(_CountBuffer)
                    ' Pointer to waveform buffer
                    .lpData = Marshal.AllocHGlobal(_WaveFormat.nAvgBytesPerSec * 2)

                    ' User Data (Context buffer number)
                    .dwUser = New IntPtr(_CountBuffer)

                    ' Length of buffer
                    .dwBufferLength = _WaveFormat.nAvgBytesPerSec * 2  'Second

                    ' Bytes recorded
                    .dwBytesRecorded = 0

                    ' Buffer flags
                    .dwFlags = 0

                    ' The number of loops
                    .dwLoops = 0

                    ' Link to the next header (currently not used)
                    .lpNext = IntPtr.Zero
                    ' Reserved
                    .reserved = 0
                End With

                ' Preparing the output device buffer
                _Result = Native.waveOutPrepareHeader(_WavePtr, _WaveHeader(_CountBuffer),
                                                      Marshal.SizeOf(_WaveHeader(_CountBuffer)))

                ' On a failed prepare the running flag stays False, so WaveOutPlay ignores all
                ' input. Close still unprepares and frees every slot.
                If Not _Result = Native.MMSYSERR_NOERROR Then Exit Sub
            Next _CountBuffer
            ' The loop leaves the counter at _Buffers, so reset it to start writing at slot zero.
            _CountBuffer = 0

            ' The device is running
            _WaveOutRunning = True

        Catch ex As Exception
            ErrorText = ex.Message
        End Try

    End Sub

    ''' <summary>Close the device</summary>
    Private Sub Close()
        ' If there is an error, it's ok, that's what we need.
        On Error Resume Next

        ' The device is running
        _WaveOutRunning = False

        ' The validity of the record
        If _WavePtr <> IntPtr.Zero Then
            ' Stop playback
            Native.waveOutReset(_WavePtr)
            ' Release the data structure WaveHeader
            If _HeaderHandle.IsAllocated Then _HeaderHandle.Free()

            ' Release dynamic memory and buffer
            For _CountBuffer = 0 To _Buffers - 1
                ' Destroy Buffer
                Native.waveOutUnprepareHeader(_WavePtr, _WaveHeader(_CountBuffer),
                                              Marshal.SizeOf(_WaveHeader(_CountBuffer)))
                ' Release memory
                Marshal.FreeHGlobal(_WaveHeader(_CountBuffer).lpData)
            Next _CountBuffer

            ' Close waveOut
            Native.waveOutClose(_WavePtr)

            ' Reset the waveOut
            _WavePtr = IntPtr.Zero
            _WavePtr = Nothing
            ' With no header array, WaveOutPlay exits early until InitWaveOut rebuilds it.
            _WaveHeader = Nothing
        End If
    End Sub

#Region " IDisposable Support "

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            ' The flag is set before Close so a second Dispose call never reaches the device
            ' again.
            Me.disposedValue = True
            ' Release the device
            Close()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code. 

        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

    ''' <summary>
    ''' The device is opened here; Buffers sets the number of header slots cycled by WaveOutPlay.
    ''' </summary>
    Public Sub New(ByVal DeviceID As Integer, ByVal SamplesPerSec As Integer, ByVal Buffers As Integer, ByVal Type As Integer)
        _DeviceID = DeviceID
        _SamplesPerSec = SamplesPerSec
        _Buffers = Buffers
        InitWaveOut()
    End Sub

End Class
