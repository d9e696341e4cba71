' Makes the "URL" port-name check case-insensitive. MySerialPort puts one serial-style API over
' either a SerialPort or a connected UDP socket, chosen at Open by the PortName. Its settings
' properties are only stored, and are copied into the SerialPort when Open runs. In UDP mode, Open
' starts an asynchronous receive loop. OnDataReceived appends the decoded text to _ReceiveBuffer
' under _ReceiveLock, and ReadExisting drains that buffer. Write splits large payloads into
' datagrams, and the shared URLData counters and connected flag track the traffic.
Option Compare Text

Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Net
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles

Public Class MySerialPort

#Region "Private Declarations"

    ''' <summary>
    ''' 0 until Open runs, then 1 for serial or 2 for UDP. Close leaves it unchanged, so each Open
    ''' recomputes it.
    ''' </summary>
    Private _Mode As Integer = 0

    Private _SP As SerialPort

    Private _IsOpen As Boolean

    Private _PortName As String
    Private _BaudRate As Integer
    Private _Encoding As System.Text.Encoding
    Private _ReadTimeout As Integer
    Private _WriteTimeout As Integer
    Private _RtsEnable As Boolean
    Private _DtrEnable As Boolean
    Private _DiscardNull As Boolean

    Private _UDPSocket As Socket

    ''' <summary>
    ''' Holds Nothing until the first datagram arrives, then holds the text received since the last
    ''' ReadExisting.
    ''' </summary>
    Private _ReceiveBuffer As String

    Private ReadOnly _ReceiveLock As New Object

