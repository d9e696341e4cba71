Option Compare Text
#Disable Warning IDE0028 ' Simplify collection initialization
#Disable Warning IDE0290 ' Use primary constructor
Imports System.Security.Cryptography.X509Certificates
Imports System.Timers
Imports System.Web

Partial Public Class WebServer
    Implements IDisposable

    Private _EditJavaScriptFile As Boolean

    ' Streamer

    Private Const METADATAINTERVAL As Integer = 1000

    ''' <summary>
    ''' Shared, so every WebServer instance reads the same SSL, redirect and certificate settings,
    ''' and constructing a new instance overwrites them for all.
    ''' </summary>
    Public Shared UseSSL As Boolean
    Public Shared Redirect As Boolean
    Public Shared Certificate As X509Certificate2

    ''' <summary>
    ''' Live connections keyed by each connection's Instance number; a concurrent dictionary because
    ''' entries are added from thread-pool callbacks in OnConnectionDataReceived.
    ''' </summary>
    Public _ClientConnections As Concurrent.ConcurrentDictionary(Of ULong, WebServer_UserConnection)


    Public _ServerPort As Integer
    ''' <summary>
    ''' _ServerRunning turns True only once the listener has bound its port, so the socket error
    ''' handler uses it to tell a failed start from a failure while serving; _ServerRunning1 is set
    ''' early in the constructor.
    ''' </summary>
    Private _ServerRunning, _ServerRunning1 As Boolean

    ' ProScan Server
    Private _ServFolder As String
    Private _Title, _StreamDesc, _WebSite, _Comments As String
    Private _HtmlHeadTitle As String
    Private _AudioStreamPassword As String
    Private _ScannerMonitorPassword As String
    Private _ScannerControlPassword As String
    Private _FileFolderPassword As String
    Private _MasterPassword As String

    Private _ServerListener As Net.Sockets.TcpListener
    Private _mp3BitRate As Integer
    Private _Channels As String
    Private _SampleRate As Integer

    ' Webserver
    Private _MaxConn As Integer
    ''' <summary>
    ''' Shared like the SSL settings, so the last instance constructed decides the stream name seen
    ''' by all instances.
    ''' </summary>
    Public Shared _StreamName As String
    Private _AlwaysServeAudioDescription As Boolean
    Private _ReverseProxyHostName As String
    Private _ServerTimer As Timer
    Private _StreamNameDic As Dictionary(Of String, String)


    Public Shared InstanceCount As ULong = 0

    Dim _sbDirArrays As Text.StringBuilder, _totFiles, _totDirs As Integer, _totSize As Long
    Dim _tempsbDirArrays As Text.StringBuilder, _temptotFiles, _temptotDirs As Integer, _temptotSize As Long

    ' _finishedresponse is used as kind of a hack to check when the server initially starts if the user
    '  has used a valid port to avoid deadlock and forcing the user to restart the program.
    Dim _finishedresponse As Boolean

    Private disposedValue As Boolean = False ' To detect redundant calls

    Public Event UpdateGUI As UpdateGUIEventHandler

    ''' <summary>
    ''' Copies the settings into fields, resets the shared byte counters and start time, then, when
    ''' SSL is on, loads and verifies the certificate. Any certificate problem is gathered into the
    ''' ByRef Error0 and ends construction before the timer, listener or folder thread starts, so
    ''' callers must check Error0 after New returns.
    ''' </summary>
    Sub New(ServerPort As Integer, SecureConnection As Boolean, RedirectToHttps As Boolean,
            ServFolder As String, Title As String, StreamDesc As String, WebSite As String, Comments As String,
            AudioStreamPassword As String, ScannerMonitorPassword As String, ScannerControlPassword As String, FileFolderPassword As String, MasterPassword As String,
            mp3BitRate As Integer, Channels As String, SampleRate As Integer,
            MaxConn As Integer, StreamName As String, AlwaysServeAudioDescription As Boolean, CombineBytes As Boolean,
            HtmlHeadTitle As String, ReverseProxyHostName As String, ByRef Error0 As String)
        MyBase.New()

        ' Set before the certificate check, so it stays True even when the constructor exits early
        ' on a certificate error.
        Main.WebServerRunning = True

        _ServerPort = ServerPort
        UseSSL = SecureConnection
        Redirect = RedirectToHttps
        _ServFolder = ServFolder

        ' Drops one trailing backslash, e.g. "C:\Share\" becomes "C:\Share", so paths built from
        ' it can add their own separator.
        If _ServFolder.EndsWith("\") Then _ServFolder = Mid(_ServFolder, 1, Len(_ServFolder) - 1)

        _Title = Title
        _StreamDesc = StreamDesc
        _WebSite = WebSite
        _Comments = Comments
        _HtmlHeadTitle = HtmlHeadTitle
        _AudioStreamPassword = AudioStreamPassword
        _ScannerMonitorPassword = ScannerMonitorPassword
        _ScannerControlPassword = ScannerControlPassword
        _FileFolderPassword = FileFolderPassword
        _MasterPassword = MasterPassword

        _mp3BitRate = mp3BitRate
        _Channels = Channels
        _SampleRate = SampleRate
        _MaxConn = MaxConn
        _StreamName = StreamName

        _AlwaysServeAudioDescription = AlwaysServeAudioDescription
        _ReverseProxyHostName = ReverseProxyHostName

        Main.BytesTXWS = 0
        Main.BytesRXWS = 0
        Main.StartTimeWS = Date.Now

        _ClientConnections = New Concurrent.ConcurrentDictionary(Of ULong, WebServer_UserConnection)()

        ' Ticks every 100 ms, but its Elapsed handler is attached and the timer started only after
        ' a successful certificate check; System.Timers raises Elapsed on a thread-pool thread.
        _ServerTimer = New Timer(100)
        _StreamNameDic = New Dictionary(Of String, String)

        _ServerRunning1 = True

        ' Writes a starter user HTML file only when none exists, so a user's edits are never
        ' overwritten; a failed write is ignored and startup continues.
        If Not IO.File.Exists(Main.ProgramDataFilesPath & "Web_Server_User_HTML.htm") Then
            Dim ss As New Text.StringBuilder

            ss.Append("<!-- User Code - Refresh your browser for changes to take effect -->" & vbCrLf)
            ss.Append("" & vbCrLf)

            ss.Append("<style>" & vbCrLf)

            ss.Append("</style>" & vbCrLf)
            ss.Append("" & vbCrLf)

            ss.Append("<script>" & vbCrLf)
            ss.Append("    //messagebox('Hello');" & vbCrLf)
            ss.Append("    //div_listen_Live.style.background = '#D3D3D3';" & vbCrLf)
            ss.Append("</script>" & vbCrLf)
            ss.Append("" & vbCrLf)

            Try
                IO.File.WriteAllText(Main.ProgramDataFilesPath & "Web_Server_User_HTML.htm", ss.ToString)
            Catch ex As Exception

            End Try
        End If

        If UseSSL Then
            Try
                ' Errors are appended to the ByRef Error0 rather than thrown, so the caller
                ' receives every problem in one message.
                Certificate = Certificates.GetCertificate()
            Catch ex As Exception
                Error0 &= ex.Message & vbCr
            End Try

            If Certificate Is Nothing Then
                Error0 &= "Unknown error" & vbCr
            End If

            ' Verify reports its reason through the ByRef [Error]; it runs only when a certificate
            ' was actually obtained.
            Dim [Error] As String = String.Empty
            If Certificate IsNot Nothing Then
                If Certificates.Verify(Certificate, [Error]) = False Then
                    Error0 &= [Error]
                End If
            End If

            If Error0 <> String.Empty Then
                Error0 = "Web Server certificate error" & vbCr & vbCr & Error0

                ' Each collected part ends in vbCr, so one trailing vbCr is removed before the
                ' message is shown.
                If Error0.EndsWith(vbCr) Then Error0 = Error0.Remove(Error0.Length - 1)

                ' Uses code 51 with the "WS" tag, the same form ListenForConnections uses for its
                ' status text.
                RaiseEvent UpdateGUI(51, {"WS", Error0})
                Exit Sub
            End If
        End If

        ' Ensures the shared metadata page string is never Nothing once a server has been
        ' constructed.
        If Main.MetaDataWebPageWS Is Nothing Then Main.MetaDataWebPageWS = String.Empty

        ' Timers
        AddHandler _ServerTimer.Elapsed, AddressOf ServerTimerEvent
        _ServerTimer.Start()

        ' Listening runs on a pool thread so the constructor returns without blocking on
        ' AcceptTcpClient.
        Threading.ThreadPool.QueueUserWorkItem(AddressOf ListenForConnections)

        ' The folder scan thread starts only for a non-blank folder setting.
        If _ServFolder.Trim <> String.Empty Then
            Dim thdGetFoldersFiles As New Threading.Thread(AddressOf GetFoldersFiles)
            thdGetFoldersFiles.Start()
        End If

        _EditJavaScriptFile = False

    End Sub

    ''' <summary>
    ''' Binds a dual-mode listener on the configured port and hands each accepted TcpClient to the
    ''' thread pool. AcceptTcpClient blocks, so clearing _ServerRunning is only noticed after the
    ''' next accept returns or when the listener is stopped and the call throws. Every exit path,
    ''' normal or not, ends by raising the "Error Code 3" status and event 47.
    ''' </summary>
    Private Sub ListenForConnections(State As Object)

        ' By default the current thread's culture is assigned from the OS settings,
        '     making it very possible for the current culture to be something other than en-AU or en-US,
        '     which could have unexpected consequences.
        ' If the code needs to start a thread that uses the invariant culture by default, it can change
        '      it's culture to CultureInfo.InvariantCulture so that new threads in the thread are created with the invariant culture by default
        Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture

        Dim ClientConnection As Net.Sockets.TcpClient

        Try
            ' Give a little time for web server to start
            Threading.Thread.Sleep(10)

            ' Raised before the port is bound, so "Started" can still be followed by a port error.
            RaiseEvent UpdateGUI(51, {"WS", "Started"})

            ' IPv6Any with DualMode set accepts both IPv6 and IPv4-mapped clients on one socket.
            _ServerListener = New Net.Sockets.TcpListener(Net.IPAddress.IPv6Any, _ServerPort)
            _ServerListener.Server.DualMode = True
            _ServerListener.Start()

            _ServerRunning = True

            While True
                ' Give a little time for web server to start
                Threading.Thread.Sleep(10)

                If _ServerRunning = False Then
                    Exit While
                End If

                ' Each client is handed off at once so a slow request never holds up the accept
                ' loop.
                ClientConnection = _ServerListener.AcceptTcpClient

                Threading.ThreadPool.QueueUserWorkItem(AddressOf HandleClientConnections, ClientConnection)
            End While

        Catch ex As Net.Sockets.SocketException
            ' Still False means Start itself failed, so the error concerns the port; 10048 is the
            ' Winsock code for an address already in use and gets its own message.
            If _ServerRunning = False Then
                If ex.ErrorCode = 10048 Then
                    'Sockets.SocketError.AddressAlreadyInUse
                    RaiseEvent UpdateGUI(39, "Port " & _ServerPort & " In Use" & vbCr & vbCr & "Check If Another Application Is Using Port " & _ServerPort)
                Else
                    RaiseEvent UpdateGUI(51, {"WS", "Port " & _ServerPort & " Unable To Open"})
                    RaiseEvent UpdateGUI(47, String.Empty)
                End If
            Else
                RaiseEvent UpdateGUI(51, {"WS", "Error Code 1 - " & ex.ToString})
                RaiseEvent UpdateGUI(47, String.Empty)
            End If
        Catch ex As Exception
            ' Other exceptions are reported only when they occur before the listener is running;
            ' once serving, they fall through to the closing "Error Code 3" events alone.
            If _ServerRunning = False Then
                RaiseEvent UpdateGUI(51, {"WS", "Error Code 2 - " & ex.ToString})
                RaiseEvent UpdateGUI(47, String.Empty)
            End If
        End Try

        RaiseEvent UpdateGUI(51, {"WS", "Error Code 3"})
        RaiseEvent UpdateGUI(47, String.Empty)

    End Sub

    ' Handle an accepted client connection
    Private Sub HandleClientConnections(State As Object)
        ' State is the TcpClient queued by ListenForConnections. Both handlers are attached before
        ' PreReceive and StartReceive so no data or close notice arrives without a listener.
        Dim cUserConnection As New WebServer_UserConnection(State)

        AddHandler cUserConnection.ConnectionDataReceived, AddressOf OnConnectionDataReceived
        AddHandler cUserConnection.ConnectionClose, AddressOf OnConnectionClose
        cUserConnection.PreReceive()
        cUserConnection.StartReceive(True)
    End Sub


    ' Process data received from a user connection
    Private Sub OnConnectionDataReceived(cUserConnection As WebServer_UserConnection, Bytes() As Byte)
        ' Data arriving after the listener stops, or an empty read, is dropped without a reply.
        If _ServerRunning = False Then Exit Sub
        If Bytes.Length < 1 Then Exit Sub

        ' By default the current thread's culture is assigned from the
        '   OS settings, making it very possible for the current culture to be something
        '   other than en-AU or en-US, which could have unexpected consequences.
        ' If the code needs to start a thread that uses the invariant culture by default,
        '   it can change its culture to CultureInfo.InvariantCulture so that new threads
        '   in the thread are created with the invariant culture by default.
        '  Might fix issue with crash in error 51
        Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture

        Try
            ' Connections are registered on their first data rather than on accept; TryAdd leaves
            ' an existing entry alone, so repeated requests on one connection keep a single entry.
            If _ClientConnections.ContainsKey(cUserConnection.Instance) = False Then
                _ClientConnections.TryAdd(cUserConnection.Instance, cUserConnection)
            End If

            Dim HTTPRequestHeadersDict As New SortedDictionary(Of String, String)
            Dim cHTTPRequestHeaders As HTTPRequestHeaders

            ' Every header starts as an empty string so later code can compare fields without
            ' Nothing checks for headers the request lacks.
            cHTTPRequestHeaders = New HTTPRequestHeaders With {
                .Method = String.Empty,
                .UserAgent = String.Empty,
                .Host = String.Empty,
                .IcyMetaData = String.Empty,
                .FileName = String.Empty,
                .FileNameModified = String.Empty,
                .ContentLength = String.Empty,
                .Cookie = String.Empty,
                .X_Custom_Header = String.Empty,
                .PostData = String.Empty,
                .SecWebSocketKey = String.Empty
            }

            ' The same decoded text is passed twice: the first copy is normalized for line
            ' parsing, the second keeps its CRLF pairs so the POST body can be found after the
            ' blank line.
            ParseHTTPHeader(Text.Encoding.UTF8.GetString(Bytes), cUserConnection, cHTTPRequestHeaders, Text.Encoding.UTF8.GetString(Bytes), HTTPRequestHeadersDict)

            ' Any FileNotFound or DirectoryNotFound exception raised while processing is turned
            ' into a 404 by the handlers below.
            ProcessData(cUserConnection, cHTTPRequestHeaders, HTTPRequestHeadersDict, Bytes)
        Catch ex As IO.FileNotFoundException
            Try
                ' Replies with a 404 naming just the file, e.g. "C:\web\a\b.htm" gives "b.htm"; if
                ' building that reply fails, a bare 404 is sent.
                cUserConnection.SendData(Return404(String.Empty, IO.Path.GetFileName(ex.FileName)))
            Catch Exception As Exception
                cUserConnection.SendData(Return404(String.Empty, String.Empty))
            End Try
        Catch ex As IO.DirectoryNotFoundException
            ' bad path
            Try
                ' The path is indicated in the message within single quotes.
                cUserConnection.SendData(Return404(IO.Path.GetDirectoryName(ex.Message.Replace("Could not find a part of the path '", String.Empty).Replace("'.", String.Empty)), String.Empty))
            Catch Exception As Exception
                ' If extracting a directory from the exception message throws, a bare 404 is sent
                ' instead.
                cUserConnection.SendData(Return404(String.Empty, String.Empty))
            End Try
        Catch ex As ArgumentException
            ' Argument errors, including a second request line in one buffer adding "Version"
            ' twice in ParseHTTPHeader, become a 500 response carrying the full exception text.
            cUserConnection.SendData(Return500(ex.ToString()))
        Catch ex As Exception
            cUserConnection.SendData(Return500(ex.ToString()))
        End Try
    End Sub

    ''' <summary>
    ''' Walks the request line by line, filling cHTTPRequestHeaders1 from the request line and a
    ''' fixed set of headers and copying every "name: value" line into HTTPRequestHeadersDict1.
    ''' Later lines overwrite earlier ones for the same field, and each header is recognized by its
    ''' prefix alone.
    ''' </summary>
    Private Sub ParseHTTPHeader(rData As String, cUserConnection As WebServer_UserConnection, ByRef cHTTPRequestHeaders1 As HTTPRequestHeaders, rData1 As String, HTTPRequestHeadersDict1 As SortedDictionary(Of String, String))

        Dim cS As String() ' elements after split
        Dim S As String
        Dim KeyWord As String
        Dim KeyP As Integer
        Dim II As Integer
        Dim sS As String()
        Dim ii0 As Integer

        ' CRLF and lone LF become CR and pairs of CRs collapse, so Split yields one line per
        ' header with fewer empty entries; any empty lines left are skipped by the Trim check
        ' below.
        rData = rData.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
        rData = rData.Replace(vbCr & vbCr, vbCr)

        cS = Split(rData, vbCr)

        For II = 0 To cS.Length - 1
            S = cS(II)
            KeyWord = "GET "
            ' String.StartsWith here is case-sensitive, so only an upper-case "GET " is treated as
            ' a request line.
            If S.StartsWith(KeyWord) Then
                KeyP = InStr(S.ToLower, KeyWord)

                If KeyP > 0 Then
                    ' GET /screen.php HTTP/1.1

                    cHTTPRequestHeaders1.Method = "GET"

                    ' Option Compare Text makes InStr case-insensitive, so "HTTP/" is found in the
                    ' lowered line. For "GET /a%20b.htm HTTP/1.1", KeyP is 16, Mid(S, 5, 11) gives
                    ' "/a%20b.htm " which decodes and trims to "/a b.htm", FileNameModified is "\a
                    ' b.htm" and Version is "1.1".
                    KeyP = InStr(S.ToLower, "HTTP/")
                    cHTTPRequestHeaders1.FileName = HttpUtility.UrlDecode(Mid(S, 5, KeyP - 5).Trim)
                    cHTTPRequestHeaders1.FileNameModified = cHTTPRequestHeaders1.FileName.Replace("/", "\")

                    HTTPRequestHeadersDict1.Add("Version", Mid(S, KeyP).Trim.Replace("HTTP/", String.Empty))
                End If
            End If

            KeyWord = "POST "
            If S.StartsWith(KeyWord) Then
                KeyP = InStr(S.ToLower, KeyWord)

                If KeyP > 0 Then
                    ' GET /screen.php HTTP/1.1

                    cHTTPRequestHeaders1.Method = "POST"

                    KeyP = InStr(S.ToLower, "HTTP/")
                    ' Start position 5 falls on the space after "POST", which Trim removes, so the
                    ' same offsets used for GET work here.
                    cHTTPRequestHeaders1.FileName = HttpUtility.UrlDecode(Mid(S, 5, KeyP - 5).Trim)
                    cHTTPRequestHeaders1.FileNameModified = cHTTPRequestHeaders1.FileName.Replace("/", "\")

                    HTTPRequestHeadersDict1.Add("Version", Mid(S, KeyP).Trim.Replace("HTTP/", String.Empty))
                End If
            End If

            KeyWord = "user-agent:"
            If S.StartsWith(KeyWord, StringComparison.OrdinalIgnoreCase) Then
                KeyP = InStr(S.ToLower, KeyWord)
                If KeyP > 0 Then
                    ' Old and new user agent. Remove line breaks
                    cHTTPRequestHeaders1.UserAgent = GetClientName(Mid(S, KeyWord.Length + 1, S.Length).Trim).Replace(",", "-").Replace(vbCrLf, String.Empty)
                    ' The cleaned agent is also stored on the connection itself, so it outlives
                    ' this request's header object.
                    cUserConnection.UserAgent = cHTTPRequestHeaders1.UserAgent
                End If

            End If

            KeyWord = "host:"
            If S.StartsWith(KeyWord, StringComparison.OrdinalIgnoreCase) Then
                KeyP = InStr(S.ToLower, KeyWord)
                If KeyP > 0 Then
                    Dim cC As String()

                    ' Only the part before the first colon is kept, e.g. "server.com:8003" gives
                    ' Host "server.com".
                    cC = Mid(S, KeyWord.Length + 1).Trim.Split({":"c})
                    If cC.Length > 0 Then
                        cHTTPRequestHeaders1.Host = cC(0)
                    End If
                End If
            End If

            KeyWord = "Content-Length:"
            If S.StartsWith(KeyWord, StringComparison.OrdinalIgnoreCase) Then
                KeyP = InStr(S.ToLower, KeyWord)
                If KeyP > 0 Then
                    ' Kept as text; it is checked as numeric only when a POST body is read below.
                    cHTTPRequestHeaders1.ContentLength = Mid(S, KeyWord.Length + 1).Trim
                End If
            End If

            KeyWord = "x-custom-header:"
            If S.StartsWith(KeyWord, StringComparison.OrdinalIgnoreCase) Then
                KeyP = InStr(S.ToLower, KeyWord)
                If KeyP > 0 Then
                    ' No nice way to test for this custom header on server side
                    cHTTPRequestHeaders1.X_Custom_Header = Mid(S, KeyWord.Length + 1).Trim
                End If
            End If

            KeyWord = "Sec-WebSocket-Key:"
            If S.StartsWith(KeyWord, StringComparison.OrdinalIgnoreCase) Then
                KeyP = InStr(S.ToLower, KeyWord)
                If KeyP > 0 Then
                    ' Used for server handshake
                    cHTTPRequestHeaders1.SecWebSocketKey = Mid(S, KeyWord.Length + 1).Trim
                End If
            End If

            KeyWord = "X-Forwarded-For:"
            If S.StartsWith(KeyWord, StringComparison.OrdinalIgnoreCase) Then
                KeyP = InStr(S.ToLower, KeyWord)
                If KeyP > 0 Then
                    ' Both forwarding headers write the same field, so when both are present the
                    ' one appearing later in the request wins.
                    cUserConnection.IPAddressReverseProxyClient = Mid(S, KeyWord.Length + 1).Trim
                End If
            End If

            KeyWord = "CF-Connecting-IP:"
            If S.StartsWith(KeyWord, StringComparison.OrdinalIgnoreCase) Then
                KeyP = InStr(S.ToLower, KeyWord)
                If KeyP > 0 Then
                    cUserConnection.IPAddressReverseProxyClient = Mid(S, KeyWord.Length + 1).Trim
                End If
            End If

            ' Each non-blank line with a colon is split at the first colon only, e.g. "Host:
            ' server.com:8003" stores key "Host" with value " server.com:8003", leading space
            ' kept; a repeated name keeps its last value.
            If S.Trim <> String.Empty Then
                sS = S.Split({":"c}, 2)
                If sS.Length > 1 Then
                    HTTPRequestHeadersDict1(sS(0)) = sS(1)
                End If
            End If
        Next

        ' Version: HTTP/1.1
        ' Host: server.com:8003
        ' User-Agent: WinampMPEG/5.07
        ' Accept: */*
        KeyWord = "icy-metadata:"
        ' IndexOf is 0-based and Mid is 1-based, so ii0 + KeyWord.Length + 1 is the first
        ' character after the colon; two characters are taken and trimmed, e.g. "Icy-MetaData: 1"
        ' gives "1".
        ii0 = rData.IndexOf(KeyWord, StringComparison.OrdinalIgnoreCase)
        If ii0 > -1 Then
            cHTTPRequestHeaders1.IcyMetaData = Mid(rData, ii0 + KeyWord.Length + 1, 2).Trim
        End If

        ' The body is read from the raw copy, where CRLF CRLF still marks its start, and
        ' re-encoded to bytes because Content-Length counts bytes. It is decoded only when the
        ' whole body has arrived: with Content-Length 11 and body "a=1&b=hello", PostData becomes
        ' "a=1&b=hello", while a shorter body leaves PostData empty.
        If cHTTPRequestHeaders1.Method = "POST" Then
            If Common_PS_RF.IsNumericStr(cHTTPRequestHeaders1.ContentLength) Then
                ii0 = rData1.IndexOf(vbCrLf & vbCrLf, StringComparison.Ordinal)
                If ii0 > -1 Then
                    Dim BodyBytes As Byte() = Text.Encoding.UTF8.GetBytes(rData1.Substring(ii0 + 4))
                    If BodyBytes.Length >= CInt(cHTTPRequestHeaders1.ContentLength) Then
                        cHTTPRequestHeaders1.PostData = HttpUtility.UrlDecode(Text.Encoding.UTF8.GetString(BodyBytes, 0, CInt(cHTTPRequestHeaders1.ContentLength)))
                    End If
                End If
            End If
        End If

        ' Cookie is the only header taken from this second pass; when several Cookie lines appear,
        ' the last one wins.
        rData1 = rData1.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
        rData1 = rData1.Replace(vbCr & vbCr, vbCr)

        cS = Split(rData1, vbCr)
        For II = 0 To cS.Length - 1
            S = cS(II)
            ' Apple
            ' Host: MacBook-Pro.local:8003
            ' User-Agent: VLC/3.0.6 LibVLC/3.0.6
            ' Accept-Encoding: identity
            ' Cookie: cookie1=cookie_option_1;
            ' X-Custom-Header: 2
            ' Range: bytes=0-
            ' Connection: keep-alive

            KeyWord = "Cookie:"
            If S.StartsWith(KeyWord, StringComparison.OrdinalIgnoreCase) Then
                cHTTPRequestHeaders1.Cookie = Mid(S, KeyWord.Length + 1).Trim
            End If
        Next

    End Sub

    ''' <summary>
    ''' Wraps Data in one unmasked server-to-client WebSocket frame: binary (opcode 2) for the media
    ''' player's audio, text (opcode 1) otherwise, with the 7-bit, 16-bit or 64-bit length form.
    ''' </summary>
    Public Shared Function EncodeMessageToSend(ByVal Data As Byte(), ByVal MediaPlayer As Boolean) As Byte()
        ' The first byte sets FIN (0x80) plus the opcode, so each message goes out as a single
        ' complete frame.
        Dim Header As New List(Of Byte) From {CByte(If(MediaPlayer, &H82, &H81))}
        If Data.Length < 126 Then
            Header.Add(CByte(Data.Length))
        ElseIf Data.Length <= UShort.MaxValue Then
            ' E.g. a 300-byte payload gives the length bytes 126, 0x01, 0x2C.
            Header.Add(126)
            Header.Add(CByte(Data.Length >> 8))
            Header.Add(CByte(Data.Length And &HFF))
        Else
            ' E.g. a 70000-byte payload gives 127 followed by the eight big-endian bytes 00 00 00
            ' 00 00 01 11 70.
            Header.Add(127)
            For Shift As Integer = 56 To 0 Step -8
                Header.Add(CByte((CLng(Data.Length) >> Shift) And &HFF))
            Next
        End If
        Return Header.Concat(Data).ToArray
    End Function

End Class
