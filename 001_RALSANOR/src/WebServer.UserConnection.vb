' Wraps each accepted TCP client of the web server, reading requests and websocket frames
' asynchronously and writing responses, websocket messages and streamed audio, with helpers on
' WebServer for user-agent naming, frame decoding, client stats and shutdown. A connection is
' built from a TcpClient, then PreReceive picks plain TCP or TLS, and StartReceive begins a read
' loop through StreamReceiver. StreamReceiver raises ConnectionDataReceived with the bytes read,
' then either re-arms the read for websocket clients or raises ConnectionClose. Audio is handed to
' a per-connection thread through the Audio property, and SendAudio1 interleaves metadata before
' SendData writes it. Shared state includes WebServer.InstanceCount, the BytesRXWS/BytesTXWS
' counters and MetaDataBytesWS.
Option Compare Text
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Timers
Imports System.Web
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization

Partial Public Class WebServer
    Implements IDisposable

    Public Delegate Sub UpdateGUIEventHandler(Code As Integer, Data As Object)
    ''' <summary>
    ''' Header values of one HTTP request, all kept as raw strings, including ContentLength.
    ''' </summary>
    Private Structure HTTPRequestHeaders
        Public Method As String
        Public UserAgent As String
        Public Host As String
        Public IcyMetaData As String
        Public FileName As String
        Public FileNameModified As String
        Public ContentLength As String
        Public Cookie As String
        Public X_Custom_Header As String
        Public PostData As String
        Public SecWebSocketKey As String
    End Structure
    ''' <summary>
    ''' Order of the checks matters: an Edge user agent also contains "Chrome" and "Safari", and a
    ''' Chrome one contains "Safari", so "Edg" is tested before Chrome and Chrome before Safari. For
    ''' example "...Chrome/x Safari/x Edg/x" gives "Edge - Browser". String.Contains is
    ''' case-sensitive even under Option Compare Text, so "WinampMPEG" and "WINAMP" are distinct
    ''' tests. An unrecognised agent is returned unchanged.
    ''' </summary>
    Private Function GetClientName(InStr As String) As String
        Dim Value As String = String.Empty

        If InStr.Contains("RMA") AndAlso InStr.Contains("RealMedia") Then
            If Not InStr.Contains("Mobile") Then
                Value = "RealPlayer - Player"
            Else
                Value = "RealPlayer Mobile - Player"
            End If
        ElseIf InStr.Contains("VLC/") Then
            If Not InStr.Contains("Mobile") Then
                Value = "VLC - Player"
            Else
                Value = "VLC Mobile - Player"
            End If
        ElseIf InStr.Contains("Edg") Then
            If Not InStr.Contains("Mobile") Then
                Value = "Edge - Browser"
            Else
                Value = "Edge Mobile - Browser"
            End If
        ElseIf InStr.Contains("MSIE") OrElse InStr.Contains("rv:11.") Then
            If Not InStr.Contains("Mobile") Then
                Value = "Internet Explorer - Browser"
            Else
                Value = "Internet Explorer Mobile - Browser"
            End If
        ElseIf InStr.Contains("Chrome") Then
            If Not InStr.Contains("Mobile") Then
                Value = "Chrome - Browser"
            Else
                Value = "Chrome Mobile - Browser"
            End If
        ElseIf InStr.Contains("Safari") Then
            If Not InStr.Contains("Mobile") Then
                Value = "Safari - Browser"
            Else
                Value = "Safari Mobile - Browser"
            End If
        ElseIf InStr.Contains("Firefox") Then
            If Not InStr.Contains("Mobile") Then
                Value = "Firefox - Browser"
            Else
                Value = "Firefox Mobile - Browser"
            End If
        ElseIf InStr.Contains("Opera") Then
            If Not InStr.Contains("Mobile") Then
                Value = "Opera - Browser"
            Else
                Value = "Opera Mobile - Browser"
            End If
        ElseIf InStr.Contains("WinampMPEG") Then
            If Not InStr.Contains("Mobile") Then
                Value = "Winamp - Player"
            Else
                Value = "Winamp Mobile - Player"
            End If
        ElseIf InStr.Contains("WINAMP") Then
            If Not InStr.Contains("Mobile") Then
                Value = "PotPlayer - Player"
            Else
                Value = "PotPlayer Mobile - Player"
            End If
        ElseIf InStr.Contains("NSPlayer") Then
            If Not InStr.Contains("Mobile") Then
                Value = "WMP - Player"
            Else
                Value = "WMP Mobile - Player"
            End If
        Else
            Value = InStr
        End If

        Return Value
    End Function

    ''' <summary>
    ''' Decodes one masked client-to-server text frame: first byte 129 means FIN set with opcode 1.
    ''' Returns Nothing for any other first byte, for empty input, for the 64-bit length form (127),
    ''' and whenever an exception is swallowed, such as a frame shorter than its declared length
    ''' making Array.Copy throw.
    ''' </summary>
    Private Function DecodePayload(Bytes() As Byte) As Byte()
        'Decode websocket message
        Try
            If Bytes.Length > 0 Then
                If Bytes(0) = 129 Then
                    ' Subtracting 128 strips the mask bit. An unmasked frame gives a negative
                    ' length, so the copy below throws and the result is Nothing.
                    Dim Length As Integer = (Bytes(1) - 128)
                    If Length <= 125 Then
                        Dim DecodedBytes(Bytes.Length - 1) As Byte
                        ' Payload holds everything after the 6 header bytes, so bytes beyond
                        ' Length, such as a following frame, are also XORed but then dropped by
                        ' the trim below.
                        Dim Payload(Bytes.Length - 6 - 1) As Byte
                        Array.Copy(Bytes, 6, Payload, 0, Length)

                        Dim encoding() As Byte = New Byte() {Bytes(2), Bytes(3), Bytes(4), Bytes(5)}
                        For i As Integer = 0 To Payload.Length - 1
                            ' Each payload byte is XORed with the 4-byte mask in rotation, byte i
                            ' using mask byte i Mod 4.
                            DecodedBytes(i) = CByte(CInt(Payload(i) Xor encoding(i Mod 4)))
                        Next
                        Dim TrimedBytes(Length - 1) As Byte
                        Array.Copy(DecodedBytes, 0, TrimedBytes, 0, Length)
                        Return TrimedBytes
                    ElseIf Length = 126 Then
                        ' 16-bit big-endian extended length, for example 0x01 0x2C gives 1*256+44
                        ' = 300. Mask bytes then sit at 4..7 and the payload starts at 8.
                        Length = CInt(Bytes(2)) * 256 + Bytes(3)
                        Dim encoding() As Byte = New Byte() {Bytes(4), Bytes(5), Bytes(6), Bytes(7)}
                        Dim DecodedBytes(Bytes.Length - 1) As Byte
                        Dim Payload(Bytes.Length - 8 - 1) As Byte
                        Array.Copy(Bytes, 8, Payload, 0, Length)

                        For i As Integer = 0 To Payload.Length - 1
                            DecodedBytes(i) = CByte(CInt(Payload(i)) Xor encoding(i Mod 4))
                        Next

                        Dim TrimedBytes(Length - 1) As Byte
                        Array.Copy(DecodedBytes, 0, TrimedBytes, 0, Length)
                        Return TrimedBytes
                    ElseIf Length = 127 Then
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Sums the character codes returned by Asc, so "AB" gives 65+66 = 131. Nothing or an empty
    ''' string gives 0.
    ''' </summary>
    Private Function Calc_checksum(str1 As String) As Integer
        Dim mychecksum As Integer

        If str1 Is Nothing OrElse str1.Length = 0 Then
            Return 0
        End If

        For i As Integer = 0 To str1.Length - 1
            mychecksum += Asc(str1(i))
        Next

        Return mychecksum
    End Function

    ''' <summary>
    ''' Only the first non-null front panel in the order DMA1, HP1, SDS1 is examined. Within it the
    ''' first focused knob among 1, 2, 3 wins, and the result is empty if none has focus.
    ''' </summary>
    Private Function GetKnobFocused() As String
        Dim Value As String = String.Empty

        If VirtualScanner1 IsNot Nothing Then
            If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                With VirtualScanner1.FrontPanel_DMA1
                    If .ScannerKnob1.SetFocus = True Then
                        Value = "ScannerKnob1"
                    ElseIf .ScannerKnob2.SetFocus = True Then
                        Value = "ScannerKnob2"
                    ElseIf .ScannerKnob3.SetFocus = True Then
                        Value = "ScannerKnob3"
                    End If
                End With
            ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
                With VirtualScanner1.FrontPanel_HP1
                    If .ScannerKnob1.SetFocus = True Then
                        Value = "ScannerKnob1"
                    ElseIf .ScannerKnob2.SetFocus = True Then
                        Value = "ScannerKnob2"
                    ElseIf .ScannerKnob3.SetFocus = True Then
                        Value = "ScannerKnob3"
                    End If
                End With
            ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                With VirtualScanner1.FrontPanel_SDS1
                    If .ScannerKnob1.SetFocus = True Then
                        Value = "ScannerKnob1"
                    ElseIf .ScannerKnob2.SetFocus = True Then
                        Value = "ScannerKnob2"
                    ElseIf .ScannerKnob3.SetFocus = True Then
                        Value = "ScannerKnob3"
                    End If
                End With
            End If
        End If

        Return Value
    End Function


    ''' <summary>
    ''' Passes a header line and then, for each non-null connection, its endpoint, instance, page
    ''' instance and last activity time converted to local time to d.
    ''' </summary>
    Public Sub GetClientStats()
        d(vbCr)

        d("Count: " & _ClientConnections.Count)
        If _ClientConnections IsNot Nothing AndAlso _ClientConnections.Count > 0 Then
            For Each kvp As KeyValuePair(Of ULong, WebServer_UserConnection) In _ClientConnections
                With kvp.Value
                    If kvp.Value IsNot Nothing Then
                        d("")
                        d("Count: " & _ClientConnections.Count)
                        d("RemoteEndPointIP: " & .RemoteEndPointIP)
                        d("Instance: " & .Instance)
                        d("WebPageInstance: " & .WebPageInstance)
                        d("LocalTime: " & .TimeStamp.ToLocalTime)
                    End If
                End With
            Next
        End If
    End Sub
    ''' <summary>
    ''' Cuts at the first colon, so "host:8080" becomes "host". Input without a colon is returned as
    ''' is.
    ''' </summary>
    Private Function RemovePortIPAddress(IPAddress As String) As String
        'Remove :port from ip address
        Dim Index As Integer = IPAddress.IndexOf(":")
        If Index > -1 Then
            IPAddress = IPAddress.Substring(0, Index)
        End If

        Return IPAddress
    End Function