#End Region

    Public Sub Open()

        ' If SerialPort.Open throws below, the port stays marked closed.
        _IsOpen = False

        If _PortName = "URL" Then
            _Mode = 2
        Else
            _Mode = 1
        End If

        If _Mode = 1 Then

            _SP = New SerialPort

            _SP.PortName = _PortName
            _SP.BaudRate = _BaudRate
            _SP.Encoding = _Encoding
            _SP.ReadTimeout = _ReadTimeout
            _SP.WriteTimeout = _WriteTimeout
            _SP.RtsEnable = _RtsEnable
            _SP.DtrEnable = _DtrEnable
            ' Assigned only when True, so a False setting leaves the SerialPort at its own
            ' default.
            If _DiscardNull Then _SP.DiscardNull = _DiscardNull

            _SP.Open()

            _IsOpen = _SP.IsOpen

        ElseIf _Mode = 2 Then

            ' The traffic counters and start time restart on every UDP Open.
            URLDataBytesTX = 0
            URLDataBytesRX = 0

            URLDataStartTime = Date.Now

            URLDataUDPConnected = False

            _UDPSocket = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)

            ' Connecting a UDP socket sends nothing. It fixes the remote end, using the first
            ' URLDataList entry, and binds a local port, which the next line reads.
            _UDPSocket.Connect(URLDataList(0), CInt(URLDataUDPScannerPort))

            URLDataUDPComputerPort = (CType(_UDPSocket.LocalEndPoint, IPEndPoint)).Port.ToString

            Dim ReadBuffer(_UDPSocket.ReceiveBufferSize - 1) As Byte

            ' Must be set before BeginReceive, because OnDataReceived exits without re-arming
            ' while _IsOpen is False.
            _IsOpen = True

            ' The buffer is passed as the async state so that each callback reads and reuses the
            ' same array.
            _UDPSocket.BeginReceive(ReadBuffer, 0, ReadBuffer.Length, SocketFlags.None, New AsyncCallback(AddressOf OnDataReceived), ReadBuffer)

        End If

    End Sub

    Public Sub Write(ByVal Data As String)

        ' Writes while closed are silently dropped, and serial write errors are swallowed.
        If _IsOpen = False Then Exit Sub

        If _Mode = 1 Then

            Try

                _SP.Write(Data)

            Catch ex As Exception
            End Try

        ElseIf _Mode = 2 Then

            If _UDPSocket IsNot Nothing Then

                Dim TransmitBytes() As Byte = _Encoding.GetBytes(Data)

                ' Limit Size of Packet to 1400 Bytes

                Const MaxPktSize As Integer = 1400

                ' Exactly 1400 bytes or more takes the chunked path. A 1400-byte payload still
                ' goes out as a single datagram from there.
                If TransmitBytes.Length < MaxPktSize Then

                    _UDPSocket.Send(TransmitBytes, 0, TransmitBytes.Length, SocketFlags.None)

                    ' Add Bytes Sent

                    URLDataBytesTX += TransmitBytes.Length

                Else

                    ' Break Down into Multiple MAX 1400 Byte Chunks

                    Dim SendBytes() As Byte

                    Dim SendString() As Byte = {}

                    ' For 3000 bytes, iCtr takes the values 0, 1400 and 2800, sending chunks of
                    ' 1400, 1400 and 200 bytes.
                    For iCtr As Integer = 0 To TransmitBytes.Length - 1 Step MaxPktSize

                        If iCtr + MaxPktSize < TransmitBytes.Length Then

                            ReDim SendBytes(MaxPktSize - 1)

                            Array.Copy(TransmitBytes, iCtr, SendBytes, 0, MaxPktSize)

                        Else

                            ReDim SendBytes(TransmitBytes.Length - iCtr - 1)

                            Array.Copy(TransmitBytes, iCtr, SendBytes, 0, (TransmitBytes.Length - iCtr))

                        End If

                        _UDPSocket.Send(SendBytes)

                        ' Add Bytes Sent

                        URLDataBytesTX += SendBytes.Length

                        ' Rebuilds the sent bytes so the next line can log whether the chunks
                        ' reproduce the original payload.
                        SendString = CombineBytes(SendString, SendBytes)

                    Next

                    Test.d("Compare Bytes=" & CompareByteArrays(TransmitBytes, SendString) & " - In Length=" & TransmitBytes.Length & " - Out Length=" & SendString.Length)

                End If

            End If

        End If

    End Sub

    Public Function ReadExisting() As String

        ' Returns an empty string when closed, and also when a serial read throws.
        If _IsOpen = False Then Return String.Empty

        Dim ReturnString As String = String.Empty

        If _Mode = 1 Then

            Try

                ReturnString = _SP.ReadExisting()

            Catch ex As Exception
            End Try

        ElseIf _Mode = 2 Then

            ' Reading and clearing happen under one lock, so text appended by a concurrent receive
            ' callback is never lost between the two steps.
            SyncLock _ReceiveLock

                ReturnString = _ReceiveBuffer

                _ReceiveBuffer = String.Empty

            End SyncLock

        End If

        Return ReturnString

    End Function

    ''' <summary>
    ''' Acts only on a serial port. In UDP mode it does nothing.
    ''' </summary>
    Public Sub DiscardOutBuffer()

        If _IsOpen = False Then Exit Sub

        Try

            If _Mode = 1 Then

                Try

                    _SP.DiscardOutBuffer()

                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Acts only on a serial port. In UDP mode pending received text stays in _ReceiveBuffer.
    ''' </summary>
    Public Sub DiscardInBuffer()

        If _IsOpen = False Then Exit Sub

        Try

            If _Mode = 1 Then

                Try

                    _SP.DiscardInBuffer()

                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception
        End Try

    End Sub

    Public Sub Close()

        ' Errors during close are ignored so that every cleanup step is attempted.
        On Error Resume Next

        ' Cleared first, so that a receive callback finishing during or after close does not start
        ' another receive.
        _IsOpen = False

        If _Mode = 1 Then

            If _SP IsNot Nothing Then

                _SP.Close()
                _SP.Dispose()

                _SP = Nothing

            End If

        ElseIf _Mode = 2 Then

            URLDataUDPConnected = False

            If _UDPSocket IsNot Nothing Then

                _UDPSocket.Close()
                _UDPSocket = Nothing

            End If

        End If

    End Sub

    ''' <summary>
    ''' A diagnostic that logs a serial stream's Win32 timeouts. It needs the stream's type to hold
    ''' a non-public instance field named _handle containing a SafeFileHandle, otherwise GetField
    ''' returns Nothing and the call throws.
    ''' </summary>
    Private Sub GetTimeouts(ByVal Stream As System.IO.Stream)

        Dim handleFile As SafeFileHandle = DirectCast(Stream.[GetType]().GetField("_handle", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(Stream), SafeFileHandle)

        Dim ctx As New Native.COMMTIMEOUTS()

        Test.d("Serial Port Timeouts")
        Test.d(Native.GetCommTimeouts(DirectCast(handleFile, SafeFileHandle), ctx))
        Test.d(ctx.ReadIntervalTimeout)
        Test.d(ctx.ReadTotalTimeoutConstant)
        Test.d(ctx.ReadTotalTimeoutMultiplier)
        Test.d(ctx.WriteTotalTimeoutConstant)
        Test.d(ctx.WriteTotalTimeoutMultiplier)

    End Sub

#Region "URL Functions"

    ' UDP Receive Function

    Private Sub OnDataReceived(ar As IAsyncResult)

        ' Once Close has run, the callback returns without re-arming, which ends the receive loop.
        If _IsOpen = False Then Exit Sub

        If _UDPSocket Is Nothing Then Exit Sub

        Try

            ' Stays False if EndReceive throws. The catch then starts a new receive while the
            ' port is still open.
            URLDataUDPConnected = False

            ' Returns the length of the datagram just received.
            Dim BytesRead = _UDPSocket.EndReceive(ar)

            URLDataUDPConnected = True

            URLDataBytesRX += BytesRead

            Dim ReadBuffer = DirectCast(ar.AsyncState, Byte())

            ' Move Bytes Read to ReceiveBuffer

            SyncLock _ReceiveLock
                ' Only the received byte count is decoded, so stale bytes left in the reused
                ' buffer are ignored.
                _ReceiveBuffer &= _Encoding.GetString(ReadBuffer, 0, BytesRead)
            End SyncLock

            ' Reset Receive Data to Next Read

            _UDPSocket.BeginReceive(ReadBuffer, 0, ReadBuffer.Length, SocketFlags.None, New AsyncCallback(AddressOf OnDataReceived), ReadBuffer)

        Catch ex As Exception

            ' Only socket errors on a still-open port re-arm the receive. Any other exception ends
            ' the loop.
            If _IsOpen AndAlso TypeOf ex Is SocketException Then
                Try
                    Dim RetryBuffer = DirectCast(ar.AsyncState, Byte())
                    _UDPSocket.BeginReceive(RetryBuffer, 0, RetryBuffer.Length, SocketFlags.None, New AsyncCallback(AddressOf OnDataReceived), RetryBuffer)
                Catch
                End Try
            End If

        End Try

    End Sub

#End Region

#Region "Properties"

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return _IsOpen
        End Get
    End Property

    ''' <summary>
    ''' The value "URL", in any case, makes Open use UDP. Any other value is used as the serial port
    ''' name.
    ''' </summary>
    Public Property PortName() As String
        Get
            Return _PortName
        End Get
        Set(ByVal value As String)
            _PortName = value
        End Set
    End Property

    Public Property BaudRate() As Integer
        Get
            Return _BaudRate
        End Get
        Set(ByVal value As Integer)
            _BaudRate = value
        End Set
    End Property

    ''' <summary>
    ''' Used for serial text and also to encode UDP writes and decode received datagrams, so UDP
    ''' mode needs it set before Open.
    ''' </summary>
    Public Property Encoding() As System.Text.Encoding
        Get
            Return _Encoding
        End Get
        Set(ByVal value As System.Text.Encoding)
            _Encoding = value
        End Set
    End Property

    Public Property ReadTimeout() As Integer
        Get
            Return _ReadTimeout
        End Get
        Set(ByVal value As Integer)
            _ReadTimeout = value
        End Set
    End Property

    Public Property WriteTimeout() As Integer
        Get
            Return _WriteTimeout
        End Get
        Set(ByVal value As Integer)
            _WriteTimeout = value
        End Set
    End Property

    Public Property RtsEnable() As Boolean
        Get
            Return _RtsEnable
        End Get
        Set(ByVal value As Boolean)
            _RtsEnable = value
        End Set
    End Property

    Public Property DtrEnable() As Boolean
        Get
            Return _DtrEnable
        End Get
        Set(ByVal value As Boolean)
            _DtrEnable = value
        End Set
    End Property

    Public Property DiscardNull() As Boolean
        Get
            Return _DiscardNull
        End Get
        Set(ByVal value As Boolean)
            _DiscardNull = value
        End Set
    End Property

#End Region

End Class
