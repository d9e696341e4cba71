' Streams MP3 audio as a source client to a server of type "Broadcastify", "Icecast2" or
' "SHOUTcast", and reports progress to its owner only through UpdateGUI codes: 51 carries {"SC",
' status text}, 48 carries "Reconnect" or "No Reconnect", 50 marks a finished log-in and 102
' carries the listener count. The constructor stores settings and queues ConnectToServer on the
' thread pool, which sends the source handshake and, on success, sets _ClientConnected and starts
' the poll timer. AudioMP3 then writes each audio chunk on that connection, inserting metadata
' in-band or sending title updates on separate connections. PollServerTimerEvent sends filler when
' audio stops and polls listener counts. Dispose closes the socket and timer. With Option Compare
' Text, VB's =, <> and Select Case compare strings case-insensitively, but String.Contains and
' IndexOf used below stay case-sensitive.
Option Compare Text

Imports System.Net.Sockets
Imports System.Threading

Public Class SourceClient
    Implements IDisposable

    ''' <summary>
    ''' Number of audio bytes between in-band metadata blocks; it is announced to the server as
    ''' icy-metaint in the handshake and used as the modulus in AudioMP3, so both uses must agree.
    ''' With 1000, metadata follows audio byte 1000, 2000, 3000 and so on.
    ''' </summary>
    Private Const METADATAINTERVAL As Integer = 1000

    ''' <summary>
    ''' Connection settings are all strings, including the port, which is converted with CInt at
    ''' each connect; a non-numeric port throws there and is handled by the surrounding Catch.
    ''' </summary>
    Private _ServerType, _Address, _Name, _Desc, _Genre, _WebSite, _Port, _Pass, _Mount, _FeedID As String
    ''' <summary>
    ''' _ClientConnected gates AudioMP3 and PollServerTimerEvent and becomes True only after a
    ''' successful handshake; _MetaDataInBand picks both the header set sent at log-in and how
    ''' titles are delivered.
    ''' </summary>
    Private _ClientConnected, _MetaDataInBand As Boolean
    Private _mp3BitRate As Integer
    ''' <summary>
    ''' Only a value equal to "Stereo" (any case, due to Option Compare Text) is announced as 2
    ''' channels; every other value is announced as 1.
    ''' </summary>
    Private _Channels As String
    Private _SampleRate As Integer
    Private _CombineBytes As Boolean

    ''' <summary>
    ''' The long-lived source connection; it is created on the pool thread in ConnectToServer, so it
    ''' stays Nothing until that work item runs.
    ''' </summary>
    Private _TcpClient As TcpClient
    ''' <summary>
    ''' Ticks every 100 ms once started; PollServerTimerEvent counts ticks, so 20 ticks are about 2
    ''' seconds and 600 ticks about 60 seconds. Elapsed is raised on thread pool threads.
    ''' </summary>
    Private _PollServerTimer As System.Timers.Timer

    ''' <summary>
    ''' Restarted by every AudioMP3 call, so its elapsed time is the time since audio last arrived.
    ''' </summary>
    Private _KeepAliveSW As Stopwatch

    ''' <summary>True until this client's connect and log-in have ended, logged in or not.</summary>
    Public ReadOnly Property Connecting As Boolean = True

    'Occurs when information needs to be passed
    Public Event UpdateGUI(Code As Integer, Data As Object)

    ''' <summary>
    ''' Returns at once; the connection is made on a pool thread, so callers learn the outcome from
    ''' Connecting and the UpdateGUI events. An IPv6 literal address is wrapped in brackets, so
    ''' "::1" becomes "[::1]", while host names and IPv4 literals are kept as given.
    ''' </summary>
    Public Sub New(ServerType As String, Address As String, Name As String, Desc As String, Genre As String, WebSite As String,
                   Port As String, Pass As String, Mount As String, FeedID As String, MetaDataInBand As Boolean, mp3BitRate As Integer, Channels As String,
                   SampleRate As Integer, CombineBytes As Boolean)
        ' Raised here before any other work; Dispose lowers it again.
        Main.SourceClientRunning = True
        _ServerType = ServerType
        _Address = Address
        Dim ip As Net.IPAddress = Nothing
        If Net.IPAddress.TryParse(_Address, ip) Then
            If ip.AddressFamily = Net.Sockets.AddressFamily.InterNetworkV6 Then
                If Not _Address.StartsWith("[") Then
                    _Address = String.Concat("[", _Address)
                End If
                If Not _Address.EndsWith("]") Then
                    _Address = String.Concat(_Address, "]")
                End If
            End If
        End If
        _Name = Name
        _Desc = Desc
        _Genre = Genre
        _WebSite = WebSite
        _Port = Port
        _Pass = Pass
        _Mount = Mount
        _FeedID = FeedID
        _MetaDataInBand = MetaDataInBand
        _mp3BitRate = mp3BitRate
        _Channels = Channels
        _SampleRate = SampleRate
        _CombineBytes = CombineBytes

        ' Session counters and start time shared with the rest of the program are reset for this
        ' client; every write and read below adds to them.
        BytesTXSC = 0
        BytesRXSC = 0
        StartTimeSC = Now

        ' Starting the stopwatch here means the keep-alive check counts from construction until
        ' the first audio chunk.
        _KeepAliveSW = New Stopwatch
        _KeepAliveSW.Reset()
        _KeepAliveSW.Start()

        'Timer to check on the server every so often
        _PollServerTimer = New Timers.Timer(100)
        AddHandler _PollServerTimer.Elapsed, AddressOf PollServerTimerEvent

        'Do the work to connect to the server
        ThreadPool.QueueUserWorkItem(AddressOf ConnectToServer)
    End Sub

    ''' <summary>
    ''' Every failure path raises a 51 status and a 48 decision, then returns; only bad credentials
    ''' yield "No Reconnect". The Finally block clears Connecting on every exit, including these
    ''' early returns.
    ''' </summary>
    Private Sub ConnectToServer(State As Object)
        ' Sets invariant culture for this pool thread, so values concatenated into the request
        ' text are converted the same way whatever the machine's locale.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        Dim b(0), pb() As Byte
        Dim Req As String = String.Empty
        Dim ResString As String

        Try
            RaiseEvent UpdateGUI(51, {"SC", "Started To Connect To " & _ServerType & " Server"})

            ' A dual-mode IPv6 socket can reach both IPv6 and IPv4 servers; the 10-second timeouts
            ' also apply to later audio and filler writes on this stream.
            _TcpClient = New TcpClient(Net.Sockets.AddressFamily.InterNetworkV6)
            _TcpClient.Client.DualMode = True
            _TcpClient.ReceiveTimeout = 10000
            _TcpClient.SendTimeout = 10000

            ' One read of up to this size is all the handshake reply gets.
            ReDim b(_TcpClient.ReceiveBufferSize)

            ' A server type matching neither case skips the handshake and falls through to the
            ' connected steps.
            Select Case _ServerType
                Case Is = "Broadcastify", "Icecast2"
                    ' ICE/1.0 SOURCE request for the mount, with HTTP Basic credentials built from
                    ' the user "source" and the password, UTF-8 then Base64.
                    Req = "SOURCE " & _Mount & " ICE/1.0" & vbCrLf
                    Req = Req & "content-type: audio/mpeg" & vbCrLf
                    Req = Req & "Authorization: Basic " & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes("source" + ":" + _Pass)) & vbCrLf
                    Req = Req & "Cache-Control:no-cache" & vbCrLf

                    ' In-band mode sends icy-* headers, including icy-metaint, so the server
                    ' expects a metadata block every METADATAINTERVAL audio bytes; out-of-band
                    ' mode sends ice-* headers and leaves titles to SendMetadataOutBand.
                    If _MetaDataInBand Then
                        Req = Req & "icy-br: " & _mp3BitRate & vbCrLf
                        Req = Req & "ice-audio-info: " & "ice-samplerate=" & _SampleRate & ";ice-bitrate=" & _mp3BitRate & ";ice-channels=" & If(_Channels = "Stereo", "2", "1") & vbCrLf
                        Req = Req & "icy-description: " & _Desc & vbCrLf
                        ' For "Broadcastify" the genre header is fixed and _Genre is not sent.
                        If _ServerType = "Broadcastify" Then
                            Req = Req & "icy-genre: ProScan" & vbCrLf
                        Else
                            Req = Req & "icy-genre: " & _Genre & vbCrLf
                        End If
                        Req = Req & "icy-name: " & _Name & vbCrLf
                        Req = Req & "icy-pub: 1" & vbCrLf
                        ' The icy-url header is left out when the web site is blank or only
                        ' spaces; _WebSite must not be Nothing, or Trim throws into the outer
                        ' Catch.
                        If _WebSite.Trim <> String.Empty Then Req = Req & "icy-url: " & _WebSite & vbCrLf
                        Req = Req & "icy-metaint: " & METADATAINTERVAL & vbCrLf
                    Else
                        Req = Req & "ice-name: " & _Name & vbCrLf
                        Req = Req & "ice-description: " & _Desc & vbCrLf
                        Req = Req & "ice-genre: " & _Genre & vbCrLf
                        Req = Req & "ice-private: 0" & vbCrLf
                        Req = Req & "ice-public: 1" & vbCrLf
                        Req = Req & "ice-bitrate: " & _mp3BitRate & vbCrLf
                        Req = Req & "ice-url: " & _WebSite & vbCrLf
                        Req = Req & "ice-audio-info: " & "ice-samplerate=" & _SampleRate & ";ice-bitrate=" & _mp3BitRate & ";ice-channels=" & If(_Channels = "Stereo", "2", "1") & vbCrLf
                    End If

                    ' The empty line ends the header block.
                    Req = Req & vbCrLf

                    Dim connectResult As IAsyncResult
                    ' Waits at most 5 seconds for the connect; on timeout it reports "- 1" and
                    ' asks for a reconnect. Exceptions from the wait are swallowed, but EndConnect
                    ' rethrows any connect error into the outer Catch.
                    connectResult = _TcpClient.BeginConnect(_Address, CInt(_Port), Nothing, Nothing)
                    Try
                        Dim success = connectResult.AsyncWaitHandle.WaitOne(5000, False)
                        If Not success Then
                            RaiseEvent UpdateGUI(51, {"SC", "Unable To Connect To " & _ServerType & " - 1"})
                            RaiseEvent UpdateGUI(48, "Reconnect")
                            Exit Sub
                        End If
                    Catch ex As Exception
                    End Try
                    _TcpClient.EndConnect(connectResult)

                    ' ASCII encoding turns characters outside ASCII in the name, description or
                    ' genre into "?".
                    pb = System.Text.Encoding.ASCII.GetBytes(Req)
                    _TcpClient.GetStream().Write(pb, 0, pb.Length)
                    BytesTXSC += pb.Length

                    _TcpClient.GetStream().Read(b, 0, b.Length)
                    BytesRXSC += b.Length

                    ' The order of tests matters: bad credentials stop reconnecting, a mount
                    ' already in use asks for a reconnect, and any other reply without "OK" is
                    ' treated as failure.
                    ResString = System.Text.Encoding.ASCII.GetString(b)
                    If ResString.Contains("Authentication Required") Then
                        RaiseEvent UpdateGUI(51, {"SC", "Invalid Password Or Mount"})
                        RaiseEvent UpdateGUI(48, "No Reconnect")
                        Exit Sub
                    ElseIf ResString.Contains("Mountpoint in use") Then 'Broadcastify error
                        RaiseEvent UpdateGUI(51, {"SC", "Mountpoint In Use"})
                        RaiseEvent UpdateGUI(48, "Reconnect")
                        Exit Sub
                    ElseIf Not ResString.Contains("OK") Then
                        ' Shows the reply's first line, so "HTTP/1.0 403 Forbidden\r\n..." gives
                        ' "HTTP/1.0 403 Forbidden"; a reply with no line break makes Substring
                        ' throw, which the outer Catch reports as "- 9".
                        RaiseEvent UpdateGUI(51, {"SC", "Unable To Connect To " & _ServerType & " - " & ResString.Substring(0, ResString.IndexOf(Environment.NewLine))})
                        RaiseEvent UpdateGUI(48, "Reconnect")
                        Exit Sub
                    End If

                ' This protocol has no request line: the first line is the password, or
                ' "password:#id" when the mount is numeric, so password "x" and mount "2" send
                ' "x:#2".
                Case Is = "SHOUTcast"
                    If IsNumericStr(_Mount) Then
                        Req = _Pass & ":#" & _Mount & vbCrLf
                    Else
                        Req = _Pass & vbCrLf
                    End If
                    Req = Req & "content-type:audio/mpeg" & vbCrLf
                    Req = Req & "Cache-Control:no-cache" & vbCrLf
                    Req = Req & "Connection:Keep-Alive" & vbCrLf
                    Req = Req & "icy-name:" & _Name & vbCrLf
                    Req = Req & "icy-genre:" & _Genre & vbCrLf
                    Req = Req & "icy-pub:0" & vbCrLf
                    Req = Req & "icy-br:" & _mp3BitRate & vbCrLf
                    If _WebSite.Trim <> String.Empty Then Req = Req & "icy-url:" & _WebSite & vbCrLf
                    Req = Req & "icy-aim:N/A" & vbCrLf
                    Req = Req & "icy-irc:N/A" & vbCrLf
                    Req = Req & vbCrLf

                    Dim connectResult As IAsyncResult
                    ' Connects to the configured port plus one, so port 8000 connects to 8001;
                    ' later metadata and poll connections use the configured port itself.
                    connectResult = _TcpClient.BeginConnect(_Address, CInt(_Port) + 1, Nothing, Nothing)
                    Try
                        Dim success = connectResult.AsyncWaitHandle.WaitOne(5000, False)
                        If Not success Then
                            RaiseEvent UpdateGUI(51, {"SC", "Unable To Connect To " & _ServerType & " - 5"})
                            RaiseEvent UpdateGUI(48, "Reconnect")
                            Exit Sub
                        End If
                    Catch ex As Exception
                    End Try
                    _TcpClient.EndConnect(connectResult)

                    pb = System.Text.Encoding.ASCII.GetBytes(Req)
                    _TcpClient.GetStream().Write(pb, 0, pb.Length)
                    BytesTXSC += pb.Length

                    _TcpClient.GetStream().Read(b, 0, b.Length)
                    BytesRXSC += b.Length

                    ResString = System.Text.Encoding.ASCII.GetString(b)
                    ' ToLower makes the password test case-insensitive; any other reply lacking
                    ' "OK" is reported as "- 8" with a reconnect.
                    If ResString.ToLower.Contains("invalid password") Then
                        If IsNumericStr(_Mount) Then
                            RaiseEvent UpdateGUI(51, {"SC", "Invalid Password Or Stream ID"})
                        Else
                            RaiseEvent UpdateGUI(51, {"SC", "Invalid Password"})
                        End If
                        RaiseEvent UpdateGUI(48, "No Reconnect")
                        Exit Sub
                    ElseIf Not ResString.Contains("OK") Then
                        RaiseEvent UpdateGUI(51, {"SC", "Unable To Connect To " & _ServerType & " - 8"})
                        RaiseEvent UpdateGUI(48, "Reconnect")
                        Exit Sub
                    End If
            End Select

            RaiseEvent UpdateGUI(51, {"SC", "Connected To " & _ServerType & " Server"})
            RaiseEvent UpdateGUI(50, String.Empty)

            ' The flag is set before the timer starts, so the first tick already sees a connected
            ' client.
            _ClientConnected = True
            _PollServerTimer.Start()

        Catch ex As Exception
            ' Catches DNS, refusal, timeout and port-parse failures alike and includes the full
            ' exception text.
            RaiseEvent UpdateGUI(51, {"SC", "Unable To Connect To " & _ServerType & " - 9 - " & ex.ToString})
            RaiseEvent UpdateGUI(48, "Reconnect")
        Finally
            ' Writes the backing field of the read-only auto property Connecting.
            _Connecting = False
        End Try
    End Sub
    ''' <summary>
    ''' Called with each chunk of encoded MP3; chunks are dropped without notice until the handshake
    ''' succeeds. Reassigning Bytes below replaces only the local reference, so the caller's array
    ''' is never altered.
    ''' </summary>
    Public Sub AudioMP3(Bytes() As Byte)
        If Not _ClientConnected Then Exit Sub

        _KeepAliveSW.Reset()
        _KeepAliveSW.Start()

        Try
            Select Case _ServerType
                Case Is = "Broadcastify", "Icecast2"
                    ' Audio goes out unchanged; SendMetadataOutBand opens a connection only when
                    ' the title has changed.
                    If Not _MetaDataInBand Then
                        _TcpClient.GetStream().Write(Bytes, 0, Bytes.Length)
                        BytesTXSC += Bytes.Length

                        SendMetadataOutBand()
                    Else
                        ' Static locals live for this instance across calls, so ByteCount counts
                        ' audio bytes only, excluding inserted metadata, across all chunks. With
                        ' 600-byte chunks, the second chunk reaches 1000 at its 400th byte, and
                        ' metadata is inserted right after it.
                        Static ByteCount As Long = 0L                                                 'create variable to store position
                        Static PrevMetadatabytes() As Byte                                              'variable used to save bytes returned by MetadataBytesSC
                        Dim TmpBytes() As Byte                                                          'variable used to hold the bytes with metadata inserted
                        Dim CurrentArrayPos As Integer                                                  'variable used to store current array position
                        Dim MetaDataBytes() As Byte                                                     'variable to contain the bytes returned from calling MetaDataBytesSC
                        ReDim TmpBytes(Bytes.Length - 1)  'create tmp array to contain the bytes to be streamed, so metadata can be inserted
                        For I = 0 To Bytes.Length - 1                                                   'loop thru bytes to be streamed
                            TmpBytes(CurrentArrayPos) = Bytes(I)                                               'add byte to tmp array
                            ByteCount += 1L                                                             'increase position within mp3
                            CurrentArrayPos = CurrentArrayPos + 1                                           'increase tmp array postion
                            If ByteCount Mod METADATAINTERVAL = 0 Then
                                MetaDataBytes = MetaDataBytesSC
                                ' When the metadata has not changed since the last block, a single
                                ' zero byte is sent instead, which in the in-band format marks an
                                ' empty metadata block.
                                If ArraysEqual(PrevMetadatabytes, MetaDataBytes) Then
                                    MetaDataBytes = System.Text.Encoding.ASCII.GetBytes(vbNullChar)
                                Else
                                    PrevMetadatabytes = MetaDataBytes  'save meta bytes we are sending
                                End If
                                'add meta data info
                                TmpBytes = InsertBytes(TmpBytes, MetaDataBytes, CurrentArrayPos)
                                ' Skips past the inserted bytes so the next audio byte lands after
                                ' the metadata.
                                CurrentArrayPos = CurrentArrayPos + MetaDataBytes.Length
                            End If
                        Next
                        Bytes = TmpBytes

                        _TcpClient.GetStream().Write(Bytes, 0, Bytes.Length)
                        BytesTXSC += Bytes.Length
                    End If

                Case Is = "SHOUTcast"
                    _TcpClient.GetStream().Write(Bytes, 0, Bytes.Length)
                    BytesTXSC += Bytes.Length

                    SendMetadataOutBand()
            End Select

        Catch ex As Exception
            ' _ClientConnected is not cleared here, so later chunks keep attempting writes until
            ' the owner acts on the "Reconnect" request.
            RaiseEvent UpdateGUI(51, {"SC", "10 - " & ex.Message})
            RaiseEvent UpdateGUI(48, "Reconnect")
        End Try
    End Sub

    ''' <summary>
    ''' Runs inside AudioMP3, so a slow connect here delays that call. CurrentTrack is assigned only
    ''' after the request succeeds; an exception skips that assignment, and the next audio chunk
    ''' tries again. The server's reply is never read.
    ''' </summary>
    Private Sub SendMetadataOutBand()
        Static CurrentTrack As String
        Dim Req As String = String.Empty
        Try
            Dim CurrentTrackEncoded As String = System.Web.HttpUtility.UrlEncode(MetaDataWebPageSC).Trim

            If CurrentTrack <> CurrentTrackEncoded Then
                Using TCPClient As New TcpClient(Net.Sockets.AddressFamily.InterNetworkV6)
                    TCPClient.Client.DualMode = True
                    TCPClient.SendTimeout = 10000
                    TCPClient.ReceiveTimeout = 10000
                    Dim connectResult As IAsyncResult
                    connectResult = TCPClient.BeginConnect(_Address, CInt(_Port), Nothing, Nothing)
                    Try
                        ' The result of the wait is ignored; EndConnect blocks until the connect
                        ' completes or fails, and failures land in the outer Catch.
                        Dim success = connectResult.AsyncWaitHandle.WaitOne(5000, False)
                        If Not success Then
                        End If
                    Catch ex As Exception
                    End Try
                    TCPClient.EndConnect(connectResult)

                    Select Case _ServerType
                        Case Is = "Broadcastify", "Icecast2"
                            ' Only the title is URL-encoded; password and mount are inserted as
                            ' given. The password goes both in the query and in Basic credentials.
                            Req = "GET /admin/metadata?pass=" & _Pass & "&mode=updinfo&mount=" & _Mount & "&song=" & CurrentTrackEncoded & " HTTP/1.0" & vbCrLf
                            Req = Req & "Authorization: Basic " & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes("source" + ":" + _Pass)) & vbCrLf
                            Req = Req & "User-Agent: (Mozilla Compatible)" & vbCrLf
                            Req = Req & vbCrLf

                        Case Is = "SHOUTcast"
                            ' This server type takes the title through admin.cgi, authenticated
                            ' only by the password in the query.
                            Req = "GET /admin.cgi?pass=" & _Pass & "&mode=updinfo&song=" & CurrentTrackEncoded & " HTTP/1.0" & vbCrLf
                            Req = Req & "User-Agent: (Mozilla Compatible)" & vbCrLf
                            Req = Req & vbCrLf
                    End Select

                    Dim b As Byte() = System.Text.Encoding.ASCII.GetBytes(Req)
                    TCPClient.GetStream().Write(b, 0, b.Length)
                    BytesTXSC += b.Length
                    TCPClient.Close()
                End Using
            End If

            CurrentTrack = CurrentTrackEncoded
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' iCount advances only while connected, so both intervals count from the first tick after
    ''' log-in; the static locals belong to this instance.
    ''' </summary>
    Public Sub PollServerTimerEvent(source As Object, e As Timers.ElapsedEventArgs)
        If Not _ClientConnected Then Exit Sub

        Dim Req As String = String.Empty

        Dim ResString As String = String.Empty
        Static SC1 As Boolean
        Static AudioDown As Boolean

        Static iCount As Long
        iCount = iCount + 1L
        ' Every 20 ticks, if no audio came for more than 2 seconds, 1001 zero bytes (indices 0 to
        ' 1000) are written on the source connection. The stopwatch is not restarted, so filler
        ' repeats about every 2 seconds while audio stays absent.
        If iCount Mod 20L = 0L Then
            If _KeepAliveSW.Elapsed.TotalSeconds > 2 Then
                If _KeepAliveSW.Elapsed.TotalSeconds <> 0 Then
                    Test.d("SourceClient-URL KeepAlive-Timeout= " & Math.Round(_KeepAliveSW.Elapsed.TotalSeconds))
                    Dim b(1000) As Byte
                    ' A server that went away fails the write; a new client is asked for, as for audio.
                    Try
                        _TcpClient.GetStream().Write(b, 0, b.Length)
                        BytesTXSC += b.Length
                    Catch ex As Exception
                        RaiseEvent UpdateGUI(51, {"SC", "10 - " & ex.Message})
                        RaiseEvent UpdateGUI(48, "Reconnect")
                    End Try
                End If
            End If
        End If

        ' About once a minute, a separate connection asks the server for its listener count.
        If iCount Mod 600L = 0L Then
            Try
                Using TCPClient As New TcpClient(Net.Sockets.AddressFamily.InterNetworkV6)
                    TCPClient.Client.DualMode = True
                    TCPClient.SendTimeout = 10000
                    TCPClient.ReceiveTimeout = 10000

                    Dim connectResult As IAsyncResult
                    connectResult = TCPClient.BeginConnect(_Address, CInt(_Port), Nothing, Nothing)
                    Try
                        Dim success = connectResult.AsyncWaitHandle.WaitOne(5000, False)
                        If Not success Then
                        End If
                    Catch ex As Exception
                    End Try
                    TCPClient.EndConnect(connectResult)

                    Select Case _ServerType
                        Case Is = "Broadcastify", "Icecast2"
                            Req = "GET /admin/listclients?mount=" & _Mount & " HTTP/1.0" & vbCrLf
                            Req = Req & "Authorization: Basic " & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes("source" + ":" + _Pass)) & vbCrLf
                            Req = Req & vbCrLf
                        Case Is = "SHOUTcast"
                            ' Until some reply contains "HTTP/1.0 200 OK", requests carry
                            ' page=3&sid=1; after that SC1 stays True and the shorter form is
                            ' sent.
                            If SC1 = False Then
                                Req = "GET /admin.cgi?pass=" & _Pass & "&mode=viewxml&page=3&sid=1" & " HTTP/1.0" & vbCrLf
                            Else
                                Req = "GET /admin.cgi?pass=" & _Pass & "&mode=viewxml" & " HTTP/1.0" & vbCrLf
                            End If
                            Req = Req & "User-Agent: (Mozilla Compatible)" & vbCrLf
                            Req = Req & vbCrLf
                    End Select

                    Dim b As Byte() = System.Text.Encoding.ASCII.GetBytes(Req)
                    TCPClient.GetStream().Write(b, 0, b.Length)
                    BytesTXSC += b.Length

                    ' The reply is judged from one read of up to the socket's receive buffer size.
                    ReDim b(TCPClient.ReceiveBufferSize)
                    TCPClient.GetStream().Read(b, 0, b.Length)
                    BytesRXSC += b.Length

                    ResString = System.Text.Encoding.ASCII.GetString(b)
                End Using

                Select Case _ServerType
                    Case Is = "Broadcastify", "Icecast2"
                        ' "Audio Down" and "Audio Back Up" are each reported once per change,
                        ' because AudioDown remembers the last state.
                        If ResString.Contains("400 Bad Request") Then
                            If Not AudioDown Then
                                RaiseEvent UpdateGUI(51, {"SC", "Audio Down - 11"})
                                AudioDown = True
                            End If
                        Else
                            If AudioDown Then
                                RaiseEvent UpdateGUI(51, {"SC", "Audio Back Up"})
                            End If
                            AudioDown = False
                        End If
                End Select

                If _ServerType = "SHOUTcast" Then
                    If ResString.Contains("HTTP/1.0 200 OK") Then
                        SC1 = True
                    End If
                End If

                If ResString.Contains("200 OK") Then
                    Dim StartPos As Integer
                    Dim EndPos As Integer

                    ' Mid is 1-based and "<CURRENTLISTENERS>" is 18 characters: for
                    ' "<CURRENTLISTENERS>12</CURRENTLISTENERS>", StartPos 0 and EndPos 20 give
                    ' Mid(s, 19, 2) = "12".
                    StartPos = ResString.IndexOf("<CURRENTLISTENERS>")
                    If StartPos > -1 Then
                        EndPos = ResString.IndexOf("</CURRENTLISTENERS>")
                        If EndPos > -1 Then
                            ResString = Mid(ResString, StartPos + 19, EndPos - StartPos - 18)
                        End If
                    ElseIf StartPos = -1 Then
                        ' ToLower is used only to find the lowercase tags; ASCII lowering keeps
                        ' every index. For "<listeners>5</listeners>", StartPos 0 and EndPos 12
                        ' give Mid(s, 12, 1) = "5".
                        StartPos = ResString.ToLower.IndexOf("<listeners>")
                        If StartPos > -1 Then
                            EndPos = ResString.ToLower.IndexOf("</listeners>")
                            If EndPos > -1 Then
                                ResString = Mid(ResString, StartPos + 12, EndPos - StartPos - 11)
                            End If
                        End If
                    End If
                    ' For "Broadcastify" with a feed ID, the count from the public feed-status
                    ' JSON replaces the one parsed from the server's reply.
                    If _ServerType = "Broadcastify" Then
                        If Not String.IsNullOrEmpty(_FeedID.Trim) Then
                            ResString = HTTPDownloadString("https://status.broadcastify.com/feed-status/" & _FeedID, {"User-Agent,ProScan Version " & Main.VersionNumber}, Nothing)
                            ResString = ParseJSONListenersCount(ResString)
                        End If
                    End If

                    ' A non-numeric result keeps the previous count, which is still passed to the
                    ' peak update and sent as code 102.
                    If IsNumericStr(ResString) Then CurrentListenersSC = ResString
                    PeakListenersParse(CurrentListenersSC, PeakListenersSC)
                    RaiseEvent UpdateGUI(102, CurrentListenersSC)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Makes repeated Dispose calls do nothing after the first.
    ''' </summary>
    Private disposedValue As Boolean = False ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            ' Each cleanup step runs even if an earlier one throws.
            On Error Resume Next

            ' "Disconnected" is reported only if the handshake had succeeded.
            If _ClientConnected Then RaiseEvent UpdateGUI(51, {"SC", "Disconnected"})

            ' Cleared first, so audio calls and timer ticks arriving during teardown exit early.
            _ClientConnected = False

            If _TcpClient IsNot Nothing Then
                _TcpClient.Close()
                _TcpClient = Nothing
            End If

            If _PollServerTimer IsNot Nothing Then
                _PollServerTimer.Close()
                ' The timer is closed before its handler is removed, so no new ticks are raised
                ' into this instance.
                RemoveHandler _PollServerTimer.Elapsed, AddressOf PollServerTimerEvent
            End If

            ' Lowers the shared flag raised in the constructor.
            SourceClientRunning = False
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