#Region " IDisposable Support "

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Teardown order: clear the running flag, stop and unhook the timer so ServerTimerEvent
        ' cannot fire mid-teardown, dispose and remove every connection by its Instance key, then
        ' stop the listener and dispose the certificate. On Error Resume Next lets later steps run
        ' even if an earlier one fails.
        If Not Me.disposedValue Then
            On Error Resume Next

            WebServerRunning = False

            _ServerTimer.Stop()
            RemoveHandler _ServerTimer.Elapsed, AddressOf ServerTimerEvent
            _ServerTimer.Dispose()

            If _ClientConnections IsNot Nothing AndAlso _ClientConnections.Count > 0 Then
                For Each kvp As KeyValuePair(Of ULong, WebServer_UserConnection) In _ClientConnections
                    With kvp.Value
                        If kvp.Value IsNot Nothing Then
                            .Dispose()
                            _ClientConnections.TryRemove(.Instance, Nothing)
                        End If
                    End With
                Next
            End If
            _ClientConnections = Nothing

            If _ServerListener IsNot Nothing Then
                _ServerListener.Stop()
                _ServerListener = Nothing
            End If

            If Certificate IsNot Nothing Then
                Certificate.Dispose()
                Certificate = Nothing
            End If
        End If
        ' Set on every call, so a second Dispose skips all teardown.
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

''' <summary>
''' One client connection, over either the raw TCP stream or an SslStream wrapped around it. Reads
''' raise ConnectionDataReceived, and any read or write failure raises ConnectionClose. Owners are
''' expected to handle both events.
''' </summary>
Public Class WebServer_UserConnection
    Implements IDisposable
    Public Delegate Sub ConnectionDataReceivedEventHandler(cUserConnection As WebServer_UserConnection, Bytes() As Byte) 'Event method handler
    Public Delegate Sub ConnectionCloseEventHandler(sender As WebServer_UserConnection) 'Event method handler
    Public Event ConnectionDataReceived As ConnectionDataReceivedEventHandler 'Event that other objects like frm can declare self from
    Public Event ConnectionClose As ConnectionCloseEventHandler 'Event that other objects like frm can declare self from
    Public _TCPClient As Sockets.TcpClient
    Public _SSLStream As SslStream
    Public LastPanels As New List(Of Integer)
    Public LastDisplays As New List(Of Integer)
    Public LastFrequencies As New List(Of Integer)

    ''' <summary>
    ''' Reused for every asynchronous read, so received bytes must be copied out before the next
    ''' read starts.
    ''' </summary>
    Private _ReadBuffer() As Byte = {}
    Private _StartTime As Date
    Private _MetaDataInterval As Integer
    ''' <summary>
    ''' Latest audio block waiting to be sent; the sender thread takes it with Interlocked.Exchange.
    ''' </summary>
    Private _Audio() As Byte
    Private _Instance As ULong
    Private _MediaPlayer As Boolean
    Private _UserAgent As String = String.Empty
    Private _TimeStamp As Date
    Private _WebSocket As Boolean
    Private _WebPageDisplayModes As String = String.Empty
    Private _WebPageInstance As String = String.Empty
    ''' <summary>
    ''' Defaults to True, so a connection reads plain TCP unless PreReceive switches it to TLS.
    ''' </summary>
    Private _UsingTCP As Boolean = True
    Private _UsingSSL As Boolean
    Private _RedirectHTTPS As Boolean
    Private _IPAddressReverseProxyClient As String = String.Empty
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ''' <summary>
    ''' Instance numbers count up from 1. When the shared counter already holds ULong.MaxValue it
    ''' restarts at 0 before the increment, so the addition cannot overflow. The read buffer matches
    ''' the socket's receive buffer size.
    ''' </summary>
    Sub New(TCPClient1 As Sockets.TcpClient)
        If WebServer.InstanceCount >= ULong.MaxValue Then
            WebServer.InstanceCount = 0
        End If
        WebServer.InstanceCount += 1UL
        _Instance = WebServer.InstanceCount
        _TCPClient = TCPClient1
        _StartTime = Now
        ReDim _ReadBuffer(_TCPClient.ReceiveBufferSize - 1)
    End Sub

    ''' <summary>
    ''' Must run before StartReceive, because it sets _UsingTCP and _SSLStream. Without SSL, or with
    ''' SSL but no certificate, the connection stays plain TCP. Exceptions are swallowed, so a
    ''' failed handshake leaves both _UsingTCP and _UsingSSL False.
    ''' </summary>
    Public Sub PreReceive()
        Try
            If WebServer.UseSSL = False Then 'TCP
                _UsingTCP = True
            ElseIf WebServer.UseSSL = True Then 'SSL
                If WebServer.Certificate IsNot Nothing Then
                    _UsingTCP = False
                    _SSLStream = New SslStream(_TCPClient.GetStream, False)

                    If _SSLStream IsNot Nothing Then

                        If WebServer.Redirect = True Then

                            If _SSLStream.IsAuthenticated = False Then
                                Dim tmp(1000) As Byte
                                ' Peek reads without consuming, so the TLS handshake or a later
                                ' plain read still sees these same bytes. This call blocks until
                                ' the client sends something.
                                Dim NumBytes As Integer = _TCPClient.Client.Receive(tmp, Sockets.SocketFlags.Peek)
                                If NumBytes > 0 Then
                                    Dim Bytes(NumBytes - 1) As Byte
                                    Array.Copy(tmp, Bytes, NumBytes)

                                    ' A TLS handshake never starts with 'G', so this marks a plain
                                    ' HTTP GET on the secure port. The connection stays plain TCP,
                                    ' and the peeked request is raised so the handler can answer
                                    ' with a redirect.
                                    If tmp(0) = 71 Then 'G in ascii
                                        _RedirectHTTPS = True 'TCP
                                        _UsingTCP = True
                                        RaiseEvent ConnectionDataReceived(Me, Bytes)
                                        Exit Sub
                                    End If
                                End If
                            End If

                        End If

                        'new as of 04-22-2021
                        _SSLStream.AuthenticateAsServer(WebServer.Certificate, False, False) 'https
                        ' AuthenticateAsServer blocks until the handshake ends, using no client
                        ' certificate and no revocation check.
                        _UsingSSL = True
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' State is ignored. The read completes in StreamReceiver on a callback thread, and a failure
    ''' to start it raises ConnectionClose.
    ''' </summary>
    Public Sub StartReceive(State As Object)
        Try

            If _UsingTCP = True Then 'TCP
                _TCPClient.GetStream.BeginRead(_ReadBuffer, 0, _ReadBuffer.Length, AddressOf StreamReceiver, Nothing)
            Else 'HTTPS
                _SSLStream.BeginRead(_ReadBuffer, 0, _ReadBuffer.Length, AddressOf StreamReceiver, Nothing)
            End If

        Catch ex As Exception

            RaiseEvent ConnectionClose(Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns silently, with neither close nor re-read, if the client is already gone. Otherwise
    ''' it copies exactly BytesRead bytes out of the shared buffer, adds them to BytesRXWS and
    ''' raises ConnectionDataReceived. Zero bytes (peer closed) or an exception leave Bytes as
    ''' Nothing, which ends in ConnectionClose.
    ''' </summary>
    Private Sub StreamReceiver(ar As IAsyncResult)
        Dim BytesRead As Integer
        Dim Bytes() As Byte = Nothing

        Try
            If _TCPClient Is Nothing Then
                Exit Sub
            End If
            If _TCPClient.Connected = False Then
                Exit Sub
            End If

            If _UsingTCP = True Then 'TCP
                BytesRead = _TCPClient.GetStream.EndRead(ar)
            Else 'HTTPS
                BytesRead = _SSLStream.EndRead(ar)
            End If

            If BytesRead > 0 Then
                Dim Data(BytesRead - 1) As Byte
                BytesRXWS += CULng(BytesRead)
                Array.Copy(_ReadBuffer, Data, BytesRead)
                _TimeStamp = Now
                Bytes = Data

                RaiseEvent ConnectionDataReceived(Me, Data)
            End If
        Catch ex As Exception
        End Try

        ' Re-evaluated after every read, so any value a ConnectionDataReceived handler sets
        ' through WebSocket is overwritten here.
        _WebSocket = False
        If Bytes IsNot Nothing Then
            Dim str1 As String = Text.Encoding.UTF8.GetString(Bytes)
            'Evaluate websocket message
            If str1.ToLower.Contains("websocket") OrElse
                (Bytes.Length > 1 AndAlso Bytes(1) > 127 AndAlso (Bytes(0) And &HF) = 1) Then
                _WebSocket = True
            End If
            If str1.ToLower.Contains("websocket") Then
                ' A websocket upgrade for the stream path, directly or under /HTMLAudioPlayer,
                ' marks this as a media player and starts a dedicated audio sender thread.
                If str1.StartsWith("GET /" & WebServer._StreamName & " HTTP/1.1", StringComparison.OrdinalIgnoreCase) OrElse
                    str1.StartsWith("GET /HTMLAudioPlayer" & WebServer._StreamName & " HTTP/1.1", StringComparison.OrdinalIgnoreCase) Then
                    MediaPlayer = True
                    'audio 
                    Dim thread1 As New Threading.Thread(AddressOf SendAudio)
                    thread1.Start()
                End If
            End If
        End If

        ' Non-websocket connections are closed after one read. Websocket connections re-arm the
        ' read, continuing the loop.
        If _WebSocket = False Then
            RaiseEvent ConnectionClose(Me)
        Else
            StartReceive(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Text is sent as UTF-8.
    ''' </summary>
    Public Sub SendData(Data As String)
        SendData(Text.Encoding.UTF8.GetBytes(Data))
    End Sub

    ''' <summary>
    ''' Websocket clients get the data framed by EncodeMessageToSend first. If neither TCP nor SSL
    ''' is active, for example after a failed handshake, nothing is written. Any write error raises
    ''' ConnectionClose, and the counters and timestamp change only after a successful write.
    ''' </summary>
    Public Sub SendData(Data() As Byte)
        If _TCPClient Is Nothing Then
            Exit Sub
        End If

        If _WebSocket = True Then
            'encode data
            Data = WebServer.EncodeMessageToSend(Data, _MediaPlayer)
        End If

        If _UsingTCP = True Then 'If client is using tcp instead of ssl
            Try
                _TCPClient.GetStream.Write(Data, 0, Data.Length) 'send to tcp client websocket or mediaplayer 
                BytesTXWS += CULng(Data.Length)
                _TimeStamp = Now
            Catch ex As Exception
                RaiseEvent ConnectionClose(Me)
            End Try

        ElseIf _UsingSSL = True Then
            Try
                _SSLStream.Write(Data, 0, Data.Length) 'send to ssl client websocket or mediaplayer
                BytesTXWS += CULng(Data.Length)
                _TimeStamp = Now
            Catch ex As Exception
                RaiseEvent ConnectionClose(Me)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Polls every millisecond for a pending block. Interlocked.Exchange takes it and clears the
    ''' slot at once, so each block is sent at most once, and a block replaced before pickup is
    ''' never sent. The loop ends only when Dispose sets _TCPClient to Nothing.
    ''' </summary>
    Public Sub SendAudio()
        'Loop until client disconnects
        On Error Resume Next
        Do
            If _TCPClient Is Nothing Then
                Exit Sub
            End If

            Dim Pending() As Byte = Threading.Interlocked.Exchange(Of Byte())(_Audio, Nothing)
            If Pending IsNot Nothing Then
                SendAudio1(Pending)
            End If
            System.Threading.Thread.Sleep(1)
        Loop Until False
    End Sub

    ''' <summary>
    ''' With an interval above 0, a metadata block is inserted after every _MetaDataInterval audio
    ''' bytes. Counter and Prev are Static, so they persist across calls for this instance and the
    ''' interval spans chunk boundaries. For example, with interval 8192 and chunks of 4096 bytes,
    ''' the first chunk gets no insertion and the second gets one after its last byte.
    ''' </summary>
    Private Sub SendAudio1(Bytes() As Byte)
        Dim tmp() As Byte
        Dim Index As Integer

        If _MetaDataInterval > 0 Then
            Static Counter As Long = 0
            Static Prev() As Byte

            tmp = New Byte(Bytes.Length - 1) {}

            For i As Integer = 0 To Bytes.Length - 1
                tmp(Index) = Bytes(i)
                Counter += 1
                Index += 1
                If (Counter Mod _MetaDataInterval) = 0 Then
                    Dim cur() As Byte = MetaDataBytesWS
                    ' Metadata identical to the last block sent is replaced by a single zero byte,
                    ' so unchanged metadata costs one byte per interval.
                    If ArraysEqual(Prev, cur) Then
                        cur = Text.Encoding.ASCII.GetBytes(vbNullChar)
                    Else
                        Prev = cur
                    End If
                    tmp = InsertBytes(tmp, cur, Index)
                    ' Index moves past the inserted bytes, so the next audio byte lands after the
                    ' metadata block.
                    Index += cur.Length
                End If
            Next

            Bytes = tmp
        End If

        SendData(Bytes)
    End Sub

    Public ReadOnly Property StartTime As Date
        Get
            Return _StartTime
        End Get
    End Property
    ''' <summary>
    ''' Hand-off slot for the next audio block. Setting it again before SendAudio picks it up
    ''' replaces the earlier block.
    ''' </summary>
    Public WriteOnly Property Audio As Byte()
        Set(value As Byte())
            _Audio = value
        End Set
    End Property

    ''' <summary>
    ''' Zero or less disables metadata interleaving in SendAudio1.
    ''' </summary>
    Public WriteOnly Property MetaDataInterval As Integer
        Set(value As Integer)
            _MetaDataInterval = value
        End Set
    End Property

    ''' <summary>
    ''' The endpoint comes from FormatIPAddress, with the "[::1]" loopback prefix rewritten to
    ''' 127.0.0.1. When a reverse-proxy client list is set and its first comma-separated entry
    ''' parses as an IP address, that address replaces the host and the socket's port is kept: first
    ''' entry A and port P give "A:P". Any error returns whatever Value held at that point.
    ''' </summary>
    Public ReadOnly Property RemoteEndPointIP As String
        Get
            Dim Value As String = String.Empty

            Try
                If _TCPClient IsNot Nothing Then
                    Try
                        Value = FormatIPAddress(_TCPClient.Client.RemoteEndPoint.ToString)
                        If Value.StartsWith("[::1]") = True Then
                            Value = Value.Replace("[::1]", "127.0.0.1")
                        End If
                    Catch ex As Exception
                    End Try

                    If _IPAddressReverseProxyClient <> String.Empty Then
                        Dim List() As String = _IPAddressReverseProxyClient.Split(CChar(","))
                        If List.Length > 0 Then
                            Dim IPAddress As String = List(0)
                            Dim IP As Net.IPAddress = Net.IPAddress.Any
                            If System.Net.IPAddress.TryParse(IPAddress, IP) Then 'ipv4
                                Value = List(0) & ":" & Value.Split(CChar(":"))(1)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try

            Return Value
        End Get
    End Property

    Public ReadOnly Property Instance As ULong
        Get
            Return _Instance
        End Get
    End Property

    Public Property MediaPlayer As Boolean
        Get
            Return _MediaPlayer
        End Get
        Set(value As Boolean)
            _MediaPlayer = value
        End Set
    End Property

    Public Property UserAgent As String
        Get
            Return _UserAgent
        End Get
        Set(value As String)
            _UserAgent = value
        End Set
    End Property

    Public Property TimeStamp As Date
        Get
            Return _TimeStamp
        End Get
        Set(value As Date)
            _TimeStamp = value
        End Set
    End Property

    Public Property WebSocket As Boolean
        Get
            Return _WebSocket
        End Get
        Set(value As Boolean)
            _WebSocket = value
        End Set
    End Property

    Public Property WebPageDisplayModes As String
        Get
            Return _WebPageDisplayModes
        End Get
        Set(value As String)
            _WebPageDisplayModes = value
        End Set
    End Property

    Public Property WebPageInstance As String
        Get
            Return _WebPageInstance
        End Get
        Set(value As String)
            _WebPageInstance = value
        End Set
    End Property

    Public Property UsingSSL As Boolean
        Get
            Return _UsingSSL
        End Get
        Set(value As Boolean)
            _UsingSSL = value
        End Set
    End Property

    Public Property RedirectHTTPS As Boolean
        Get
            Return _RedirectHTTPS
        End Get
        Set(value As Boolean)
            _RedirectHTTPS = value
        End Set
    End Property

    Public Property IPAddressReverseProxyClient As String
        Get
            Return _IPAddressReverseProxyClient
        End Get
        Set(value As String)
            _IPAddressReverseProxyClient = value
        End Set
    End Property

#Region " IDisposable Support "
    ''' <summary>
    ''' Flushes and closes the TcpClient, then the SslStream, with On Error Resume Next so one
    ''' failure does not stop the rest. Clearing _TCPClient also ends the SendAudio loop and makes a
    ''' pending StreamReceiver return early.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If

            On Error Resume Next

            If _TCPClient IsNot Nothing Then
                If _TCPClient.Connected Then
                    If _TCPClient.GetStream IsNot Nothing Then
                        _TCPClient.GetStream.Flush()
                    End If
                End If
                _TCPClient.Close()
                _TCPClient = Nothing
            End If

            If _SSLStream IsNot Nothing Then
                _SSLStream.Flush()
                _SSLStream.Close()
                _SSLStream = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
